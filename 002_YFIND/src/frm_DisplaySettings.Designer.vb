<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_DisplaySettings
    Inherits System.Windows.Forms.Form

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナーで必要です。
    Private components As System.ComponentModel.IContainer

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_DisplaySettings))
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.btn_項目初期化 = New System.Windows.Forms.Button()
        Me.grp_表示項目切替 = New System.Windows.Forms.GroupBox()
        Me.grp_最小値_最大値 = New System.Windows.Forms.GroupBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_複写 = New System.Windows.Forms.Button()
        Me.tbc_設定 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.rdo_PlanColor = New System.Windows.Forms.RadioButton()
        Me.btn_中間値設定 = New System.Windows.Forms.Button()
        Me.pic_PlanColor = New System.Windows.Forms.PictureBox()
        Me.btn_最小流量計算 = New System.Windows.Forms.Button()
        Me.pic_EmpColor = New System.Windows.Forms.PictureBox()
        Me.rdo_FailColor = New System.Windows.Forms.RadioButton()
        Me.rdo_EmpColor = New System.Windows.Forms.RadioButton()
        Me.pic_FailColor = New System.Windows.Forms.PictureBox()
        Me.grp_RGB = New System.Windows.Forms.GroupBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.pic_R = New System.Windows.Forms.PictureBox()
        Me.pic_B = New System.Windows.Forms.PictureBox()
        Me.pic_G = New System.Windows.Forms.PictureBox()
        Me.trk_G = New System.Windows.Forms.TrackBar()
        Me.trk_R = New System.Windows.Forms.TrackBar()
        Me.trk_B = New System.Windows.Forms.TrackBar()
        Me.grp_縞 = New System.Windows.Forms.GroupBox()
        Me.rdo_縞_圧入力 = New System.Windows.Forms.RadioButton()
        Me.rdo_縞_回転トルク = New System.Windows.Forms.RadioButton()
        Me.chk_縞非表示 = New System.Windows.Forms.CheckBox()
        Me.rdo_縞_回転数 = New System.Windows.Forms.RadioButton()
        Me.rdo_縞_瞬時流量 = New System.Windows.Forms.RadioButton()
        Me.rdo_縞_フィード速度 = New System.Windows.Forms.RadioButton()
        Me.rdo_縞_羽根切 = New System.Windows.Forms.RadioButton()
        Me.rdo_縞_流量 = New System.Windows.Forms.RadioButton()
        Me.grp_色 = New System.Windows.Forms.GroupBox()
        Me.rdo_色_比抵抗 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_圧入力 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_回転トルク = New System.Windows.Forms.RadioButton()
        Me.rdo_色_回転数 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_瞬時流量 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_フィード速度 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_羽根切 = New System.Windows.Forms.RadioButton()
        Me.rdo_色_流量 = New System.Windows.Forms.RadioButton()
        Me.rdo_GeneAdminColor = New System.Windows.Forms.RadioButton()
        Me.pic_GeneAdminColor = New System.Windows.Forms.PictureBox()
        Me.grp_表示項目切替.SuspendLayout()
        Me.grp_最小値_最大値.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.tbc_設定.SuspendLayout()
        CType(Me.pic_PlanColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_EmpColor, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_FailColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_RGB.SuspendLayout()
        CType(Me.pic_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_B, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trk_G, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trk_R, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.trk_B, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.grp_縞.SuspendLayout()
        Me.grp_色.SuspendLayout()
        CType(Me.pic_GeneAdminColor, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(632, 444)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 32
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(724, 444)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 33
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'btn_項目初期化
        '
        Me.btn_項目初期化.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_項目初期化.Location = New System.Drawing.Point(12, 444)
        Me.btn_項目初期化.Name = "btn_項目初期化"
        Me.btn_項目初期化.Size = New System.Drawing.Size(87, 33)
        Me.btn_項目初期化.TabIndex = 34
        Me.btn_項目初期化.Text = "設定初期化"
        Me.btn_項目初期化.UseVisualStyleBackColor = True
        '
        'grp_表示項目切替
        '
        Me.grp_表示項目切替.Controls.Add(Me.grp_最小値_最大値)
        Me.grp_表示項目切替.Controls.Add(Me.grp_縞)
        Me.grp_表示項目切替.Controls.Add(Me.grp_色)
        Me.grp_表示項目切替.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_表示項目切替.Location = New System.Drawing.Point(12, 12)
        Me.grp_表示項目切替.Name = "grp_表示項目切替"
        Me.grp_表示項目切替.Size = New System.Drawing.Size(798, 426)
        Me.grp_表示項目切替.TabIndex = 35
        Me.grp_表示項目切替.TabStop = False
        Me.grp_表示項目切替.Text = "表示項目切替"
        '
        'grp_最小値_最大値
        '
        Me.grp_最小値_最大値.Controls.Add(Me.Panel1)
        Me.grp_最小値_最大値.Controls.Add(Me.grp_RGB)
        Me.grp_最小値_最大値.Location = New System.Drawing.Point(253, 24)
        Me.grp_最小値_最大値.Name = "grp_最小値_最大値"
        Me.grp_最小値_最大値.Size = New System.Drawing.Size(536, 396)
        Me.grp_最小値_最大値.TabIndex = 46
        Me.grp_最小値_最大値.TabStop = False
        Me.grp_最小値_最大値.Text = "値の範囲の設定"
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.rdo_GeneAdminColor)
        Me.Panel1.Controls.Add(Me.pic_GeneAdminColor)
        Me.Panel1.Controls.Add(Me.btn_複写)
        Me.Panel1.Controls.Add(Me.tbc_設定)
        Me.Panel1.Controls.Add(Me.rdo_PlanColor)
        Me.Panel1.Controls.Add(Me.btn_中間値設定)
        Me.Panel1.Controls.Add(Me.pic_PlanColor)
        Me.Panel1.Controls.Add(Me.btn_最小流量計算)
        Me.Panel1.Controls.Add(Me.pic_EmpColor)
        Me.Panel1.Controls.Add(Me.rdo_FailColor)
        Me.Panel1.Controls.Add(Me.rdo_EmpColor)
        Me.Panel1.Controls.Add(Me.pic_FailColor)
        Me.Panel1.Location = New System.Drawing.Point(6, 23)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(263, 364)
        Me.Panel1.TabIndex = 0
        '
        'btn_複写
        '
        Me.btn_複写.BackColor = System.Drawing.Color.Transparent
        Me.btn_複写.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_複写.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_複写.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_複写.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_複写.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_複写.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_複写.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_複写.Image = CType(resources.GetObject("btn_複写.Image"), System.Drawing.Image)
        Me.btn_複写.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_複写.Location = New System.Drawing.Point(4, 212)
        Me.btn_複写.Name = "btn_複写"
        Me.btn_複写.Size = New System.Drawing.Size(84, 28)
        Me.btn_複写.TabIndex = 190
        Me.btn_複写.Text = "色の複写"
        Me.btn_複写.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_複写.UseVisualStyleBackColor = True
        '
        'tbc_設定
        '
        Me.tbc_設定.Controls.Add(Me.TabPage1)
        Me.tbc_設定.Controls.Add(Me.TabPage2)
        Me.tbc_設定.Location = New System.Drawing.Point(0, 0)
        Me.tbc_設定.Name = "tbc_設定"
        Me.tbc_設定.SelectedIndex = 0
        Me.tbc_設定.Size = New System.Drawing.Size(261, 211)
        Me.tbc_設定.TabIndex = 162
        '
        'TabPage1
        '
        Me.TabPage1.Location = New System.Drawing.Point(4, 27)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(253, 180)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "TabPage1"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'TabPage2
        '
        Me.TabPage2.Location = New System.Drawing.Point(4, 27)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(253, 180)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'rdo_PlanColor
        '
        Me.rdo_PlanColor.AutoSize = True
        Me.rdo_PlanColor.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.rdo_PlanColor.Location = New System.Drawing.Point(70, 330)
        Me.rdo_PlanColor.Name = "rdo_PlanColor"
        Me.rdo_PlanColor.Size = New System.Drawing.Size(62, 22)
        Me.rdo_PlanColor.TabIndex = 164
        Me.rdo_PlanColor.Text = "計画杭"
        Me.rdo_PlanColor.UseVisualStyleBackColor = True
        '
        'btn_中間値設定
        '
        Me.btn_中間値設定.BackColor = System.Drawing.Color.Transparent
        Me.btn_中間値設定.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.btn_中間値設定.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_中間値設定.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_中間値設定.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_中間値設定.Image = CType(resources.GetObject("btn_中間値設定.Image"), System.Drawing.Image)
        Me.btn_中間値設定.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_中間値設定.Location = New System.Drawing.Point(94, 212)
        Me.btn_中間値設定.MaximumSize = New System.Drawing.Size(99, 28)
        Me.btn_中間値設定.MinimumSize = New System.Drawing.Size(99, 28)
        Me.btn_中間値設定.Name = "btn_中間値設定"
        Me.btn_中間値設定.Size = New System.Drawing.Size(99, 28)
        Me.btn_中間値設定.TabIndex = 189
        Me.btn_中間値設定.Text = "中間値補完"
        Me.btn_中間値設定.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_中間値設定.UseVisualStyleBackColor = True
        '
        'pic_PlanColor
        '
        Me.pic_PlanColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_PlanColor.Location = New System.Drawing.Point(9, 332)
        Me.pic_PlanColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pic_PlanColor.Name = "pic_PlanColor"
        Me.pic_PlanColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_PlanColor.TabIndex = 163
        Me.pic_PlanColor.TabStop = False
        '
        'btn_最小流量計算
        '
        Me.btn_最小流量計算.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_最小流量計算.Image = CType(resources.GetObject("btn_最小流量計算.Image"), System.Drawing.Image)
        Me.btn_最小流量計算.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_最小流量計算.Location = New System.Drawing.Point(150, 242)
        Me.btn_最小流量計算.Name = "btn_最小流量計算"
        Me.btn_最小流量計算.Size = New System.Drawing.Size(107, 30)
        Me.btn_最小流量計算.TabIndex = 188
        Me.btn_最小流量計算.Text = "最小流量計算"
        Me.btn_最小流量計算.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_最小流量計算.UseVisualStyleBackColor = True
        Me.btn_最小流量計算.Visible = False
        '
        'pic_EmpColor
        '
        Me.pic_EmpColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_EmpColor.Location = New System.Drawing.Point(9, 248)
        Me.pic_EmpColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pic_EmpColor.Name = "pic_EmpColor"
        Me.pic_EmpColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_EmpColor.TabIndex = 143
        Me.pic_EmpColor.TabStop = False
        '
        'rdo_FailColor
        '
        Me.rdo_FailColor.AutoSize = True
        Me.rdo_FailColor.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.rdo_FailColor.Location = New System.Drawing.Point(70, 274)
        Me.rdo_FailColor.Name = "rdo_FailColor"
        Me.rdo_FailColor.Size = New System.Drawing.Size(62, 22)
        Me.rdo_FailColor.TabIndex = 146
        Me.rdo_FailColor.Text = "不合格"
        Me.rdo_FailColor.UseVisualStyleBackColor = True
        '
        'rdo_EmpColor
        '
        Me.rdo_EmpColor.AutoSize = True
        Me.rdo_EmpColor.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.rdo_EmpColor.Location = New System.Drawing.Point(70, 246)
        Me.rdo_EmpColor.Name = "rdo_EmpColor"
        Me.rdo_EmpColor.Size = New System.Drawing.Size(74, 22)
        Me.rdo_EmpColor.TabIndex = 144
        Me.rdo_EmpColor.Text = "空堀区間"
        Me.rdo_EmpColor.UseVisualStyleBackColor = True
        '
        'pic_FailColor
        '
        Me.pic_FailColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_FailColor.Location = New System.Drawing.Point(9, 276)
        Me.pic_FailColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pic_FailColor.Name = "pic_FailColor"
        Me.pic_FailColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_FailColor.TabIndex = 145
        Me.pic_FailColor.TabStop = False
        '
        'grp_RGB
        '
        Me.grp_RGB.Controls.Add(Me.Label10)
        Me.grp_RGB.Controls.Add(Me.Label11)
        Me.grp_RGB.Controls.Add(Me.Label12)
        Me.grp_RGB.Controls.Add(Me.Label4)
        Me.grp_RGB.Controls.Add(Me.Label5)
        Me.grp_RGB.Controls.Add(Me.Label8)
        Me.grp_RGB.Controls.Add(Me.Label3)
        Me.grp_RGB.Controls.Add(Me.Label2)
        Me.grp_RGB.Controls.Add(Me.Label1)
        Me.grp_RGB.Controls.Add(Me.pic_R)
        Me.grp_RGB.Controls.Add(Me.pic_B)
        Me.grp_RGB.Controls.Add(Me.pic_G)
        Me.grp_RGB.Controls.Add(Me.trk_G)
        Me.grp_RGB.Controls.Add(Me.trk_R)
        Me.grp_RGB.Controls.Add(Me.trk_B)
        Me.grp_RGB.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.grp_RGB.Location = New System.Drawing.Point(275, 23)
        Me.grp_RGB.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grp_RGB.Name = "grp_RGB"
        Me.grp_RGB.Padding = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.grp_RGB.Size = New System.Drawing.Size(252, 177)
        Me.grp_RGB.TabIndex = 13
        Me.grp_RGB.TabStop = False
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(220, 151)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(29, 18)
        Me.Label10.TabIndex = 53
        Me.Label10.Text = "255"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(220, 97)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(29, 18)
        Me.Label11.TabIndex = 52
        Me.Label11.Text = "255"
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(220, 43)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(29, 18)
        Me.Label12.TabIndex = 51
        Me.Label12.Text = "255"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(6, 151)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(15, 18)
        Me.Label4.TabIndex = 50
        Me.Label4.Text = "0"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(6, 97)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(15, 18)
        Me.Label5.TabIndex = 49
        Me.Label5.Text = "0"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(6, 43)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(15, 18)
        Me.Label8.TabIndex = 48
        Me.Label8.Text = "0"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(16, 18)
        Me.Label3.TabIndex = 47
        Me.Label3.Text = "B"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(17, 18)
        Me.Label2.TabIndex = 46
        Me.Label2.Text = "G"
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(16, 18)
        Me.Label1.TabIndex = 45
        Me.Label1.Text = "R"
        '
        'pic_R
        '
        Me.pic_R.Location = New System.Drawing.Point(28, 15)
        Me.pic_R.Name = "pic_R"
        Me.pic_R.Size = New System.Drawing.Size(180, 24)
        Me.pic_R.TabIndex = 11
        Me.pic_R.TabStop = False
        '
        'pic_B
        '
        Me.pic_B.Location = New System.Drawing.Point(28, 123)
        Me.pic_B.Name = "pic_B"
        Me.pic_B.Size = New System.Drawing.Size(180, 24)
        Me.pic_B.TabIndex = 13
        Me.pic_B.TabStop = False
        '
        'pic_G
        '
        Me.pic_G.Location = New System.Drawing.Point(28, 69)
        Me.pic_G.Name = "pic_G"
        Me.pic_G.Size = New System.Drawing.Size(180, 24)
        Me.pic_G.TabIndex = 12
        Me.pic_G.TabStop = False
        '
        'trk_G
        '
        Me.trk_G.AutoSize = False
        Me.trk_G.LargeChange = 0
        Me.trk_G.Location = New System.Drawing.Point(15, 85)
        Me.trk_G.Maximum = 255
        Me.trk_G.Name = "trk_G"
        Me.trk_G.Size = New System.Drawing.Size(206, 32)
        Me.trk_G.SmallChange = 0
        Me.trk_G.TabIndex = 10
        Me.trk_G.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'trk_R
        '
        Me.trk_R.AutoSize = False
        Me.trk_R.LargeChange = 0
        Me.trk_R.Location = New System.Drawing.Point(15, 31)
        Me.trk_R.Maximum = 255
        Me.trk_R.Name = "trk_R"
        Me.trk_R.Size = New System.Drawing.Size(206, 32)
        Me.trk_R.SmallChange = 0
        Me.trk_R.TabIndex = 9
        Me.trk_R.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'trk_B
        '
        Me.trk_B.AutoSize = False
        Me.trk_B.LargeChange = 0
        Me.trk_B.Location = New System.Drawing.Point(15, 139)
        Me.trk_B.Maximum = 255
        Me.trk_B.Name = "trk_B"
        Me.trk_B.Size = New System.Drawing.Size(206, 32)
        Me.trk_B.SmallChange = 0
        Me.trk_B.TabIndex = 7
        Me.trk_B.TickStyle = System.Windows.Forms.TickStyle.TopLeft
        '
        'grp_縞
        '
        Me.grp_縞.Controls.Add(Me.rdo_縞_圧入力)
        Me.grp_縞.Controls.Add(Me.rdo_縞_回転トルク)
        Me.grp_縞.Controls.Add(Me.chk_縞非表示)
        Me.grp_縞.Controls.Add(Me.rdo_縞_回転数)
        Me.grp_縞.Controls.Add(Me.rdo_縞_瞬時流量)
        Me.grp_縞.Controls.Add(Me.rdo_縞_フィード速度)
        Me.grp_縞.Controls.Add(Me.rdo_縞_羽根切)
        Me.grp_縞.Controls.Add(Me.rdo_縞_流量)
        Me.grp_縞.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_縞.Location = New System.Drawing.Point(132, 24)
        Me.grp_縞.Name = "grp_縞"
        Me.grp_縞.Size = New System.Drawing.Size(115, 265)
        Me.grp_縞.TabIndex = 38
        Me.grp_縞.TabStop = False
        Me.grp_縞.Text = "第2項目(縞表示)"
        '
        'rdo_縞_圧入力
        '
        Me.rdo_縞_圧入力.AutoSize = True
        Me.rdo_縞_圧入力.Location = New System.Drawing.Point(6, 231)
        Me.rdo_縞_圧入力.Name = "rdo_縞_圧入力"
        Me.rdo_縞_圧入力.Size = New System.Drawing.Size(62, 22)
        Me.rdo_縞_圧入力.TabIndex = 132
        Me.rdo_縞_圧入力.Text = "圧入力"
        Me.rdo_縞_圧入力.UseVisualStyleBackColor = True
        Me.rdo_縞_圧入力.Visible = False
        '
        'rdo_縞_回転トルク
        '
        Me.rdo_縞_回転トルク.AutoSize = True
        Me.rdo_縞_回転トルク.Location = New System.Drawing.Point(6, 200)
        Me.rdo_縞_回転トルク.Name = "rdo_縞_回転トルク"
        Me.rdo_縞_回転トルク.Size = New System.Drawing.Size(86, 22)
        Me.rdo_縞_回転トルク.TabIndex = 131
        Me.rdo_縞_回転トルク.Text = "回転トルク"
        Me.rdo_縞_回転トルク.UseVisualStyleBackColor = True
        '
        'chk_縞非表示
        '
        Me.chk_縞非表示.AutoSize = True
        Me.chk_縞非表示.Location = New System.Drawing.Point(5, 18)
        Me.chk_縞非表示.Name = "chk_縞非表示"
        Me.chk_縞非表示.Size = New System.Drawing.Size(63, 22)
        Me.chk_縞非表示.TabIndex = 47
        Me.chk_縞非表示.Text = "非表示"
        Me.chk_縞非表示.UseVisualStyleBackColor = True
        '
        'rdo_縞_回転数
        '
        Me.rdo_縞_回転数.AutoSize = True
        Me.rdo_縞_回転数.Location = New System.Drawing.Point(6, 169)
        Me.rdo_縞_回転数.Name = "rdo_縞_回転数"
        Me.rdo_縞_回転数.Size = New System.Drawing.Size(62, 22)
        Me.rdo_縞_回転数.TabIndex = 130
        Me.rdo_縞_回転数.Text = "回転数"
        Me.rdo_縞_回転数.UseVisualStyleBackColor = True
        Me.rdo_縞_回転数.Visible = False
        '
        'rdo_縞_瞬時流量
        '
        Me.rdo_縞_瞬時流量.AutoSize = True
        Me.rdo_縞_瞬時流量.Location = New System.Drawing.Point(6, 138)
        Me.rdo_縞_瞬時流量.Name = "rdo_縞_瞬時流量"
        Me.rdo_縞_瞬時流量.Size = New System.Drawing.Size(74, 22)
        Me.rdo_縞_瞬時流量.TabIndex = 129
        Me.rdo_縞_瞬時流量.Text = "瞬時流量"
        Me.rdo_縞_瞬時流量.UseVisualStyleBackColor = True
        Me.rdo_縞_瞬時流量.Visible = False
        '
        'rdo_縞_フィード速度
        '
        Me.rdo_縞_フィード速度.AutoSize = True
        Me.rdo_縞_フィード速度.Location = New System.Drawing.Point(6, 107)
        Me.rdo_縞_フィード速度.Name = "rdo_縞_フィード速度"
        Me.rdo_縞_フィード速度.Size = New System.Drawing.Size(98, 22)
        Me.rdo_縞_フィード速度.TabIndex = 128
        Me.rdo_縞_フィード速度.Text = "フィード速度"
        Me.rdo_縞_フィード速度.UseVisualStyleBackColor = True
        Me.rdo_縞_フィード速度.Visible = False
        '
        'rdo_縞_羽根切
        '
        Me.rdo_縞_羽根切.AutoSize = True
        Me.rdo_縞_羽根切.Location = New System.Drawing.Point(6, 76)
        Me.rdo_縞_羽根切.Name = "rdo_縞_羽根切"
        Me.rdo_縞_羽根切.Size = New System.Drawing.Size(86, 22)
        Me.rdo_縞_羽根切.TabIndex = 127
        Me.rdo_縞_羽根切.Text = "羽根切回数"
        Me.rdo_縞_羽根切.UseVisualStyleBackColor = True
        '
        'rdo_縞_流量
        '
        Me.rdo_縞_流量.AutoSize = True
        Me.rdo_縞_流量.Location = New System.Drawing.Point(6, 45)
        Me.rdo_縞_流量.Name = "rdo_縞_流量"
        Me.rdo_縞_流量.Size = New System.Drawing.Size(50, 22)
        Me.rdo_縞_流量.TabIndex = 126
        Me.rdo_縞_流量.Text = "流量"
        Me.rdo_縞_流量.UseVisualStyleBackColor = True
        '
        'grp_色
        '
        Me.grp_色.Controls.Add(Me.rdo_色_比抵抗)
        Me.grp_色.Controls.Add(Me.rdo_色_圧入力)
        Me.grp_色.Controls.Add(Me.rdo_色_回転トルク)
        Me.grp_色.Controls.Add(Me.rdo_色_回転数)
        Me.grp_色.Controls.Add(Me.rdo_色_瞬時流量)
        Me.grp_色.Controls.Add(Me.rdo_色_フィード速度)
        Me.grp_色.Controls.Add(Me.rdo_色_羽根切)
        Me.grp_色.Controls.Add(Me.rdo_色_流量)
        Me.grp_色.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.grp_色.Location = New System.Drawing.Point(7, 24)
        Me.grp_色.Name = "grp_色"
        Me.grp_色.Size = New System.Drawing.Size(115, 297)
        Me.grp_色.TabIndex = 37
        Me.grp_色.TabStop = False
        Me.grp_色.Text = "第1項目(色表示)"
        '
        'rdo_色_比抵抗
        '
        Me.rdo_色_比抵抗.AutoSize = True
        Me.rdo_色_比抵抗.Location = New System.Drawing.Point(6, 262)
        Me.rdo_色_比抵抗.Name = "rdo_色_比抵抗"
        Me.rdo_色_比抵抗.Size = New System.Drawing.Size(62, 22)
        Me.rdo_色_比抵抗.TabIndex = 133
        Me.rdo_色_比抵抗.Text = "比抵抗"
        Me.rdo_色_比抵抗.UseVisualStyleBackColor = True
        Me.rdo_色_比抵抗.Visible = False
        '
        'rdo_色_圧入力
        '
        Me.rdo_色_圧入力.AutoSize = True
        Me.rdo_色_圧入力.Location = New System.Drawing.Point(6, 231)
        Me.rdo_色_圧入力.Name = "rdo_色_圧入力"
        Me.rdo_色_圧入力.Size = New System.Drawing.Size(62, 22)
        Me.rdo_色_圧入力.TabIndex = 132
        Me.rdo_色_圧入力.Text = "圧入力"
        Me.rdo_色_圧入力.UseVisualStyleBackColor = True
        Me.rdo_色_圧入力.Visible = False
        '
        'rdo_色_回転トルク
        '
        Me.rdo_色_回転トルク.AutoSize = True
        Me.rdo_色_回転トルク.Location = New System.Drawing.Point(6, 200)
        Me.rdo_色_回転トルク.Name = "rdo_色_回転トルク"
        Me.rdo_色_回転トルク.Size = New System.Drawing.Size(86, 22)
        Me.rdo_色_回転トルク.TabIndex = 131
        Me.rdo_色_回転トルク.Text = "回転トルク"
        Me.rdo_色_回転トルク.UseVisualStyleBackColor = True
        '
        'rdo_色_回転数
        '
        Me.rdo_色_回転数.AutoSize = True
        Me.rdo_色_回転数.Location = New System.Drawing.Point(6, 169)
        Me.rdo_色_回転数.Name = "rdo_色_回転数"
        Me.rdo_色_回転数.Size = New System.Drawing.Size(62, 22)
        Me.rdo_色_回転数.TabIndex = 130
        Me.rdo_色_回転数.Text = "回転数"
        Me.rdo_色_回転数.UseVisualStyleBackColor = True
        Me.rdo_色_回転数.Visible = False
        '
        'rdo_色_瞬時流量
        '
        Me.rdo_色_瞬時流量.AutoSize = True
        Me.rdo_色_瞬時流量.Location = New System.Drawing.Point(6, 138)
        Me.rdo_色_瞬時流量.Name = "rdo_色_瞬時流量"
        Me.rdo_色_瞬時流量.Size = New System.Drawing.Size(74, 22)
        Me.rdo_色_瞬時流量.TabIndex = 129
        Me.rdo_色_瞬時流量.Text = "瞬時流量"
        Me.rdo_色_瞬時流量.UseVisualStyleBackColor = True
        Me.rdo_色_瞬時流量.Visible = False
        '
        'rdo_色_フィード速度
        '
        Me.rdo_色_フィード速度.AutoSize = True
        Me.rdo_色_フィード速度.Location = New System.Drawing.Point(6, 107)
        Me.rdo_色_フィード速度.Name = "rdo_色_フィード速度"
        Me.rdo_色_フィード速度.Size = New System.Drawing.Size(98, 22)
        Me.rdo_色_フィード速度.TabIndex = 128
        Me.rdo_色_フィード速度.Text = "フィード速度"
        Me.rdo_色_フィード速度.UseVisualStyleBackColor = True
        Me.rdo_色_フィード速度.Visible = False
        '
        'rdo_色_羽根切
        '
        Me.rdo_色_羽根切.AutoSize = True
        Me.rdo_色_羽根切.Location = New System.Drawing.Point(6, 76)
        Me.rdo_色_羽根切.Name = "rdo_色_羽根切"
        Me.rdo_色_羽根切.Size = New System.Drawing.Size(86, 22)
        Me.rdo_色_羽根切.TabIndex = 127
        Me.rdo_色_羽根切.Text = "羽根切回数"
        Me.rdo_色_羽根切.UseVisualStyleBackColor = True
        '
        'rdo_色_流量
        '
        Me.rdo_色_流量.AutoSize = True
        Me.rdo_色_流量.Location = New System.Drawing.Point(6, 45)
        Me.rdo_色_流量.Name = "rdo_色_流量"
        Me.rdo_色_流量.Size = New System.Drawing.Size(50, 22)
        Me.rdo_色_流量.TabIndex = 126
        Me.rdo_色_流量.Text = "流量"
        Me.rdo_色_流量.UseVisualStyleBackColor = True
        '
        'rdo_GeneAdminColor
        '
        Me.rdo_GeneAdminColor.AutoSize = True
        Me.rdo_GeneAdminColor.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.rdo_GeneAdminColor.Location = New System.Drawing.Point(70, 302)
        Me.rdo_GeneAdminColor.Name = "rdo_GeneAdminColor"
        Me.rdo_GeneAdminColor.Size = New System.Drawing.Size(74, 22)
        Me.rdo_GeneAdminColor.TabIndex = 192
        Me.rdo_GeneAdminColor.Text = "一般管理"
        Me.rdo_GeneAdminColor.UseVisualStyleBackColor = True
        '
        'pic_GeneAdminColor
        '
        Me.pic_GeneAdminColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_GeneAdminColor.Location = New System.Drawing.Point(9, 304)
        Me.pic_GeneAdminColor.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.pic_GeneAdminColor.Name = "pic_GeneAdminColor"
        Me.pic_GeneAdminColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_GeneAdminColor.TabIndex = 191
        Me.pic_GeneAdminColor.TabStop = False
        '
        'frm_DisplaySettings
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(819, 486)
        Me.Controls.Add(Me.grp_表示項目切替)
        Me.Controls.Add(Me.btn_項目初期化)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_DisplaySettings"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "杭設定"
        Me.grp_表示項目切替.ResumeLayout(False)
        Me.grp_最小値_最大値.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.tbc_設定.ResumeLayout(False)
        CType(Me.pic_PlanColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_EmpColor, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_FailColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_RGB.ResumeLayout(False)
        Me.grp_RGB.PerformLayout()
        CType(Me.pic_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_B, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trk_G, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trk_R, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.trk_B, System.ComponentModel.ISupportInitialize).EndInit()
        Me.grp_縞.ResumeLayout(False)
        Me.grp_縞.PerformLayout()
        Me.grp_色.ResumeLayout(False)
        Me.grp_色.PerformLayout()
        CType(Me.pic_GeneAdminColor, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents btn_項目初期化 As System.Windows.Forms.Button
    Friend WithEvents grp_表示項目切替 As System.Windows.Forms.GroupBox
    Friend WithEvents grp_色 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_色_圧入力 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_色_回転トルク As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_色_瞬時流量 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_色_フィード速度 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_色_羽根切 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_色_流量 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_縞 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_縞_圧入力 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_回転トルク As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_回転数 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_瞬時流量 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_フィード速度 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_羽根切 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_縞_流量 As System.Windows.Forms.RadioButton
    Friend WithEvents grp_最小値_最大値 As System.Windows.Forms.GroupBox
    Friend WithEvents rdo_色_回転数 As System.Windows.Forms.RadioButton
    Friend WithEvents chk_縞非表示 As System.Windows.Forms.CheckBox
    Friend WithEvents rdo_色_比抵抗 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_EmpColor As System.Windows.Forms.RadioButton
    Friend WithEvents pic_EmpColor As System.Windows.Forms.PictureBox
    Friend WithEvents grp_RGB As System.Windows.Forms.GroupBox
    Friend WithEvents pic_R As System.Windows.Forms.PictureBox
    Friend WithEvents pic_B As System.Windows.Forms.PictureBox
    Friend WithEvents pic_G As System.Windows.Forms.PictureBox
    Friend WithEvents trk_G As System.Windows.Forms.TrackBar
    Friend WithEvents trk_R As System.Windows.Forms.TrackBar
    Friend WithEvents trk_B As System.Windows.Forms.TrackBar
    Friend WithEvents rdo_FailColor As System.Windows.Forms.RadioButton
    Friend WithEvents pic_FailColor As System.Windows.Forms.PictureBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents tbc_設定 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents rdo_PlanColor As System.Windows.Forms.RadioButton
    Friend WithEvents pic_PlanColor As System.Windows.Forms.PictureBox
    Friend WithEvents btn_中間値設定 As System.Windows.Forms.Button
    Friend WithEvents btn_最小流量計算 As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents btn_複写 As System.Windows.Forms.Button
    Friend WithEvents rdo_GeneAdminColor As System.Windows.Forms.RadioButton
    Friend WithEvents pic_GeneAdminColor As System.Windows.Forms.PictureBox
End Class
