<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Filter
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
        Me.lbl_施工日 = New System.Windows.Forms.Label()
        Me.lbl_から = New System.Windows.Forms.Label()
        Me.dtp_開始日 = New System.Windows.Forms.DateTimePicker()
        Me.dtp_終了日 = New System.Windows.Forms.DateTimePicker()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_施工日
        '
        Me.lbl_施工日.AutoSize = True
        Me.lbl_施工日.Location = New System.Drawing.Point(12, 15)
        Me.lbl_施工日.Name = "lbl_施工日"
        Me.lbl_施工日.Text = "施工日"
        '
        'dtp_開始日
        '
        Me.dtp_開始日.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_開始日.Location = New System.Drawing.Point(12, 40)
        Me.dtp_開始日.Name = "dtp_開始日"
        Me.dtp_開始日.Size = New System.Drawing.Size(130, 25)
        Me.dtp_開始日.TabIndex = 0
        '
        'lbl_から
        '
        Me.lbl_から.AutoSize = True
        Me.lbl_から.Location = New System.Drawing.Point(150, 44)
        Me.lbl_から.Name = "lbl_から"
        Me.lbl_から.Text = "～"
        '
        'dtp_終了日
        '
        Me.dtp_終了日.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtp_終了日.Location = New System.Drawing.Point(176, 40)
        Me.dtp_終了日.Name = "dtp_終了日"
        Me.dtp_終了日.Size = New System.Drawing.Size(130, 25)
        Me.dtp_終了日.TabIndex = 1
        '
        'btn_OK
        '
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(128, 80)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 2
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(220, 80)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 3
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'frm_Filter
        '
        Me.AcceptButton = Me.btn_OK
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(318, 125)
        Me.Controls.Add(Me.lbl_施工日)
        Me.Controls.Add(Me.dtp_開始日)
        Me.Controls.Add(Me.lbl_から)
        Me.Controls.Add(Me.dtp_終了日)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Filter"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "施工期間絞込"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_施工日 As System.Windows.Forms.Label
    Friend WithEvents lbl_から As System.Windows.Forms.Label
    Friend WithEvents dtp_開始日 As System.Windows.Forms.DateTimePicker
    Friend WithEvents dtp_終了日 As System.Windows.Forms.DateTimePicker
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
