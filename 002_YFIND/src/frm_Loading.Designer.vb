<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Loading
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
        Me.lbl_Msg2 = New System.Windows.Forms.Label()
        Me.lbl_Msg1 = New System.Windows.Forms.Label()
        Me.prg_Load2 = New System.Windows.Forms.ProgressBar()
        Me.prg_Load1 = New System.Windows.Forms.ProgressBar()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'lbl_Msg2
        '
        Me.lbl_Msg2.AutoSize = True
        Me.lbl_Msg2.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg2.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Msg2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Msg2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Msg2.Location = New System.Drawing.Point(13, 52)
        Me.lbl_Msg2.Name = "lbl_Msg2"
        Me.lbl_Msg2.Size = New System.Drawing.Size(16, 18)
        Me.lbl_Msg2.TabIndex = 33
        Me.lbl_Msg2.Text = "  "
        Me.lbl_Msg2.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'lbl_Msg1
        '
        Me.lbl_Msg1.AutoSize = True
        Me.lbl_Msg1.BackColor = System.Drawing.Color.Transparent
        Me.lbl_Msg1.FlatStyle = System.Windows.Forms.FlatStyle.Flat
        Me.lbl_Msg1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lbl_Msg1.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.lbl_Msg1.Location = New System.Drawing.Point(13, 28)
        Me.lbl_Msg1.Name = "lbl_Msg1"
        Me.lbl_Msg1.Size = New System.Drawing.Size(16, 18)
        Me.lbl_Msg1.TabIndex = 31
        Me.lbl_Msg1.Text = "  "
        Me.lbl_Msg1.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'prg_Load2
        '
        Me.prg_Load2.ImeMode = System.Windows.Forms.ImeMode.NoControl
        Me.prg_Load2.Location = New System.Drawing.Point(144, 52)
        Me.prg_Load2.MarqueeAnimationSpeed = 1000
        Me.prg_Load2.Name = "prg_Load2"
        Me.prg_Load2.Size = New System.Drawing.Size(164, 18)
        Me.prg_Load2.TabIndex = 34
        '
        'prg_Load1
        '
        Me.prg_Load1.Location = New System.Drawing.Point(144, 28)
        Me.prg_Load1.MarqueeAnimationSpeed = 1000
        Me.prg_Load1.Name = "prg_Load1"
        Me.prg_Load1.Size = New System.Drawing.Size(164, 18)
        Me.prg_Load1.TabIndex = 32
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label1.Location = New System.Drawing.Point(38, 7)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 18)
        Me.Label1.TabIndex = 36
        Me.Label1.Text = "読み込み中..."
        '
        'frm_Loading
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(318, 81)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lbl_Msg2)
        Me.Controls.Add(Me.lbl_Msg1)
        Me.Controls.Add(Me.prg_Load2)
        Me.Controls.Add(Me.prg_Load1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Loading"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "frm_Loading"
        Me.TopMost = True
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents lbl_Msg2 As Windows.Forms.Label
    Friend WithEvents lbl_Msg1 As Windows.Forms.Label
    Friend WithEvents prg_Load2 As Windows.Forms.ProgressBar
    Friend WithEvents prg_Load1 As Windows.Forms.ProgressBar
    Friend WithEvents Label1 As Windows.Forms.Label
End Class
