<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Colors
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
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.rdo_ClearColor = New System.Windows.Forms.RadioButton()
        Me.rdo_NumberColor = New System.Windows.Forms.RadioButton()
        Me.rdo_DepthColor = New System.Windows.Forms.RadioButton()
        Me.rdo_PlaneColor2 = New System.Windows.Forms.RadioButton()
        Me.rdo_PlaneColor3 = New System.Windows.Forms.RadioButton()
        Me.pic_ClearColor = New System.Windows.Forms.PictureBox()
        Me.pic_NumberColor = New System.Windows.Forms.PictureBox()
        Me.pic_DepthColor = New System.Windows.Forms.PictureBox()
        Me.pic_PlaneColor2 = New System.Windows.Forms.PictureBox()
        Me.pic_PlaneColor3 = New System.Windows.Forms.PictureBox()
        Me.grp_RGB = New System.Windows.Forms.GroupBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pic_R = New System.Windows.Forms.PictureBox()
        Me.pic_G = New System.Windows.Forms.PictureBox()
        Me.pic_B = New System.Windows.Forms.PictureBox()
        Me.trk_R = New System.Windows.Forms.TrackBar()
        Me.trk_G = New System.Windows.Forms.TrackBar()
        Me.trk_B = New System.Windows.Forms.TrackBar()
        Me.grp_RGB.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(316, 196)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 6
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(408, 196)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 7
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'rdo_ClearColor
        '
        Me.rdo_ClearColor.AutoSize = True
        Me.rdo_ClearColor.Location = New System.Drawing.Point(73, 14)
        Me.rdo_ClearColor.Name = "rdo_ClearColor"
        Me.rdo_ClearColor.TabIndex = 0
        Me.rdo_ClearColor.Text = "背景"
        '
        'rdo_NumberColor
        '
        Me.rdo_NumberColor.AutoSize = True
        Me.rdo_NumberColor.Location = New System.Drawing.Point(73, 50)
        Me.rdo_NumberColor.Name = "rdo_NumberColor"
        Me.rdo_NumberColor.TabIndex = 1
        Me.rdo_NumberColor.Text = "号棟・杭番"
        '
        'rdo_DepthColor
        '
        Me.rdo_DepthColor.AutoSize = True
        Me.rdo_DepthColor.Location = New System.Drawing.Point(73, 86)
        Me.rdo_DepthColor.Name = "rdo_DepthColor"
        Me.rdo_DepthColor.TabIndex = 2
        Me.rdo_DepthColor.Text = "深度"
        '
        'rdo_PlaneColor2
        '
        Me.rdo_PlaneColor2.AutoSize = True
        Me.rdo_PlaneColor2.Location = New System.Drawing.Point(73, 122)
        Me.rdo_PlaneColor2.Name = "rdo_PlaneColor2"
        Me.rdo_PlaneColor2.TabIndex = 3
        Me.rdo_PlaneColor2.Text = "1m毎の平面"
        '
        'rdo_PlaneColor3
        '
        Me.rdo_PlaneColor3.AutoSize = True
        Me.rdo_PlaneColor3.Location = New System.Drawing.Point(73, 158)
        Me.rdo_PlaneColor3.Name = "rdo_PlaneColor3"
        Me.rdo_PlaneColor3.TabIndex = 4
        Me.rdo_PlaneColor3.Text = "5m毎の平面"
        '
        'pic_ClearColor
        '
        Me.pic_ClearColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_ClearColor.Location = New System.Drawing.Point(12, 16)
        Me.pic_ClearColor.Name = "pic_ClearColor"
        Me.pic_ClearColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_ClearColor.TabStop = False
        '
        'pic_NumberColor
        '
        Me.pic_NumberColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_NumberColor.Location = New System.Drawing.Point(12, 52)
        Me.pic_NumberColor.Name = "pic_NumberColor"
        Me.pic_NumberColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_NumberColor.TabStop = False
        '
        'pic_DepthColor
        '
        Me.pic_DepthColor.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_DepthColor.Location = New System.Drawing.Point(12, 88)
        Me.pic_DepthColor.Name = "pic_DepthColor"
        Me.pic_DepthColor.Size = New System.Drawing.Size(55, 20)
        Me.pic_DepthColor.TabStop = False
        '
        'pic_PlaneColor2
        '
        Me.pic_PlaneColor2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_PlaneColor2.Location = New System.Drawing.Point(12, 124)
        Me.pic_PlaneColor2.Name = "pic_PlaneColor2"
        Me.pic_PlaneColor2.Size = New System.Drawing.Size(55, 20)
        Me.pic_PlaneColor2.TabStop = False
        '
        'pic_PlaneColor3
        '
        Me.pic_PlaneColor3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_PlaneColor3.Location = New System.Drawing.Point(12, 160)
        Me.pic_PlaneColor3.Name = "pic_PlaneColor3"
        Me.pic_PlaneColor3.Size = New System.Drawing.Size(55, 20)
        Me.pic_PlaneColor3.TabStop = False
        '
        'grp_RGB
        '
        Me.grp_RGB.Controls.Add(Me.Label1)
        Me.grp_RGB.Controls.Add(Me.Label2)
        Me.grp_RGB.Controls.Add(Me.Label3)
        Me.grp_RGB.Controls.Add(Me.pic_R)
        Me.grp_RGB.Controls.Add(Me.pic_G)
        Me.grp_RGB.Controls.Add(Me.pic_B)
        Me.grp_RGB.Controls.Add(Me.trk_R)
        Me.grp_RGB.Controls.Add(Me.trk_G)
        Me.grp_RGB.Controls.Add(Me.trk_B)
        Me.grp_RGB.Location = New System.Drawing.Point(242, 8)
        Me.grp_RGB.Name = "grp_RGB"
        Me.grp_RGB.Size = New System.Drawing.Size(252, 177)
        Me.grp_RGB.TabIndex = 5
        Me.grp_RGB.TabStop = False
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(6, 15)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "R"
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(6, 69)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "G"
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(6, 123)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "B"
        '
        'pic_R
        '
        Me.pic_R.Location = New System.Drawing.Point(28, 15)
        Me.pic_R.Name = "pic_R"
        Me.pic_R.Size = New System.Drawing.Size(180, 24)
        Me.pic_R.TabStop = False
        '
        'pic_G
        '
        Me.pic_G.Location = New System.Drawing.Point(28, 69)
        Me.pic_G.Name = "pic_G"
        Me.pic_G.Size = New System.Drawing.Size(180, 24)
        Me.pic_G.TabStop = False
        '
        'pic_B
        '
        Me.pic_B.Location = New System.Drawing.Point(28, 123)
        Me.pic_B.Name = "pic_B"
        Me.pic_B.Size = New System.Drawing.Size(180, 24)
        Me.pic_B.TabStop = False
        '
        'trk_R
        '
        Me.trk_R.AutoSize = False
        Me.trk_R.LargeChange = 0
        Me.trk_R.Location = New System.Drawing.Point(15, 39)
        Me.trk_R.Maximum = 255
        Me.trk_R.Name = "trk_R"
        Me.trk_R.Size = New System.Drawing.Size(206, 28)
        Me.trk_R.SmallChange = 0
        Me.trk_R.TabIndex = 0
        Me.trk_R.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trk_G
        '
        Me.trk_G.AutoSize = False
        Me.trk_G.LargeChange = 0
        Me.trk_G.Location = New System.Drawing.Point(15, 93)
        Me.trk_G.Maximum = 255
        Me.trk_G.Name = "trk_G"
        Me.trk_G.Size = New System.Drawing.Size(206, 28)
        Me.trk_G.SmallChange = 0
        Me.trk_G.TabIndex = 1
        Me.trk_G.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'trk_B
        '
        Me.trk_B.AutoSize = False
        Me.trk_B.LargeChange = 0
        Me.trk_B.Location = New System.Drawing.Point(15, 147)
        Me.trk_B.Maximum = 255
        Me.trk_B.Name = "trk_B"
        Me.trk_B.Size = New System.Drawing.Size(206, 28)
        Me.trk_B.SmallChange = 0
        Me.trk_B.TabIndex = 2
        Me.trk_B.TickStyle = System.Windows.Forms.TickStyle.None
        '
        'frm_Colors
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(506, 241)
        Me.Controls.Add(Me.grp_RGB)
        Me.Controls.Add(Me.rdo_ClearColor)
        Me.Controls.Add(Me.rdo_NumberColor)
        Me.Controls.Add(Me.rdo_DepthColor)
        Me.Controls.Add(Me.rdo_PlaneColor2)
        Me.Controls.Add(Me.rdo_PlaneColor3)
        Me.Controls.Add(Me.pic_ClearColor)
        Me.Controls.Add(Me.pic_NumberColor)
        Me.Controls.Add(Me.pic_DepthColor)
        Me.Controls.Add(Me.pic_PlaneColor2)
        Me.Controls.Add(Me.pic_PlaneColor3)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Colors"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "その他色設定"
        Me.grp_RGB.ResumeLayout(False)
        Me.grp_RGB.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
    Friend WithEvents rdo_ClearColor As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_NumberColor As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_DepthColor As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_PlaneColor2 As System.Windows.Forms.RadioButton
    Friend WithEvents rdo_PlaneColor3 As System.Windows.Forms.RadioButton
    Friend WithEvents pic_ClearColor As System.Windows.Forms.PictureBox
    Friend WithEvents pic_NumberColor As System.Windows.Forms.PictureBox
    Friend WithEvents pic_DepthColor As System.Windows.Forms.PictureBox
    Friend WithEvents pic_PlaneColor2 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_PlaneColor3 As System.Windows.Forms.PictureBox
    Friend WithEvents grp_RGB As System.Windows.Forms.GroupBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pic_R As System.Windows.Forms.PictureBox
    Friend WithEvents pic_G As System.Windows.Forms.PictureBox
    Friend WithEvents pic_B As System.Windows.Forms.PictureBox
    Friend WithEvents trk_R As System.Windows.Forms.TrackBar
    Friend WithEvents trk_G As System.Windows.Forms.TrackBar
    Friend WithEvents trk_B As System.Windows.Forms.TrackBar
End Class
