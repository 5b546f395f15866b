<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Version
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
        Me.lbl_ProductName = New System.Windows.Forms.Label()
        Me.lbl_Version = New System.Windows.Forms.Label()
        Me.lbl_Copyright = New System.Windows.Forms.Label()
        Me.lbl_CompanyName = New System.Windows.Forms.Label()
        Me.lbl_Description = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_ProductName
        '
        Me.lbl_ProductName.AutoSize = True
        Me.lbl_ProductName.Location = New System.Drawing.Point(15, 15)
        Me.lbl_ProductName.Name = "lbl_ProductName"
        Me.lbl_ProductName.Text = "製品名："
        '
        'lbl_Version
        '
        Me.lbl_Version.AutoSize = True
        Me.lbl_Version.Location = New System.Drawing.Point(15, 43)
        Me.lbl_Version.Name = "lbl_Version"
        Me.lbl_Version.Text = "アプリケーションバージョン："
        '
        'lbl_Copyright
        '
        Me.lbl_Copyright.AutoSize = True
        Me.lbl_Copyright.Location = New System.Drawing.Point(15, 71)
        Me.lbl_Copyright.Name = "lbl_Copyright"
        Me.lbl_Copyright.Text = "著作権："
        '
        'lbl_CompanyName
        '
        Me.lbl_CompanyName.AutoSize = True
        Me.lbl_CompanyName.Location = New System.Drawing.Point(15, 99)
        Me.lbl_CompanyName.Name = "lbl_CompanyName"
        Me.lbl_CompanyName.Text = "会社名："
        '
        'lbl_Description
        '
        Me.lbl_Description.AutoSize = True
        Me.lbl_Description.Location = New System.Drawing.Point(15, 127)
        Me.lbl_Description.Name = "lbl_Description"
        Me.lbl_Description.Text = "説明"
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(322, 160)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'frm_Version
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_OK
        Me.ClientSize = New System.Drawing.Size(420, 205)
        Me.Controls.Add(Me.lbl_ProductName)
        Me.Controls.Add(Me.lbl_Version)
        Me.Controls.Add(Me.lbl_Copyright)
        Me.Controls.Add(Me.lbl_CompanyName)
        Me.Controls.Add(Me.lbl_Description)
        Me.Controls.Add(Me.btn_OK)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Version"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "バージョン情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ProductName As System.Windows.Forms.Label
    Friend WithEvents lbl_Version As System.Windows.Forms.Label
    Friend WithEvents lbl_Copyright As System.Windows.Forms.Label
    Friend WithEvents lbl_CompanyName As System.Windows.Forms.Label
    Friend WithEvents lbl_Description As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
