<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_KeyBoard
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
        Me.NumberKeyboard1 = New CalmeZo.NumberKeyboard()
        Me.SuspendLayout()
        '
        'NumberKeyboard1
        '
        Me.NumberKeyboard1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.NumberKeyboard1.Font = New System.Drawing.Font("ＭＳ ゴシック", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumberKeyboard1.FontCLR = New System.Drawing.Font("ＭＳ ゴシック", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumberKeyboard1.FontENT = New System.Drawing.Font("ＭＳ ゴシック", 32.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.NumberKeyboard1.Location = New System.Drawing.Point(0, 0)
        Me.NumberKeyboard1.Name = "NumberKeyboard1"
        Me.NumberKeyboard1.Size = New System.Drawing.Size(271, 350)
        Me.NumberKeyboard1.TabIndex = 0
        '
        'frm_KeyBoard
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(271, 350)
        Me.ControlBox = False
        Me.Controls.Add(Me.NumberKeyboard1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.Name = "frm_KeyBoard"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "キーボード入力"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents NumberKeyboard1 As CalmeZo.NumberKeyboard
End Class
