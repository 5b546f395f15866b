<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_Item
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
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_Cancel = New System.Windows.Forms.Button()
        Me.chk_日付 = New System.Windows.Forms.CheckBox()
        Me.grp_設計値 = New System.Windows.Forms.GroupBox()
        Me.chk_設計値_深度m = New System.Windows.Forms.CheckBox()
        Me.chk_設計値_改良体天端深度Hm = New System.Windows.Forms.CheckBox()
        Me.chk_設計値_Ym = New System.Windows.Forms.CheckBox()
        Me.chk_設計値_Xm = New System.Windows.Forms.CheckBox()
        Me.grp_施工実績 = New System.Windows.Forms.GroupBox()
        Me.chk_施工実績_改良長m = New System.Windows.Forms.CheckBox()
        Me.chk_施工実績_深度m = New System.Windows.Forms.CheckBox()
        Me.chk_施工実績_改良体天端深度Hm = New System.Windows.Forms.CheckBox()
        Me.chk_施工実績_Ym = New System.Windows.Forms.CheckBox()
        Me.chk_施工実績_Xm = New System.Windows.Forms.CheckBox()
        Me.chk_施工実績_杭径mm = New System.Windows.Forms.CheckBox()
        Me.grp_規格値 = New System.Windows.Forms.GroupBox()
        Me.chk_規格値_ΔYm = New System.Windows.Forms.CheckBox()
        Me.chk_規格値_ΔXm = New System.Windows.Forms.CheckBox()
        Me.grp_基準高 = New System.Windows.Forms.GroupBox()
        Me.chk_基準高_ΔHcm = New System.Windows.Forms.CheckBox()
        Me.grp_設計深度 = New System.Windows.Forms.GroupBox()
        Me.chk_設計深度_ΔLcm = New System.Windows.Forms.CheckBox()
        Me.chk_着底トルクkNm = New System.Windows.Forms.CheckBox()
        Me.chk_合否判定 = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btn_初期値 = New System.Windows.Forms.Button()
        Me.grp_設計値.SuspendLayout()
        Me.grp_施工実績.SuspendLayout()
        Me.grp_規格値.SuspendLayout()
        Me.grp_基準高.SuspendLayout()
        Me.grp_設計深度.SuspendLayout()
        Me.SuspendLayout()
        '
        'btn_OK
        '
        Me.btn_OK.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(333, 437)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(67, 23)
        Me.btn_OK.TabIndex = 3
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_Cancel
        '
        Me.btn_Cancel.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_Cancel.ForeColor = System.Drawing.Color.Red
        Me.btn_Cancel.Location = New System.Drawing.Point(406, 437)
        Me.btn_Cancel.Name = "btn_Cancel"
        Me.btn_Cancel.Size = New System.Drawing.Size(67, 23)
        Me.btn_Cancel.TabIndex = 2
        Me.btn_Cancel.Text = "キャンセル"
        Me.btn_Cancel.UseVisualStyleBackColor = True
        '
        'chk_日付
        '
        Me.chk_日付.AutoSize = True
        Me.chk_日付.Location = New System.Drawing.Point(12, 12)
        Me.chk_日付.Name = "chk_日付"
        Me.chk_日付.Size = New System.Drawing.Size(48, 16)
        Me.chk_日付.TabIndex = 4
        Me.chk_日付.Text = "日付"
        Me.chk_日付.UseVisualStyleBackColor = True
        '
        'grp_設計値
        '
        Me.grp_設計値.Controls.Add(Me.chk_設計値_深度m)
        Me.grp_設計値.Controls.Add(Me.chk_設計値_改良体天端深度Hm)
        Me.grp_設計値.Controls.Add(Me.chk_設計値_Ym)
        Me.grp_設計値.Controls.Add(Me.chk_設計値_Xm)
        Me.grp_設計値.Location = New System.Drawing.Point(139, 12)
        Me.grp_設計値.Name = "grp_設計値"
        Me.grp_設計値.Size = New System.Drawing.Size(141, 110)
        Me.grp_設計値.TabIndex = 6
        Me.grp_設計値.TabStop = False
        Me.grp_設計値.Text = "設計値"
        '
        'chk_設計値_深度m
        '
        Me.chk_設計値_深度m.AutoSize = True
        Me.chk_設計値_深度m.Location = New System.Drawing.Point(6, 84)
        Me.chk_設計値_深度m.Name = "chk_設計値_深度m"
        Me.chk_設計値_深度m.Size = New System.Drawing.Size(65, 16)
        Me.chk_設計値_深度m.TabIndex = 8
        Me.chk_設計値_深度m.Text = "深度(m)"
        Me.chk_設計値_深度m.UseVisualStyleBackColor = True
        '
        'chk_設計値_改良体天端深度Hm
        '
        Me.chk_設計値_改良体天端深度Hm.AutoSize = True
        Me.chk_設計値_改良体天端深度Hm.Location = New System.Drawing.Point(6, 62)
        Me.chk_設計値_改良体天端深度Hm.Name = "chk_設計値_改良体天端深度Hm"
        Me.chk_設計値_改良体天端深度Hm.Size = New System.Drawing.Size(133, 16)
        Me.chk_設計値_改良体天端深度Hm.TabIndex = 7
        Me.chk_設計値_改良体天端深度Hm.Text = "改良体天端深度H(m)"
        Me.chk_設計値_改良体天端深度Hm.UseVisualStyleBackColor = True
        '
        'chk_設計値_Ym
        '
        Me.chk_設計値_Ym.AutoSize = True
        Me.chk_設計値_Ym.Location = New System.Drawing.Point(6, 40)
        Me.chk_設計値_Ym.Name = "chk_設計値_Ym"
        Me.chk_設計値_Ym.Size = New System.Drawing.Size(48, 16)
        Me.chk_設計値_Ym.TabIndex = 6
        Me.chk_設計値_Ym.Text = "Y(m)"
        Me.chk_設計値_Ym.UseVisualStyleBackColor = True
        '
        'chk_設計値_Xm
        '
        Me.chk_設計値_Xm.AutoSize = True
        Me.chk_設計値_Xm.Location = New System.Drawing.Point(6, 18)
        Me.chk_設計値_Xm.Name = "chk_設計値_Xm"
        Me.chk_設計値_Xm.Size = New System.Drawing.Size(48, 16)
        Me.chk_設計値_Xm.TabIndex = 5
        Me.chk_設計値_Xm.Text = "X(m)"
        Me.chk_設計値_Xm.UseVisualStyleBackColor = True
        '
        'grp_施工実績
        '
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_改良長m)
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_深度m)
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_改良体天端深度Hm)
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_Ym)
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_Xm)
        Me.grp_施工実績.Controls.Add(Me.chk_施工実績_杭径mm)
        Me.grp_施工実績.Location = New System.Drawing.Point(139, 128)
        Me.grp_施工実績.Name = "grp_施工実績"
        Me.grp_施工実績.Size = New System.Drawing.Size(141, 154)
        Me.grp_施工実績.TabIndex = 7
        Me.grp_施工実績.TabStop = False
        Me.grp_施工実績.Text = "施工実績"
        '
        'chk_施工実績_改良長m
        '
        Me.chk_施工実績_改良長m.AutoSize = True
        Me.chk_施工実績_改良長m.Location = New System.Drawing.Point(6, 106)
        Me.chk_施工実績_改良長m.Name = "chk_施工実績_改良長m"
        Me.chk_施工実績_改良長m.Size = New System.Drawing.Size(77, 16)
        Me.chk_施工実績_改良長m.TabIndex = 13
        Me.chk_施工実績_改良長m.Text = "改良長(m)"
        Me.chk_施工実績_改良長m.UseVisualStyleBackColor = True
        '
        'chk_施工実績_深度m
        '
        Me.chk_施工実績_深度m.AutoSize = True
        Me.chk_施工実績_深度m.Location = New System.Drawing.Point(6, 126)
        Me.chk_施工実績_深度m.Name = "chk_施工実績_深度m"
        Me.chk_施工実績_深度m.Size = New System.Drawing.Size(65, 16)
        Me.chk_施工実績_深度m.TabIndex = 12
        Me.chk_施工実績_深度m.Text = "深度(m)"
        Me.chk_施工実績_深度m.UseVisualStyleBackColor = True
        '
        'chk_施工実績_改良体天端深度Hm
        '
        Me.chk_施工実績_改良体天端深度Hm.AutoSize = True
        Me.chk_施工実績_改良体天端深度Hm.Location = New System.Drawing.Point(6, 84)
        Me.chk_施工実績_改良体天端深度Hm.Name = "chk_施工実績_改良体天端深度Hm"
        Me.chk_施工実績_改良体天端深度Hm.Size = New System.Drawing.Size(133, 16)
        Me.chk_施工実績_改良体天端深度Hm.TabIndex = 11
        Me.chk_施工実績_改良体天端深度Hm.Text = "改良体天端深度H(m)"
        Me.chk_施工実績_改良体天端深度Hm.UseVisualStyleBackColor = True
        '
        'chk_施工実績_Ym
        '
        Me.chk_施工実績_Ym.AutoSize = True
        Me.chk_施工実績_Ym.Location = New System.Drawing.Point(6, 62)
        Me.chk_施工実績_Ym.Name = "chk_施工実績_Ym"
        Me.chk_施工実績_Ym.Size = New System.Drawing.Size(48, 16)
        Me.chk_施工実績_Ym.TabIndex = 10
        Me.chk_施工実績_Ym.Text = "Y(m)"
        Me.chk_施工実績_Ym.UseVisualStyleBackColor = True
        '
        'chk_施工実績_Xm
        '
        Me.chk_施工実績_Xm.AutoSize = True
        Me.chk_施工実績_Xm.Location = New System.Drawing.Point(6, 40)
        Me.chk_施工実績_Xm.Name = "chk_施工実績_Xm"
        Me.chk_施工実績_Xm.Size = New System.Drawing.Size(48, 16)
        Me.chk_施工実績_Xm.TabIndex = 9
        Me.chk_施工実績_Xm.Text = "X(m)"
        Me.chk_施工実績_Xm.UseVisualStyleBackColor = True
        '
        'chk_施工実績_杭径mm
        '
        Me.chk_施工実績_杭径mm.AutoSize = True
        Me.chk_施工実績_杭径mm.Location = New System.Drawing.Point(6, 18)
        Me.chk_施工実績_杭径mm.Name = "chk_施工実績_杭径mm"
        Me.chk_施工実績_杭径mm.Size = New System.Drawing.Size(74, 16)
        Me.chk_施工実績_杭径mm.TabIndex = 6
        Me.chk_施工実績_杭径mm.Text = "杭径(mm)"
        Me.chk_施工実績_杭径mm.UseVisualStyleBackColor = True
        '
        'grp_規格値
        '
        Me.grp_規格値.Controls.Add(Me.chk_規格値_ΔYm)
        Me.grp_規格値.Controls.Add(Me.chk_規格値_ΔXm)
        Me.grp_規格値.Location = New System.Drawing.Point(139, 288)
        Me.grp_規格値.Name = "grp_規格値"
        Me.grp_規格値.Size = New System.Drawing.Size(141, 65)
        Me.grp_規格値.TabIndex = 8
        Me.grp_規格値.TabStop = False
        Me.grp_規格値.Text = "規格値 D/8(mm)以下"
        '
        'chk_規格値_ΔYm
        '
        Me.chk_規格値_ΔYm.AutoSize = True
        Me.chk_規格値_ΔYm.Location = New System.Drawing.Point(6, 40)
        Me.chk_規格値_ΔYm.Name = "chk_規格値_ΔYm"
        Me.chk_規格値_ΔYm.Size = New System.Drawing.Size(69, 16)
        Me.chk_規格値_ΔYm.TabIndex = 12
        Me.chk_規格値_ΔYm.Text = "⊿Y(mm)"
        Me.chk_規格値_ΔYm.UseVisualStyleBackColor = True
        '
        'chk_規格値_ΔXm
        '
        Me.chk_規格値_ΔXm.AutoSize = True
        Me.chk_規格値_ΔXm.Location = New System.Drawing.Point(6, 18)
        Me.chk_規格値_ΔXm.Name = "chk_規格値_ΔXm"
        Me.chk_規格値_ΔXm.Size = New System.Drawing.Size(69, 16)
        Me.chk_規格値_ΔXm.TabIndex = 11
        Me.chk_規格値_ΔXm.Text = "⊿X(mm)"
        Me.chk_規格値_ΔXm.UseVisualStyleBackColor = True
        '
        'grp_基準高
        '
        Me.grp_基準高.Controls.Add(Me.chk_基準高_ΔHcm)
        Me.grp_基準高.Location = New System.Drawing.Point(139, 359)
        Me.grp_基準高.Name = "grp_基準高"
        Me.grp_基準高.Size = New System.Drawing.Size(141, 51)
        Me.grp_基準高.TabIndex = 9
        Me.grp_基準高.TabStop = False
        Me.grp_基準高.Text = "基準高 0(cm)以上"
        '
        'chk_基準高_ΔHcm
        '
        Me.chk_基準高_ΔHcm.AutoSize = True
        Me.chk_基準高_ΔHcm.Location = New System.Drawing.Point(6, 18)
        Me.chk_基準高_ΔHcm.Name = "chk_基準高_ΔHcm"
        Me.chk_基準高_ΔHcm.Size = New System.Drawing.Size(67, 16)
        Me.chk_基準高_ΔHcm.TabIndex = 11
        Me.chk_基準高_ΔHcm.Text = "⊿H(cm)"
        Me.chk_基準高_ΔHcm.UseVisualStyleBackColor = True
        '
        'grp_設計深度
        '
        Me.grp_設計深度.Controls.Add(Me.chk_設計深度_ΔLcm)
        Me.grp_設計深度.Location = New System.Drawing.Point(139, 416)
        Me.grp_設計深度.Name = "grp_設計深度"
        Me.grp_設計深度.Size = New System.Drawing.Size(141, 44)
        Me.grp_設計深度.TabIndex = 10
        Me.grp_設計深度.TabStop = False
        Me.grp_設計深度.Text = "設計深度 0(cm)以上"
        '
        'chk_設計深度_ΔLcm
        '
        Me.chk_設計深度_ΔLcm.AutoSize = True
        Me.chk_設計深度_ΔLcm.Location = New System.Drawing.Point(6, 18)
        Me.chk_設計深度_ΔLcm.Name = "chk_設計深度_ΔLcm"
        Me.chk_設計深度_ΔLcm.Size = New System.Drawing.Size(65, 16)
        Me.chk_設計深度_ΔLcm.TabIndex = 11
        Me.chk_設計深度_ΔLcm.Text = "⊿L(cm)"
        Me.chk_設計深度_ΔLcm.UseVisualStyleBackColor = True
        '
        'chk_着底トルクkNm
        '
        Me.chk_着底トルクkNm.AutoSize = True
        Me.chk_着底トルクkNm.Location = New System.Drawing.Point(12, 56)
        Me.chk_着底トルクkNm.Name = "chk_着底トルクkNm"
        Me.chk_着底トルクkNm.Size = New System.Drawing.Size(110, 16)
        Me.chk_着底トルクkNm.TabIndex = 12
        Me.chk_着底トルクkNm.Text = "着底トルク(kN･m)"
        Me.chk_着底トルクkNm.UseVisualStyleBackColor = True
        '
        'chk_合否判定
        '
        Me.chk_合否判定.AutoSize = True
        Me.chk_合否判定.Location = New System.Drawing.Point(12, 34)
        Me.chk_合否判定.Name = "chk_合否判定"
        Me.chk_合否判定.Size = New System.Drawing.Size(72, 16)
        Me.chk_合否判定.TabIndex = 11
        Me.chk_合否判定.Text = "合否判定"
        Me.chk_合否判定.UseVisualStyleBackColor = True
        '
        'Label1
        '
        Me.Label1.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label1.Location = New System.Drawing.Point(131, -10)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(1, 490)
        Me.Label1.TabIndex = 13
        '
        'Label2
        '
        Me.Label2.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left), System.Windows.Forms.AnchorStyles)
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label2.Location = New System.Drawing.Point(288, -10)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(1, 490)
        Me.Label2.TabIndex = 14
        '
        'btn_初期値
        '
        Me.btn_初期値.Anchor = CType((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_初期値.ForeColor = System.Drawing.SystemColors.ControlText
        Me.btn_初期値.Location = New System.Drawing.Point(406, 8)
        Me.btn_初期値.Name = "btn_初期値"
        Me.btn_初期値.Size = New System.Drawing.Size(67, 23)
        Me.btn_初期値.TabIndex = 15
        Me.btn_初期値.Text = "初期値"
        Me.btn_初期値.UseVisualStyleBackColor = True
        '
        'frm_Item
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(485, 472)
        Me.Controls.Add(Me.btn_初期値)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.chk_着底トルクkNm)
        Me.Controls.Add(Me.chk_合否判定)
        Me.Controls.Add(Me.grp_設計深度)
        Me.Controls.Add(Me.grp_基準高)
        Me.Controls.Add(Me.grp_規格値)
        Me.Controls.Add(Me.grp_施工実績)
        Me.Controls.Add(Me.grp_設計値)
        Me.Controls.Add(Me.chk_日付)
        Me.Controls.Add(Me.btn_Cancel)
        Me.Controls.Add(Me.btn_OK)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_Item"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.Manual
        Me.Text = "表示項目設定"
        Me.grp_設計値.ResumeLayout(False)
        Me.grp_設計値.PerformLayout()
        Me.grp_施工実績.ResumeLayout(False)
        Me.grp_施工実績.PerformLayout()
        Me.grp_規格値.ResumeLayout(False)
        Me.grp_規格値.PerformLayout()
        Me.grp_基準高.ResumeLayout(False)
        Me.grp_基準高.PerformLayout()
        Me.grp_設計深度.ResumeLayout(False)
        Me.grp_設計深度.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_Cancel As System.Windows.Forms.Button
    Friend WithEvents chk_日付 As System.Windows.Forms.CheckBox
    Friend WithEvents grp_設計値 As System.Windows.Forms.GroupBox
    Friend WithEvents grp_施工実績 As System.Windows.Forms.GroupBox
    Friend WithEvents grp_規格値 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_設計値_Xm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_設計値_深度m As System.Windows.Forms.CheckBox
    Friend WithEvents chk_設計値_改良体天端深度Hm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_設計値_Ym As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_杭径mm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_深度m As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_改良体天端深度Hm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_Ym As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_Xm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_施工実績_改良長m As System.Windows.Forms.CheckBox
    Friend WithEvents chk_規格値_ΔYm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_規格値_ΔXm As System.Windows.Forms.CheckBox
    Friend WithEvents grp_基準高 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_基準高_ΔHcm As System.Windows.Forms.CheckBox
    Friend WithEvents grp_設計深度 As System.Windows.Forms.GroupBox
    Friend WithEvents chk_設計深度_ΔLcm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_着底トルクkNm As System.Windows.Forms.CheckBox
    Friend WithEvents chk_合否判定 As System.Windows.Forms.CheckBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btn_初期値 As System.Windows.Forms.Button
End Class
