<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_FileVersion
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
        Me.lbl_ApplicationName = New System.Windows.Forms.Label()
        Me.lbl_ApplicationVersion = New System.Windows.Forms.Label()
        Me.lbl_FormatVersion = New System.Windows.Forms.Label()
        Me.lbl_OutputDatetime = New System.Windows.Forms.Label()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_ApplicationName
        '
        Me.lbl_ApplicationName.AutoSize = True
        Me.lbl_ApplicationName.Location = New System.Drawing.Point(15, 15)
        Me.lbl_ApplicationName.Name = "lbl_ApplicationName"
        Me.lbl_ApplicationName.Text = "アプリケーション名："
        '
        'lbl_ApplicationVersion
        '
        Me.lbl_ApplicationVersion.AutoSize = True
        Me.lbl_ApplicationVersion.Location = New System.Drawing.Point(15, 43)
        Me.lbl_ApplicationVersion.Name = "lbl_ApplicationVersion"
        Me.lbl_ApplicationVersion.Text = "アプリケーションバージョン："
        '
        'lbl_FormatVersion
        '
        Me.lbl_FormatVersion.AutoSize = True
        Me.lbl_FormatVersion.Location = New System.Drawing.Point(15, 71)
        Me.lbl_FormatVersion.Name = "lbl_FormatVersion"
        Me.lbl_FormatVersion.Text = "フォーマットバージョン："
        '
        'lbl_OutputDatetime
        '
        Me.lbl_OutputDatetime.AutoSize = True
        Me.lbl_OutputDatetime.Location = New System.Drawing.Point(15, 99)
        Me.lbl_OutputDatetime.Name = "lbl_OutputDatetime"
        Me.lbl_OutputDatetime.Text = "ファイル生成日時："
        '
        'btn_OK
        '
        ' Anchored right, because frm_main sets the width to fit the longest label.
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(222, 132)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 0
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'frm_FileVersion
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_OK
        Me.ClientSize = New System.Drawing.Size(320, 177)
        Me.Controls.Add(Me.lbl_ApplicationName)
        Me.Controls.Add(Me.lbl_ApplicationVersion)
        Me.Controls.Add(Me.lbl_FormatVersion)
        Me.Controls.Add(Me.lbl_OutputDatetime)
        Me.Controls.Add(Me.btn_OK)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_FileVersion"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "ファイル情報"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_ApplicationName As System.Windows.Forms.Label
    Friend WithEvents lbl_ApplicationVersion As System.Windows.Forms.Label
    Friend WithEvents lbl_FormatVersion As System.Windows.Forms.Label
    Friend WithEvents lbl_OutputDatetime As System.Windows.Forms.Label
    Friend WithEvents btn_OK As System.Windows.Forms.Button
End Class
