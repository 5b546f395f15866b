<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class DownloaderForm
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
        Me.lbl_Message = New System.Windows.Forms.Label()
        Me.prg_Download = New System.Windows.Forms.ProgressBar()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_Message
        '
        Me.lbl_Message.AutoSize = True
        Me.lbl_Message.Location = New System.Drawing.Point(12, 12)
        Me.lbl_Message.Name = "lbl_Message"
        '
        'prg_Download
        '
        Me.prg_Download.Location = New System.Drawing.Point(12, 38)
        Me.prg_Download.Name = "prg_Download"
        Me.prg_Download.Size = New System.Drawing.Size(376, 23)
        Me.prg_Download.TabIndex = 1
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(302, 72)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 0
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'DownloaderForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(400, 117)
        Me.Controls.Add(Me.lbl_Message)
        Me.Controls.Add(Me.prg_Download)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "DownloaderForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "ダウンロード"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_Message As System.Windows.Forms.Label
    Friend WithEvents prg_Download As System.Windows.Forms.ProgressBar
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
