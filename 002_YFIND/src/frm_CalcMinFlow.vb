''' <summary>
''' 最小流量計算: the flow per metre that carries the given binder per cubic metre into a pile of the
''' given diameter.
''' </summary>
Public Class frm_CalcMinFlow
    Private f_main As frm_main = Nothing

    Public Sub New(ByVal f_main As frm_main)

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.f_main = f_main

        ' The diameter starts at the largest planned diameter of the model.
        txt_杭径.Text = f_main.m_YF_Model.杭.Select(Function(pile) CDbl(pile.杭径)).DefaultIfEmpty(0).Max.ToString
    End Sub

    Private Sub btn_計算_Click(sender As Object, e As EventArgs) Handles btn_計算.Click
        Dim values As New List(Of Double)
        For Each item In {New With {.txt = txt_最小添加量, .name = "最小添加量"},
                          New With {.txt = txt_杭径, .name = "杭径"},
                          New With {.txt = txt_水セメント比, .name = "水セメント比"},
                          New With {.txt = txt_比重, .name = "セメント比重"}}
            Dim value As Double
            If Not Double.TryParse(item.txt.Text.Trim, value) OrElse value <= 0 Then
                MessageBox.Show(String.Format("{0}に正の数値を入力してください。", item.name), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                item.txt.Focus()
                Exit Sub
            End If
            values.Add(value)
        Next

        ' kg/m³ × m² gives the binder per metre in kg; water is W/C of that in litres and the
        ' binder itself takes kg / specific gravity litres. 90 kg/m³, 1000 mm, 100 % and 3.15 give
        ' 90 × 0.7854 × (1 + 0.3175) = 93 L/m.
        Dim 添加量 As Double = values(0)
        Dim 杭径 As Double = values(1) / 1000
        Dim 最小流量 As Double = 添加量 * Math.PI * (杭径 / 2) ^ 2 * (values(2) / 100 + 1 / values(3))
        txt_最小流量.Text = Math.Round(最小流量, MidpointRounding.AwayFromZero).ToString
    End Sub
End Class
