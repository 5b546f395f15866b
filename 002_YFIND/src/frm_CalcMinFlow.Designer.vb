<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frm_CalcMinFlow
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
        Me.lbl_最小添加量 = New System.Windows.Forms.Label()
        Me.lbl_杭径 = New System.Windows.Forms.Label()
        Me.lbl_水セメント比 = New System.Windows.Forms.Label()
        Me.lbl_比重 = New System.Windows.Forms.Label()
        Me.lbl_最小流量 = New System.Windows.Forms.Label()
        Me.txt_最小添加量 = New System.Windows.Forms.TextBox()
        Me.txt_杭径 = New System.Windows.Forms.TextBox()
        Me.txt_水セメント比 = New System.Windows.Forms.TextBox()
        Me.txt_比重 = New System.Windows.Forms.TextBox()
        Me.txt_最小流量 = New System.Windows.Forms.TextBox()
        Me.btn_計算 = New System.Windows.Forms.Button()
        Me.btn_OK = New System.Windows.Forms.Button()
        Me.btn_キャンセル = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lbl_最小添加量
        '
        Me.lbl_最小添加量.AutoSize = True
        Me.lbl_最小添加量.Location = New System.Drawing.Point(12, 15)
        Me.lbl_最小添加量.Name = "lbl_最小添加量"
        Me.lbl_最小添加量.Text = "最小添加量 (kg/m³)"
        '
        'lbl_杭径
        '
        Me.lbl_杭径.AutoSize = True
        Me.lbl_杭径.Location = New System.Drawing.Point(12, 47)
        Me.lbl_杭径.Name = "lbl_杭径"
        Me.lbl_杭径.Text = "杭径 (mm)"
        '
        'lbl_水セメント比
        '
        Me.lbl_水セメント比.AutoSize = True
        Me.lbl_水セメント比.Location = New System.Drawing.Point(12, 79)
        Me.lbl_水セメント比.Name = "lbl_水セメント比"
        Me.lbl_水セメント比.Text = "水セメント比 W/C (%)"
        '
        'lbl_比重
        '
        Me.lbl_比重.AutoSize = True
        Me.lbl_比重.Location = New System.Drawing.Point(12, 111)
        Me.lbl_比重.Name = "lbl_比重"
        Me.lbl_比重.Text = "セメント比重"
        '
        'lbl_最小流量
        '
        Me.lbl_最小流量.AutoSize = True
        Me.lbl_最小流量.Location = New System.Drawing.Point(12, 160)
        Me.lbl_最小流量.Name = "lbl_最小流量"
        Me.lbl_最小流量.Text = "最小流量 (L/m)"
        '
        'txt_最小添加量
        '
        Me.txt_最小添加量.Location = New System.Drawing.Point(170, 12)
        Me.txt_最小添加量.Name = "txt_最小添加量"
        Me.txt_最小添加量.Size = New System.Drawing.Size(100, 25)
        Me.txt_最小添加量.TabIndex = 0
        Me.txt_最小添加量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_杭径
        '
        Me.txt_杭径.Location = New System.Drawing.Point(170, 44)
        Me.txt_杭径.Name = "txt_杭径"
        Me.txt_杭径.Size = New System.Drawing.Size(100, 25)
        Me.txt_杭径.TabIndex = 1
        Me.txt_杭径.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_水セメント比
        '
        Me.txt_水セメント比.Location = New System.Drawing.Point(170, 76)
        Me.txt_水セメント比.Name = "txt_水セメント比"
        Me.txt_水セメント比.Size = New System.Drawing.Size(100, 25)
        Me.txt_水セメント比.TabIndex = 2
        Me.txt_水セメント比.Text = "100"
        Me.txt_水セメント比.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_比重
        '
        Me.txt_比重.Location = New System.Drawing.Point(170, 108)
        Me.txt_比重.Name = "txt_比重"
        Me.txt_比重.Size = New System.Drawing.Size(100, 25)
        Me.txt_比重.TabIndex = 3
        Me.txt_比重.Text = "3.15"
        Me.txt_比重.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'txt_最小流量
        '
        Me.txt_最小流量.Location = New System.Drawing.Point(170, 157)
        Me.txt_最小流量.Name = "txt_最小流量"
        Me.txt_最小流量.ReadOnly = True
        Me.txt_最小流量.Size = New System.Drawing.Size(100, 25)
        Me.txt_最小流量.TabStop = False
        Me.txt_最小流量.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        '
        'btn_計算
        '
        Me.btn_計算.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_計算.Location = New System.Drawing.Point(280, 104)
        Me.btn_計算.Name = "btn_計算"
        Me.btn_計算.Size = New System.Drawing.Size(86, 33)
        Me.btn_計算.TabIndex = 4
        Me.btn_計算.Text = "計算"
        Me.btn_計算.UseVisualStyleBackColor = True
        '
        'btn_OK
        '
        Me.btn_OK.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.btn_OK.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_OK.ForeColor = System.Drawing.Color.Blue
        Me.btn_OK.Location = New System.Drawing.Point(188, 200)
        Me.btn_OK.Name = "btn_OK"
        Me.btn_OK.Size = New System.Drawing.Size(86, 33)
        Me.btn_OK.TabIndex = 5
        Me.btn_OK.Text = "OK"
        Me.btn_OK.UseVisualStyleBackColor = True
        '
        'btn_キャンセル
        '
        Me.btn_キャンセル.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.btn_キャンセル.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_キャンセル.ForeColor = System.Drawing.Color.Red
        Me.btn_キャンセル.Location = New System.Drawing.Point(280, 200)
        Me.btn_キャンセル.Name = "btn_キャンセル"
        Me.btn_キャンセル.Size = New System.Drawing.Size(86, 33)
        Me.btn_キャンセル.TabIndex = 6
        Me.btn_キャンセル.Text = "キャンセル"
        Me.btn_キャンセル.UseVisualStyleBackColor = True
        '
        'frm_CalcMinFlow
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.CancelButton = Me.btn_キャンセル
        Me.ClientSize = New System.Drawing.Size(378, 245)
        Me.Controls.Add(Me.lbl_最小添加量)
        Me.Controls.Add(Me.lbl_杭径)
        Me.Controls.Add(Me.lbl_水セメント比)
        Me.Controls.Add(Me.lbl_比重)
        Me.Controls.Add(Me.lbl_最小流量)
        Me.Controls.Add(Me.txt_最小添加量)
        Me.Controls.Add(Me.txt_杭径)
        Me.Controls.Add(Me.txt_水セメント比)
        Me.Controls.Add(Me.txt_比重)
        Me.Controls.Add(Me.txt_最小流量)
        Me.Controls.Add(Me.btn_計算)
        Me.Controls.Add(Me.btn_OK)
        Me.Controls.Add(Me.btn_キャンセル)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedToolWindow
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frm_CalcMinFlow"
        Me.ShowIcon = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterParent
        Me.Text = "最小流量計算"
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents lbl_最小添加量 As System.Windows.Forms.Label
    Friend WithEvents lbl_杭径 As System.Windows.Forms.Label
    Friend WithEvents lbl_水セメント比 As System.Windows.Forms.Label
    Friend WithEvents lbl_比重 As System.Windows.Forms.Label
    Friend WithEvents lbl_最小流量 As System.Windows.Forms.Label
    Friend WithEvents txt_最小添加量 As System.Windows.Forms.TextBox
    Friend WithEvents txt_杭径 As System.Windows.Forms.TextBox
    Friend WithEvents txt_水セメント比 As System.Windows.Forms.TextBox
    Friend WithEvents txt_比重 As System.Windows.Forms.TextBox
    Friend WithEvents txt_最小流量 As System.Windows.Forms.TextBox
    Friend WithEvents btn_計算 As System.Windows.Forms.Button
    Friend WithEvents btn_OK As System.Windows.Forms.Button
    Friend WithEvents btn_キャンセル As System.Windows.Forms.Button
End Class
