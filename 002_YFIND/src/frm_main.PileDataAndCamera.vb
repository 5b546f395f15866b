Imports System.Globalization
Imports System.IO
Imports System.Runtime.Serialization.Formatters.Binary
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports C1.Win.Ribbon

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

#Region "杭データの取得"

    ''' <summary>
    ''' A Nothing 号棟 is shown as an empty string, so callers can display or concatenate the result
    ''' without checking for Nothing.
    ''' </summary>
    Public Shared Function Get号棟(pile As YFIND_Model.Pile) As String
        Return If(pile.号棟, "")
    End Function

    Public Shared Function Get杭番(pile As YFIND_Model.Pile) As String
        Return If(pile.杭番, "")
    End Function

    ''' <summary>
    ''' An empty string comes back both when genba itself is Nothing and when it has no 現場名.
    ''' </summary>
    Public Shared Function Get現場名(genba As YFIND_Model.現場) As String
        Return If(genba Is Nothing, "", If(genba.現場名, ""))
    End Function

    ''' <summary>
    ''' A missing target Z becomes 0 rather than Nothing.
    ''' </summary>
    Public Shared Function Get誘導目標Z(pile As YFIND_Model.Pile) As Double
        Return If(pile.誘導目標Z, 0D)
    End Function

    ''' <summary>実績が無ければ計画の値</summary>
    Public Shared Function Get誘導実績X(pile As YFIND_Model.Pile) As Double
        Return If(pile.誘導実績X, pile.誘導目標X)
    End Function

    Public Shared Function Get誘導実績Y(pile As YFIND_Model.Pile) As Double
        Return If(pile.誘導実績Y, pile.誘導目標Y)
    End Function

    ''' <summary>
    ''' This uses the same fallback as the guidance getters: the recorded diameter when there is
    ''' one, otherwise the planned 杭径.
    ''' </summary>
    Public Shared Function Get実績_杭径(pile As YFIND_Model.Pile) As Double
        Return If(pile.実績_杭径, pile.杭径)
    End Function

    Public Shared Function Get実績_空堀長(pile As YFIND_Model.Pile) As Double
        Return If(pile.実績_空堀長, pile.空堀長)
    End Function

    ''' <summary>杭情報表示用の文字列。実績が無ければ空白</summary>
    Public Shared Function Get実績_改良長(pile As YFIND_Model.Pile) As String
        ' InvariantCulture keeps "." as the decimal point whatever the user's locale is.
        Return If(pile.実績_改良長.HasValue, pile.実績_改良長.Value.ToString(CultureInfo.InvariantCulture), "")
    End Function

    ''' <summary>指定列(0.1m毎)の回転トルク。値が無ければNothing</summary>
    Public Function GetTorque(datas As String(,), column As Integer) As Decimal?
        ' The row is the 表示項目 value and the column is a 0.1 m step of the table built by
        ' Initialize_PileDatas. The column must be below that table's width, which is Ceiling(max
        ' depth × 10).
        Dim text As String = datas(表示項目.回転トルク, column)
        ' An empty cell, meaning no record has been reached yet at that depth, gives Nothing.
        ' Otherwise Val parses the invariant-culture text that Initialize_PileDatas wrote.
        Return If(String.IsNullOrEmpty(text), Nothing, CType(CDec(Val(text)), Decimal?))
    End Function

    ''' <summary>シリアライズを介した完全なコピー</summary>
    Public Function DeepClone(Of T)(obj As T) As T
        Using ms As New MemoryStream
            Dim bf As New BinaryFormatter
            bf.Serialize(ms, obj)
            ' The stream is rewound after writing so that Deserialize reads from the start.
            ' Without this it would start at the end of the stream.
            ms.Position = 0
            Return CType(bf.Deserialize(ms), T)
        End Using
    End Function

    ''' <summary>
    ''' 杭毎に 表示項目 × 0.1m刻みの表を作る。列jは深度 j/10～(j+1)/10 で、その下端以浅の最深の記録の値を文字列で持つ。
    ''' </summary>
    Private Sub Initialize_PileDatas()
        Dim count As Integer = m_YF_Model.杭.Count
        ' Both arrays are indexed like m_YF_Model.杭. With no piles, ReDim to -1 leaves them empty.
        ReDim m_PileDatas(count - 1)
        ReDim m_MaxDepths(count - 1)
        m_施工データ_Exist = False
        Dim lengths As New List(Of Double)

        For i As Integer = 0 To count - 1
            Dim pile As YFIND_Model.Pile = m_YF_Model.杭(i)
            ' A pile with no 施工データ is treated as having no records. The sort by depth is needed
            ' because the sweep below only moves forward through the records.
            Dim records = If(pile.施工データ, New List(Of YFIND_Model.Pile.施工記録)).OrderBy(Function(r) r.深度).ToList()
            m_MaxDepths(i) = If(records.Count > 0, CDbl(records.Last().深度), 0)
            If records.Count > 0 Then m_施工データ_Exist = True

            ' For example, a deepest record at 2.34 m gives Ceiling(23.4) = 24 columns. A depth of
            ' 0 gives zero columns.
            Dim columns As Integer = CInt(Math.Ceiling(m_MaxDepths(i) * 10))
            Dim datas(表示項目_Count - 1, columns - 1) As String
            Dim k As Integer = -1
            For j As Integer = 0 To columns - 1
                ' k advances to the last record whose depth is at most the column's deeper edge
                ' (j+1)/10. For records at 0.05, 0.15 and 0.22, columns 0, 1 and 2 take 0.05, 0.15
                ' and 0.22 in turn. A column with no new record repeats the previous one.
                Do While k + 1 < records.Count AndAlso records(k + 1).深度 <= (j + 1) / 10D
                    k += 1
                Loop
                ' Columns shallower than the first record stay Nothing.
                If k < 0 Then Continue For
                For Each item As 表示項目 In [Enum].GetValues(GetType(表示項目))
                    ' Each enum member name must match a field of 施工記録 whose value CDec can
                    ' convert. The enum value is also used as the row index, so the values must
                    ' run from 0 to 表示項目_Count - 1.
                    Dim value = GetType(YFIND_Model.Pile.施工記録).GetField(item.ToString()).GetValue(records(k))
                    datas(item, j) = CDec(value).ToString(CultureInfo.InvariantCulture)
                Next
            Next
            m_PileDatas(i) = datas
            ' The pile length is the longer of the planned length (空堀長 + 改良長) and the deepest
            ' record.
            lengths.Add(Math.Max(pile.空堀長 + pile.改良長, m_MaxDepths(i)))
        Next

        ' With no piles both values are 0, because Max and Average would throw on an empty
        ' sequence.
        m_MaxPileLength = If(lengths.Count > 0, lengths.Max(), 0)
        m_MaxAvePileLength = If(lengths.Count > 0, lengths.Average(), 0)
    End Sub

    ''' <summary>最長の杭長と杭長の平均(計画と実績の長い方)</summary>
    Private m_MaxPileLength As Double
    Private m_MaxAvePileLength As Double

#End Region

#Region "カメラ"

    ''' <summary>
    ''' 視点。注視点は描画するZ範囲の中央を m_MoveX/m_MoveY だけ画面上でずらした点、
    ''' 視点はそこから m_EyeTargetDistance 離れた方位 m_RotateX、仰角 m_RotateY(-π/2で真上から)の点。
    ''' </summary>
    Private Class Camera
        Public Eye As Vector3
        Public Target As Vector3
        Public Up As Vector3

        Public Sub Update(f As frm_main)
            ' RotateY is negated, so -π/4 gives an elevation of π/4 with the eye above the target.
            ' At azimuth 0 the eye lies toward -Y, and at -π/2 it is straight above.
            Dim elevation As Double = -f.m_RotateY
            Dim azimuth As Double = f.m_RotateX
            Dim toEye As New Vector3(CSng(Math.Sin(azimuth) * Math.Cos(elevation)), CSng(-Math.Cos(azimuth) * Math.Cos(elevation)), CSng(Math.Sin(elevation)))
            ' Up is the derivative of toEye by elevation. It stays perpendicular to the view and
            ' remains defined when looking straight down, where it becomes +Y.
            Up = New Vector3(CSng(-Math.Sin(azimuth) * Math.Sin(elevation)), CSng(Math.Cos(azimuth) * Math.Sin(elevation)), CSng(Math.Cos(elevation)))
            ' For example, m_Min_Z 0 and m_Max_Z 10 put the target at z = -5.
            Target = New Vector3(0, 0, CSng((f.m_Min_Z - f.m_Max_Z) / 2))
            Eye = Target + toEye * CSng(f.m_EyeTargetDistance)
            ' The camera is rebuilt from scratch before the pan is applied. The pan is therefore
            ' absolute and does not accumulate across calls to Update.
            Move(f.m_MoveX, f.m_MoveY)
        End Sub

        ''' <summary>画面上で右へdx、下へdyだけ景色を動かす(視点と注視点を逆へ動かす)</summary>
        Public Sub Move(dx As Double, dy As Double)
            ' Up × (Eye − Target) equals forward × Up, which is the screen-right direction. Eye
            ' and Target get the same shift, so the view direction and distance are unchanged.
            Dim right As Vector3 = Vector3.Cross(Up, Eye - Target).Normalized()
            Dim shift As Vector3 = right * CSng(-dx) + Up.Normalized() * CSng(dy)
            Eye += shift
            Target += shift
        End Sub
    End Class

    ''' <summary>南から斜めに見下ろす初期の視点</summary>
    Private Sub Camera_Initialize()
        nud_倍率.Value = 1
        m_MoveX = 0
        m_MoveY = 0
        m_RotateX = 0
        m_RotateY = -Math.PI / 4
        ' The Camera reads the angles only inside Update, so Update must run after they are set.
        m_Cmr.Update(Me)
        glc_3D.Invalidate()
    End Sub

    ''' <summary>水平方向から見る</summary>
    Private Sub Camera_Horizontal()
        ' Only the elevation is reset. The azimuth and pan are kept.
        m_RotateY = 0
        m_Cmr.Update(Me)
        glc_3D.Invalidate()
    End Sub

    ''' <summary>視点操作のトグルボタンのうち指定のものだけを押した状態にする</summary>
    Private Sub ButtonPress(button As RibbonToggleButton)
        For Each btn In {RibbonToggleButtonフリー回転, RibbonToggleButton横方向に回転, RibbonToggleButton縦方向に回転, RibbonToggleButton上下左右に移動}
            ' The match is by reference, so exactly one button ends up pressed. Passing Nothing
            ' releases all four.
            btn.Pressed = btn Is button
        Next
    End Sub

#End Region

#Region "項目"

    ''' <summary>色の項目の閾値を sht_項目1 に表示</summary>
    Private Sub Set_項目1()
        Dim ds = m_YF_Model.設定.DataJaggedArray(m_YF_Model.設定.表示項目切替_色)
        ' Redraw stays off during the loop so the sheet repaints only once.
        sht_項目1.Redraw = False
        sht_項目1.MaxRows = ds.Count
        ' This must come after MaxRows is set, because the labels depend on the row count.
        Set_項目名()
        For i As Integer = 0 To ds.Count - 1
            sht_項目1(sht_項目1_Col.色, i).BackColor = Color.FromArgb(ds(i).PileColor)
            sht_項目1(sht_項目1_Col.値, i).Value = ds(i).ItemValue
        Next
        sht_項目1.Redraw = True
    End Sub

    ''' <summary>下限値、中間値(下から数える)、上限値</summary>
    Private Sub Set_項目名()
        For i As Integer = 0 To sht_項目1.MaxRows - 1
            ' With 7 rows this gives 下限値, then 中間値5 down to 中間値1, then 上限値, matching the default
            ' colour order from the minimum colour to the maximum colour.
            sht_項目1(sht_項目1_Col.項目, i).Text = If(i = 0, "下限値", If(i = sht_項目1.MaxRows - 1, "上限値", $"中間値{sht_項目1.MaxRows - 1 - i}"))
        Next
    End Sub

    ''' <summary>縞の項目の最小値・最大値を表示。縞非表示なら縞の欄を隠す</summary>
    Private Sub Set_項目2()
        With m_YF_Model.設定
            Dim ds = .DataJaggedArray(.表示項目切替_縞)
            txt_最小値2.Text = ds.First().ItemValue
            txt_最大値2.Text = ds.Last().ItemValue
            pnl_項目_sub.Visible = Not .chk_縞非表示
        End With
    End Sub

    ''' <summary>中間値を下限値と上限値の間に等間隔に設定</summary>
    Private Sub Set_中間値()
        Dim MinValue As Decimal = sht_項目1(sht_項目1_Col.値, 0).Value
        Dim MaxValue As Decimal = sht_項目1(sht_項目1_Col.値, sht_項目1.MaxRows - 1).Value
        For iRow As Integer = 1 To sht_項目1.MaxRows - 2
            ' For example, a range of 0 to 100 over 7 rows gives 17, 33, 50, 67 and 83 for the
            ' middle rows. With two rows or fewer, the loop does nothing.
            sht_項目1(sht_項目1_Col.値, iRow).Value = CInt(MinValue + (MaxValue - MinValue) * iRow / (sht_項目1.MaxRows - 1))
        Next
    End Sub

    ''' <summary>凡例の色を現在の設定で塗る</summary>
    Private Sub DrawGradation()
        pic_一般管理.BackColor = Color.FromArgb(m_YF_Model.設定.GeneAdminColor)
        pic_不合格.BackColor = Color.FromArgb(m_YF_Model.設定.FailColor)
        pic_空掘.BackColor = Color.FromArgb(m_YF_Model.設定.EmpColor)
        pic_計画杭.BackColor = Color.FromArgb(m_YF_Model.設定.PlanColor)
    End Sub

#End Region

#Region "画像"

    ''' <summary>表示中の3Dビューの画像(最後に描いた後バッファをGL.ReadPixelsで読み、上下を戻す。Mesaでは前バッファは空で読める)</summary>
    Private Function MakeBitmap_glc_3D() As Bitmap
        glc_3D.MakeCurrent()
        Dim img As New Bitmap(glc_3D.Width, glc_3D.Height, Imaging.PixelFormat.Format32bppArgb)
        Dim data = img.LockBits(New Rectangle(0, 0, img.Width, img.Height), Imaging.ImageLockMode.WriteOnly, Imaging.PixelFormat.Format32bppArgb)
        GL.ReadBuffer(ReadBufferMode.Back)
        ' Bgra with UnsignedByte matches Format32bppArgb's byte order in memory, so the pixels
        ' copy straight into the locked bits.
        GL.ReadPixels(0, 0, img.Width, img.Height, OpenTK.Graphics.OpenGL.PixelFormat.Bgra, PixelType.UnsignedByte, data.Scan0)
        img.UnlockBits(data)
        ' GL returns rows starting from the bottom, while Bitmap rows start at the top.
        img.RotateFlip(RotateFlipType.RotateNoneFlipY)
        Return img
    End Function

    ''' <summary>印刷・画像出力する画像</summary>
    Private Function CaptureControl() As Image
        ' Printing and image export both use this single capture of the 3D view.
        Return MakeBitmap_glc_3D()
    End Function

#End Region

End Class
