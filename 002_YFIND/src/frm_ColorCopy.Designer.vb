<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_ColorCopy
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
        Me.lbl_複写元 = New System.Windows.Forms.Label()
        Me.lbl_複写先 = New System.Windows.Forms.Label()
        Me.clb_複写先 = New System.Windows.Forms.CheckedListBox()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_複写元
        '
        Me.lbl_複写元.AutoSize = True
        Me.lbl_複写元.Location = New System.Drawing.Point(12, 12)
        Me.lbl_複写元.Name = "lbl_複写元"
        Me.lbl_複写元.Text = "複写元："
        '
        'lbl_複写先
        '
        Me.lbl_複写先.AutoSize = True
        Me.lbl_複写先.Location = New System.Drawing.Point(12, 40)
        Me.lbl_複写先.Name = "lbl_複写先"
        Me.lbl_複写先.Text = "複写先："
        '
        'clb_複写先
        '
        Me.clb_複写先.CheckOnClick = True
        Me.clb_複写先.Location = New System.Drawing.Point(12, 62)
        Me.clb_複写先.Name = "clb_複写先"
        Me.clb_複写先.Size = New System.Drawing.Size(198, 94)
        Me.clb_複写先.TabIndex = 0
        '
        'btn_OK
        '
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(32, 166)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 1
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(124, 166)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 2
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'frm_ColorCopy
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(222, 211)
        Me.Controls.Add(Me.lbl_複写元)
        Me.Controls.Add(Me.lbl_複写先)
        Me.Controls.Add(Me.clb_複写先)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_ColorCopy"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "色の複写"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_複写元 As System.Windows.Forms.Label
    Friend WithEvents lbl_複写先 As System.Windows.Forms.Label
    Friend WithEvents clb_複写先 As System.Windows.Forms.CheckedListBox
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
