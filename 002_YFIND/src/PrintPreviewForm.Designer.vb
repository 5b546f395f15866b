<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class PrintPreviewForm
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
        Me.pnl_ボタン = New System.Windows.Forms.Panel()
        Me.btn_印刷 = New System.Windows.Forms.Button()
        Me.btn_ページ設定 = New System.Windows.Forms.Button()
        Me.btn_閉じる = New System.Windows.Forms.Button()
        Me.ppc_プレビュー = New System.Windows.Forms.PrintPreviewControl()
        Me.pnl_ボタン.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnl_ボタン
        '
        Me.pnl_ボタン.Controls.Add(Me.btn_印刷)
        Me.pnl_ボタン.Controls.Add(Me.btn_ページ設定)
        Me.pnl_ボタン.Controls.Add(Me.btn_閉じる)
        Me.pnl_ボタン.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_ボタン.Name = "pnl_ボタン"
        Me.pnl_ボタン.Size = New System.Drawing.Size(800, 45)
        Me.pnl_ボタン.TabIndex = 0
        '
        'btn_印刷
        '
        Me.btn_印刷.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_印刷.Location = New System.Drawing.Point(6, 6)
        Me.btn_印刷.Name = "btn_印刷"
        Me.btn_印刷.Size = New System.Drawing.Size(96, 33)
        Me.btn_印刷.TabIndex = 0
        Me.btn_印刷.Text = "印刷"
        Me.btn_印刷.UseVisualStyleBackColor = True
        '
        'btn_ページ設定
        '
        Me.btn_ページ設定.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_ページ設定.Location = New System.Drawing.Point(108, 6)
        Me.btn_ページ設定.Name = "btn_ページ設定"
        Me.btn_ページ設定.Size = New System.Drawing.Size(96, 33)
        Me.btn_ページ設定.TabIndex = 1
        Me.btn_ページ設定.Text = "ページ設定"
        Me.btn_ページ設定.UseVisualStyleBackColor = True
        '
        'btn_閉じる
        '
        Me.btn_閉じる.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_閉じる.Location = New System.Drawing.Point(210, 6)
        Me.btn_閉じる.Name = "btn_閉じる"
        Me.btn_閉じる.Size = New System.Drawing.Size(96, 33)
        Me.btn_閉じる.TabIndex = 2
        Me.btn_閉じる.Text = "閉じる"
        Me.btn_閉じる.UseVisualStyleBackColor = True
        '
        'ppc_プレビュー
        '
        Me.ppc_プレビュー.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ppc_プレビュー.Name = "ppc_プレビュー"
        Me.ppc_プレビュー.TabIndex = 1
        '
        'PrintPreviewForm
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_閉じる
        Me.ClientSize = New System.Drawing.Size(800, 600)
        Me.Controls.Add(Me.ppc_プレビュー)
        Me.Controls.Add(Me.pnl_ボタン)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.MinimizeBox = False
        Me.Name = "PrintPreviewForm"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "印刷プレビュー"
        Me.pnl_ボタン.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents pnl_ボタン As System.Windows.Forms.Panel
    Friend WithEvents btn_印刷 As System.Windows.Forms.Button
    Friend WithEvents btn_ページ設定 As System.Windows.Forms.Button
    Friend WithEvents btn_閉じる As System.Windows.Forms.Button
    Friend WithEvents ppc_プレビュー As System.Windows.Forms.PrintPreviewControl
End Class
