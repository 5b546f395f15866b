<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Splash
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_Splash))
        Me.lbl_Msg1 = New System.Windows.Forms.Label()
        Me.prg_Load1 = New System.Windows.Forms.ProgressBar()
        Me.prg_Load2 = New System.Windows.Forms.ProgressBar()
        Me.lbl_Msg2 = New System.Windows.Forms.Label()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.pic_Splash = New System.Windows.Forms.PictureBox()
        Me.lbl_NowLoading = New System.Windows.Forms.Label()
        CType(Me.pic_Splash, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_Msg1
        '
        Me.lbl_Msg1.AutoSize = True
        Me.lbl_Msg1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Msg1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Msg1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Msg1.Location = New System.Drawing.Point(288, 309)
        Me.lbl_Msg1.Name = "lbl_Msg1"
        Me.lbl_Msg1.Size = New System.Drawing.Size(16, 18)
        Me.lbl_Msg1.TabIndex = 15
        Me.lbl_Msg1.Text = "  "
        Me.lbl_Msg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prg_Load1
        '
        Me.prg_Load1.Location = New System.Drawing.Point(419, 309)
        Me.prg_Load1.MarqueeAnimationSpeed = 1000
        Me.prg_Load1.Name = "prg_Load1"
        Me.prg_Load1.Size = New System.Drawing.Size(164, 18)
        Me.prg_Load1.TabIndex = 16
        '
        'prg_Load2
        '
        Me.prg_Load2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prg_Load2.Location = New System.Drawing.Point(419, 333)
        Me.prg_Load2.MarqueeAnimationSpeed = 1000
        Me.prg_Load2.Name = "prg_Load2"
        Me.prg_Load2.Size = New System.Drawing.Size(164, 18)
        Me.prg_Load2.TabIndex = 28
        '
        'lbl_Msg2
        '
        Me.lbl_Msg2.AutoSize = True
        Me.lbl_Msg2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Msg2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Msg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Msg2.Location = New System.Drawing.Point(288, 333)
        Me.lbl_Msg2.Name = "lbl_Msg2"
        Me.lbl_Msg2.Size = New System.Drawing.Size(16, 18)
        Me.lbl_Msg2.TabIndex = 27
        Me.lbl_Msg2.Text = "  "
        Me.lbl_Msg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btn_キャンセル.Location = New System.Drawing.Point(392, 357)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(79, 23)
        Me.btn_キャンセル.TabIndex = 30
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'pic_Splash
        '
        Me.pic_Splash.BackgroundImage = CType(resources.GetObject("pic_Splash.BackgroundImage"), System.Drawing.Image)
        Me.pic_Splash.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_Splash.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_Splash.Location = New System.Drawing.Point(0, 0)
        Me.pic_Splash.Name = "pic_Splash"
        Me.pic_Splash.Size = New System.Drawing.Size(704, 440)
        Me.pic_Splash.TabIndex = 31
        Me.pic_Splash.TabStop = False
        '
        'lbl_NowLoading
        '
        Me.lbl_NowLoading.AutoSize = True
        Me.lbl_NowLoading.BackColor = System.Drawing.Color.Transparent
        Me.lbl_NowLoading.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_NowLoading.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_NowLoading.Location = New System.Drawing.Point(313, 288)
        Me.lbl_NowLoading.Name = "lbl_NowLoading"
        Me.lbl_NowLoading.Size = New System.Drawing.Size(80, 18)
        Me.lbl_NowLoading.TabIndex = 37
        Me.lbl_NowLoading.Text = "読み込み中..."
        '
        'frm_Splash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.ClientSize = New System.Drawing.Size(704, 440)
        Me.Controls.Add(Me.lbl_NowLoading)
        Me.Controls.Add(Me.lbl_Msg2)
        Me.Controls.Add(Me.lbl_Msg1)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Controls.Add(Me.prg_Load2)
        Me.Controls.Add(Me.prg_Load1)
        Me.Controls.Add(Me.pic_Splash)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Splash"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "Y-FIND"
        Me.TopMost = True
        CType(Me.pic_Splash, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Msg1 As Label
    Friend WithEvents prg_Load1 As ProgressBar
    Friend WithEvents prg_Load2 As ProgressBar
    Friend WithEvents lbl_Msg2 As Label
    Friend WithEvents btn_キャンセル As Button
    Friend WithEvents pic_Splash As PictureBox
    Friend WithEvents lbl_NowLoading As Label
End Class
