<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_PileInfo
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_PileInfo))
        Me.sht_Pile = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.btn_閉じる = New System.Windows.Forms.Button()
        Me.lbl_号棟杭番 = New System.Windows.Forms.Label()
        Me.btn_更新 = New System.Windows.Forms.Button()
        Me.sht_Info = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.BackgroundWorker1 = New System.ComponentModel.BackgroundWorker()
        Me.tlp_main = New System.Windows.Forms.TableLayoutPanel()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.pnl_回転トルク = New System.Windows.Forms.Panel()
        Me.sht_回転トルク = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.lbl_回転トルク = New System.Windows.Forms.Label()
        Me.pnl_羽根切回数 = New System.Windows.Forms.Panel()
        Me.sht_羽根切回数 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.lbl_羽根切回数 = New System.Windows.Forms.Label()
        Me.pnl_流量 = New System.Windows.Forms.Panel()
        Me.sht_流量 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.lbl_流量 = New System.Windows.Forms.Label()
        CType(Me.sht_Pile, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.sht_Info, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tlp_main.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.pnl_回転トルク.SuspendLayout()
        CType(Me.sht_回転トルク, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_羽根切回数.SuspendLayout()
        CType(Me.sht_羽根切回数, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_流量.SuspendLayout()
        CType(Me.sht_流量, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'sht_Pile
        '
        Me.sht_Pile.Data = CType(resources.GetObject("sht_Pile.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_Pile.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_Pile.Location = New System.Drawing.Point(3, 207)
        Me.sht_Pile.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sht_Pile.Name = "sht_Pile"
        Me.tlp_main.SetRowSpan(Me.sht_Pile, 2)
        Me.sht_Pile.Size = New System.Drawing.Size(346, 435)
        Me.sht_Pile.TabIndex = 39
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.btn_閉じる)
        Me.Panel1.Controls.Add(Me.lbl_号棟杭番)
        Me.Panel1.Controls.Add(Me.btn_更新)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Location = New System.Drawing.Point(355, 206)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(736, 29)
        Me.Panel1.TabIndex = 42
        '
        'btn_閉じる
        '
        Me.btn_閉じる.Image = CType(resources.GetObject("btn_閉じる.Image"), System.Drawing.Image)
        Me.btn_閉じる.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_閉じる.Location = New System.Drawing.Point(228, 1)
        Me.btn_閉じる.Name = "btn_閉じる"
        Me.btn_閉じる.Size = New System.Drawing.Size(74, 23)
        Me.btn_閉じる.TabIndex = 2
        Me.btn_閉じる.Text = "閉じる"
        Me.btn_閉じる.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_閉じる.UseVisualStyleBackColor = True
        '
        'lbl_号棟杭番
        '
        Me.lbl_号棟杭番.AutoSize = True
        Me.lbl_号棟杭番.Location = New System.Drawing.Point(3, 3)
        Me.lbl_号棟杭番.Name = "lbl_号棟杭番"
        Me.lbl_号棟杭番.Size = New System.Drawing.Size(120, 18)
        Me.lbl_号棟杭番.TabIndex = 0
        Me.lbl_号棟杭番.Text = "                            "
        Me.lbl_号棟杭番.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'btn_更新
        '
        Me.btn_更新.Image = CType(resources.GetObject("btn_更新.Image"), System.Drawing.Image)
        Me.btn_更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_更新.Location = New System.Drawing.Point(129, 1)
        Me.btn_更新.Name = "btn_更新"
        Me.btn_更新.Size = New System.Drawing.Size(93, 23)
        Me.btn_更新.TabIndex = 1
        Me.btn_更新.Text = "情報を更新"
        Me.btn_更新.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_更新.UseVisualStyleBackColor = True
        '
        'sht_Info
        '
        Me.sht_Info.Data = CType(resources.GetObject("sht_Info.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_Info.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_Info.Location = New System.Drawing.Point(355, 242)
        Me.sht_Info.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.sht_Info.Name = "sht_Info"
        Me.sht_Info.Size = New System.Drawing.Size(736, 400)
        Me.sht_Info.TabIndex = 43
        '
        'tlp_main
        '
        Me.tlp_main.ColumnCount = 2
        Me.tlp_main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Absolute, 352.0!))
        Me.tlp_main.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_main.Controls.Add(Me.sht_Pile, 0, 1)
        Me.tlp_main.Controls.Add(Me.sht_Info, 1, 2)
        Me.tlp_main.Controls.Add(Me.Panel1, 1, 1)
        Me.tlp_main.Controls.Add(Me.Panel2, 0, 0)
        Me.tlp_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_main.Location = New System.Drawing.Point(0, 0)
        Me.tlp_main.Name = "tlp_main"
        Me.tlp_main.RowCount = 3
        Me.tlp_main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 33.33333!))
        Me.tlp_main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 35.0!))
        Me.tlp_main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 66.66666!))
        Me.tlp_main.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Absolute, 20.0!))
        Me.tlp_main.Size = New System.Drawing.Size(1094, 646)
        Me.tlp_main.TabIndex = 45
        '
        'Panel2
        '
        Me.tlp_main.SetColumnSpan(Me.Panel2, 2)
        Me.Panel2.Controls.Add(Me.pnl_回転トルク)
        Me.Panel2.Controls.Add(Me.pnl_羽根切回数)
        Me.Panel2.Controls.Add(Me.pnl_流量)
        Me.Panel2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel2.Location = New System.Drawing.Point(3, 3)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(1088, 197)
        Me.Panel2.TabIndex = 44
        '
        'pnl_回転トルク
        '
        Me.pnl_回転トルク.Controls.Add(Me.sht_回転トルク)
        Me.pnl_回転トルク.Controls.Add(Me.lbl_回転トルク)
        Me.pnl_回転トルク.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_回転トルク.Location = New System.Drawing.Point(336, 0)
        Me.pnl_回転トルク.Name = "pnl_回転トルク"
        Me.pnl_回転トルク.Size = New System.Drawing.Size(168, 197)
        Me.pnl_回転トルク.TabIndex = 189
        '
        'sht_回転トルク
        '
        Me.sht_回転トルク.Data = CType(resources.GetObject("sht_回転トルク.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_回転トルク.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_回転トルク.Location = New System.Drawing.Point(0, 18)
        Me.sht_回転トルク.Name = "sht_回転トルク"
        Me.sht_回転トルク.Size = New System.Drawing.Size(168, 179)
        Me.sht_回転トルク.TabIndex = 185
        '
        'lbl_回転トルク
        '
        Me.lbl_回転トルク.AutoSize = True
        Me.lbl_回転トルク.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_回転トルク.Location = New System.Drawing.Point(0, 0)
        Me.lbl_回転トルク.Name = "lbl_回転トルク"
        Me.lbl_回転トルク.Size = New System.Drawing.Size(68, 18)
        Me.lbl_回転トルク.TabIndex = 1
        Me.lbl_回転トルク.Text = "回転トルク"
        '
        'pnl_羽根切回数
        '
        Me.pnl_羽根切回数.Controls.Add(Me.sht_羽根切回数)
        Me.pnl_羽根切回数.Controls.Add(Me.lbl_羽根切回数)
        Me.pnl_羽根切回数.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_羽根切回数.Location = New System.Drawing.Point(168, 0)
        Me.pnl_羽根切回数.Name = "pnl_羽根切回数"
        Me.pnl_羽根切回数.Size = New System.Drawing.Size(168, 197)
        Me.pnl_羽根切回数.TabIndex = 189
        '
        'sht_羽根切回数
        '
        Me.sht_羽根切回数.Data = CType(resources.GetObject("sht_羽根切回数.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_羽根切回数.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_羽根切回数.Location = New System.Drawing.Point(0, 18)
        Me.sht_羽根切回数.Name = "sht_羽根切回数"
        Me.sht_羽根切回数.Size = New System.Drawing.Size(168, 179)
        Me.sht_羽根切回数.TabIndex = 186
        '
        'lbl_羽根切回数
        '
        Me.lbl_羽根切回数.AutoSize = True
        Me.lbl_羽根切回数.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_羽根切回数.Location = New System.Drawing.Point(0, 0)
        Me.lbl_羽根切回数.Name = "lbl_羽根切回数"
        Me.lbl_羽根切回数.Size = New System.Drawing.Size(68, 18)
        Me.lbl_羽根切回数.TabIndex = 1
        Me.lbl_羽根切回数.Text = "羽根切回数"
        '
        'pnl_流量
        '
        Me.pnl_流量.Controls.Add(Me.sht_流量)
        Me.pnl_流量.Controls.Add(Me.lbl_流量)
        Me.pnl_流量.Dock = System.Windows.Forms.DockStyle.Left
        Me.pnl_流量.Location = New System.Drawing.Point(0, 0)
        Me.pnl_流量.Name = "pnl_流量"
        Me.pnl_流量.Size = New System.Drawing.Size(168, 197)
        Me.pnl_流量.TabIndex = 188
        '
        'sht_流量
        '
        Me.sht_流量.Data = CType(resources.GetObject("sht_流量.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_流量.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_流量.Location = New System.Drawing.Point(0, 18)
        Me.sht_流量.Name = "sht_流量"
        Me.sht_流量.Size = New System.Drawing.Size(168, 179)
        Me.sht_流量.TabIndex = 187
        '
        'lbl_流量
        '
        Me.lbl_流量.AutoSize = True
        Me.lbl_流量.Dock = System.Windows.Forms.DockStyle.Top
        Me.lbl_流量.Location = New System.Drawing.Point(0, 0)
        Me.lbl_流量.Name = "lbl_流量"
        Me.lbl_流量.Size = New System.Drawing.Size(32, 18)
        Me.lbl_流量.TabIndex = 0
        Me.lbl_流量.Text = "流量"
        '
        'frm_PileInfo
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(7.0!, 18.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1094, 646)
        Me.Controls.Add(Me.tlp_main)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frm_PileInfo"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "杭情報確認"
        CType(Me.sht_Pile, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        CType(Me.sht_Info, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tlp_main.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.pnl_回転トルク.ResumeLayout(False)
        Me.pnl_回転トルク.PerformLayout()
        CType(Me.sht_回転トルク, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_羽根切回数.ResumeLayout(False)
        Me.pnl_羽根切回数.PerformLayout()
        CType(Me.sht_羽根切回数, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_流量.ResumeLayout(False)
        Me.pnl_流量.PerformLayout()
        CType(Me.sht_流量, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents sht_Pile As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_号棟杭番 As Label
    Friend WithEvents sht_Info As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents tlp_main As TableLayoutPanel
    Friend WithEvents btn_更新 As Button
    Friend WithEvents btn_閉じる As Button
    Friend WithEvents Panel2 As Panel
    Friend WithEvents sht_回転トルク As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents sht_流量 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents sht_羽根切回数 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents pnl_回転トルク As Panel
    Friend WithEvents pnl_羽根切回数 As Panel
    Friend WithEvents pnl_流量 As Panel
    Friend WithEvents lbl_回転トルク As Label
    Friend WithEvents lbl_羽根切回数 As Label
    Friend WithEvents lbl_流量 As Label
End Class
