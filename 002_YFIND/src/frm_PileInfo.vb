' Shows a per-pile inspection window that reads the main form's model, settings and per-pile
' sample arrays. When shown or refreshed, Initialize fills the three colour legend sheets and the
' pile list. Leaving a cell in the confirm column loads that pile's depth-by-depth detail,
' colouring each value against thresholds read back from the legend sheets. The last confirmed row
' is remembered so a refresh can show it again. GetObject keeps at most one live window by
' disposing the earlier one.
Imports GrapeCity.Win.ElTabelleSheet
Imports YFIND_Model


Public Class frm_PileInfo

    ''' <summary>
    ''' Source of the model, settings, per-pile sample arrays, maximum depths and the colour/rate
    ''' helpers.
    ''' </summary>
    Private f_main As frm_main = Nothing
    ''' <summary>
    ''' Last pile row whose detail was shown; -1 means none yet.
    ''' </summary>
    Private LatestRow As Integer = -1
    Private Shared m_instance As frm_PileInfo = Nothing '自身のインスタンスを保持

    ''' <summary>
    ''' Disposes any earlier window before creating the new one, so callers always get a fresh form
    ''' bound to the given main form.
    ''' </summary>
    Public Shared Function GetObject(ByVal f_main As frm_main) As frm_PileInfo
        If m_instance IsNot Nothing Then Call m_instance.Dispose() '生成済みのインスタンスが存在する場合は破棄する
        m_instance = New frm_PileInfo(f_main)
        Return m_instance
    End Function

    Public Sub New(ByVal f_main As frm_main)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.f_main = f_main

    End Sub


    Private Sub Initialize()

        ' Pairs each legend sheet with the display item whose thresholds it shows.
        Dim shts = {New With {.sht = sht_流量, .項目 = 表示項目.流量},
                    New With {.sht = sht_羽根切回数, .項目 = 表示項目.羽根切回数},
                    New With {.sht = sht_回転トルク, .項目 = 表示項目.回転トルク}}.ToList

        For Each sht In shts
            sht.sht.MaxRows = 0
            Dim datas = f_main.m_YF_Model.設定.DataJaggedArray(sht.項目)

            ' The first and last setting entries set the bounds; every row's threshold is spaced
            ' evenly between them.
            Dim Min = CInt(datas.First.ItemValue)
            Dim Max = CInt(datas.Last.ItemValue)
            For i As Integer = 0 To datas.Count - 1
                sht.sht.MaxRows += 1
                Dim row = sht.sht.MaxRows - 1
                sht.sht(0, row).BackColor = Color.FromArgb(CInt(datas(i).ItemValue))
                ' Middle labels count down, so with 5 entries rows 1–3 read 中間値3, 中間値2, 中間値1.
                sht.sht(1, row).Text = If(i = 0, "下限値", If(i = datas.Count - 1, "上限値", $"中間値{datas.Count - 1 - i}"))
                sht.sht(0, row).BackColor = Color.FromArgb(datas(i).PileColor)
                ' Linear interpolation: with 5 entries, Min 0 and Max 100, rows get 0, 25, 50, 75,
                ' 100.
                sht.sht(2, row).Value = Math.Round(Min + ((Max - Min) * row) / (datas.Count - 1))
            Next
        Next

        sht_Pile.Redraw = False
        sht_Pile.MaxRows = 0
        sht_Pile.MaxRows = f_main.m_YF_Model.杭.Count
        ' Pairs each pile with its index so the row matches the index into m_PileDatas.
        For Each data As Object In f_main.m_YF_Model.杭.Select(Function(pile, Row) New With {pile, Row})
            With sht_Pile
                .Item(sht_Pile_Col.号棟, data.Row).Text = frm_main.Get号棟(data.pile)
                .Item(sht_Pile_Col.杭番, data.Row).Text = frm_main.Get杭番(data.pile)
                .Item(sht_Pile_Col.実績改良長, data.Row).Text = frm_main.Get実績_改良長(data.pile)
                Dim pileData(,) = f_main.m_PileDatas(data.Row)
                ' Takes the last 50 columns of the 回転トルク row, dropping negative indices when there are
                ' fewer than 50 columns.
                Dim qry = (From idx In Enumerable.Range(pileData.GetLength(1) - 50, 50) Where idx >= 0 Select CType(Val(pileData(表示項目.回転トルク, idx)), Decimal?))
                ' A stored bottom torque wins; otherwise the highest of the last torque samples is
                ' used, or blank when there are none.
                .Item(sht_Pile_Col.着底トルク, data.Row).Value = If(data.pile.着底トルク, If(qry.Count <= 0, CType(Nothing, Decimal?), qry.Max))
            End With
        Next
        sht_Pile.Redraw = True

        ' Clears the pile label and detail grid so no earlier pile's detail remains beside the
        ' rebuilt list.
        lbl_号棟杭番.Text = ""
        sht_Info.MaxRows = 0
    End Sub
    Private Sub DataConfirm(Row As Integer)
        ' The pile list is disabled while the detail grid is rebuilt and re-enabled afterwards.
        sht_Pile.Enabled = False
        Dim 号棟 As String = sht_Pile(sht_Pile_Col.号棟, Row).Text.Trim
        Dim 杭番 As String = sht_Pile(sht_Pile_Col.杭番, Row).Text.Trim
        lbl_号棟杭番.Text = $"号棟：{号棟}　杭番：{杭番}"
        DataConfirm_PileInfo(Row)
        Me.LatestRow = Row
        sht_Pile.Enabled = True
    End Sub

    Private Sub DataConfirm_PileInfo(Row As Integer)
        sht_Info.Redraw = False
        sht_Info.MaxRows = 0
        Dim MaxDepth As Double = f_main.m_MaxDepths(Row)
        Dim Empty As Double = frm_main.Get実績_空堀長(f_main.m_YF_Model.杭(Row))
        Dim keys = {New With {.Item = 表示項目.流量, .sht = sht_流量, .ColPlus = 0},
                    New With {.Item = 表示項目.羽根切回数, .sht = sht_羽根切回数, .ColPlus = 4},
                    New With {.Item = 表示項目.回転トルク, .sht = sht_回転トルク, .ColPlus = 8}}

        Dim i As Integer
        ' A positive empty-dig length gets one merged row from depth 0 to that length, filled with
        ' the empty-dig colour in all three item groups.
        If Empty > 0 Then '空掘区間
            sht_Info.MaxRows += 1
            i = sht_Info.MaxRows - 1
            sht_Info(sht_Info_Col.開始深度, i).Text = 0
            sht_Info(sht_Info_Col.終了深度, i).Text = Empty
            Dim empColor = Color.FromArgb(f_main.m_YF_Model.設定.EmpColor)

            For Each keyItem In keys
                ' Each item group spans four columns, which is why the offsets step by 4.
                sht_Info.Merge(New Range(sht_Info_Col.項目_値 + keyItem.ColPlus, i, sht_Info_Col.項目_RGB + keyItem.ColPlus, i))
                sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).Text = "空掘"
                With sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).Font
                    sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).Font = New Font(.Name, .Size - 1)
                End With
                sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).AlignHorizontal = AlignHorizontal.Center
                sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).AlignVertical = AlignVertical.Center
                sht_Info(sht_Info_Col.項目_RGB + keyItem.ColPlus, i).Text = $"{empColor.R}, {empColor.G}, {empColor.B}"
                sht_Info(sht_Info_Col.項目_色 + keyItem.ColPlus, i).BackColor = empColor
            Next
        End If

        ' Each sample column j covers depth j/10 to (j+1)/10, clipped below by the empty-dig
        ' length and above by the pile's maximum depth. With an empty-dig length of 0.25, j=1
        ' gives 0.25–0.2 and is skipped; j=2 gives 0.25–0.3.
        For j As Integer = 0 To f_main.m_PileDatas(Row).GetLength(1) - 1 '改良区間
            Dim HMin As Double = Math.Max(j / 10, Empty)
            Dim HMax As Double = (j + 1) / 10
            If HMax > MaxDepth Then HMax = MaxDepth
            If Empty >= HMax OrElse HMin >= HMax Then Continue For
            sht_Info.MaxRows += 1
            i = sht_Info.MaxRows - 1
            sht_Info(sht_Info_Col.開始深度, i).Text = HMin
            sht_Info(sht_Info_Col.終了深度, i).Text = HMax
            For Each keyItem In keys
                Dim DataVal As Decimal = CDec(Val(f_main.m_PileDatas(Row)(keyItem.Item, j)))
                ' Thresholds come from the legend sheet as currently displayed, not directly from
                ' the settings.
                Dim datas = Set_Datas(keyItem.sht)
                Dim reached = f_main.ReachedRate(DataVal, datas)
                Dim cellColor = f_main.PaintColor(DataVal, datas)

                ' Value shown to two decimals; the rate is scaled to a percentage with two
                ' decimals, e.g. 0.83456 becomes 83.46.
                sht_Info(sht_Info_Col.項目_値 + keyItem.ColPlus, i).Text = Decimal.Divide(Math.Round(DataVal * 100), 100)
                sht_Info(sht_Info_Col.項目_達成率 + keyItem.ColPlus, i).Text = Decimal.Divide(Math.Round(reached * 10000), 100)
                sht_Info(sht_Info_Col.項目_RGB + keyItem.ColPlus, i).Text = $"{cellColor.R}, {cellColor.G}, {cellColor.B}"
                sht_Info(sht_Info_Col.項目_色 + keyItem.ColPlus, i).BackColor = cellColor
            Next
        Next
        SetWidth(sht_Info)
        sht_Info.Redraw = True
    End Sub

    ''' <summary>
    ''' Builds one threshold per legend row from its value column and the back colour of column 0.
    ''' </summary>
    Private Function Set_Datas(sht As Sheet) As YFINDSettings.Data()
        Dim datas = New YFINDSettings.Data(sht.MaxRows - 1) {}
        For i As Integer = 0 To sht.MaxRows - 1
            datas(i) = New YFINDSettings.Data(CDec(sht(2, i).Value), sht(0, i).BackColor.ToArgb)
        Next
        Return datas
    End Function
    ''' <summary>
    ''' Sizes each column to its widest content plus 4.
    ''' </summary>
    Private Sub SetWidth(sht As Sheet)
        For c As Integer = 0 To sht.MaxColumns - 1
            sht.Columns(c).Width = 1000
            sht.Columns(c).Width = sht.Columns(c).MaxContentWidth + 4
        Next
    End Sub

    ''' <summary>
    ''' Loading waits for Shown, after the constructor has stored the main form.
    ''' </summary>
    Private Sub frm_PileInfo_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        Call Me.Initialize()
    End Sub

    ''' <summary>
    ''' Leaving a cell in the confirm column is what triggers the detail load for that row.
    ''' </summary>
    Private Sub sht_Pile_CellNotify(sender As Object, e As CellNotifyEventArgs) Handles sht_Pile.CellNotify
        If e.Name = CellNotifyEvents.LeaveCell Then
            Select Case e.Position.Column
                Case sht_Pile_Col.確認
                    Me.DataConfirm(e.Position.Row)
            End Select
        End If
    End Sub


    Private Sub btn_更新_Click(sender As Object, e As EventArgs) Handles btn_更新.Click
        Me.Initialize()
        ' Shows the remembered pile again only if its row still exists after the reload.
        If Me.LatestRow >= 0 Then
            If Me.sht_Pile.MaxRows > Me.LatestRow Then
                Me.DataConfirm(Me.LatestRow)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Keeps the buttons just right of the label as its text, and so its width, changes.
    ''' </summary>
    Private Sub lbl_号棟杭番_SizeChanged(sender As Object, e As EventArgs) Handles lbl_号棟杭番.SizeChanged
        Me.btn_更新.Left = Me.lbl_号棟杭番.Right + 10
        Me.btn_閉じる.Left = Me.btn_更新.Right + 10
    End Sub

    Private Sub btn_閉じる_Click(sender As Object, e As EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub
End Class
