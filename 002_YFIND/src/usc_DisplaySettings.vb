' A user control that fills a tab page with a sheet of threshold rows, each holding a color and a
' value that the ±10 buttons keep within 0 to 9999. It works with the owning settings form to
' choose which row's color is being edited. The selected row is marked by turning the leading ○ of
' its item name into ●, m_SelectRow mirrors that mark, and its setter enables the form's RGB
' group. Row names are rewritten whenever rows are inserted or removed, which resets every mark,
' so callers rescan the marks afterwards with Update_SelectRow. In YLINK mode, editing a value
' shows the main form's on-screen keyboard beside the cell.
Imports YFIND_Model

Public Class usc_DisplaySettings
    Public m_Item As String = Nothing        '項目区分
    Dim f_main As frm_main = Nothing    'frm_main
    Public f_DisplaySettings As frm_DisplaySettings = Nothing '前の画面
    ''' <summary>
    ''' -1 means no row is selected.
    ''' </summary>
    Private _m_SelectRow As Integer = -1
    Public Property m_SelectRow As Integer '選択行
        Get
            Return Me._m_SelectRow
        End Get
        Set(value As Integer)
            ' The RGB group stays usable while a row is selected or while any of the four color
            ' radio buttons is checked; f_DisplaySettings must be set before this setter runs.
            Me._m_SelectRow = value
            With Me.f_DisplaySettings
                .grp_RGB.Enabled = (Me._m_SelectRow <> -1 OrElse .rdo_EmpColor.Checked OrElse .rdo_FailColor.Checked OrElse .rdo_GeneAdminColor.Checked OrElse _
                                    .rdo_PlanColor.Checked)

            End With
        End Set
    End Property

    Public Sub New(ByVal tpg As TabPage, ByVal Item As String, ByVal f_main As frm_main, ByVal f_DisplaySettings As frm_DisplaySettings, _
                   ByVal ds() As YFINDSettings.Data)

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        ' The control is attached and f_DisplaySettings stored before Initialize, because
        ' Initialize reaches the form through Select_項目.
        Me.Parent = tpg
        Me.Dock = DockStyle.Fill
        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.m_Item = Item
        Me.f_main = f_main
        Me.f_DisplaySettings = f_DisplaySettings
        'シートの初期化
        Me.Initialize(ds)

    End Sub
    ''' <summary>
    ''' 初期化
    ''' </summary>
    ''' <CreateDate>2018/04/04</CreateDate>
    Public Sub Initialize(ByVal ds() As YFINDSettings.Data)
        '全クリア
        If Me.sht_設定.MaxRows > 0 Then
            Me.sht_設定.RemoveRow(0, Me.sht_設定.MaxRows, False)
        End If
        '１行目
        If ds.Count > 0 Then
            ' One row per Data entry, in array order; PileColor is read as an ARGB integer.
            Me.sht_設定.InsertRow(0, ds.Count, False)
        End If
        For cnt = 0 To ds.Count - 1
            Me.sht_設定(sht_設定_Col.色, cnt).BackColor = Color.FromArgb(ds(cnt).PileColor)
            Me.sht_設定(sht_設定_Col.値, cnt).Value = ds(cnt).ItemValue
        Next

        '初期選択
        Select_項目(0)

    End Sub
    ''' <summary>
    ''' 項目名をセット
    ''' </summary>
    Private Sub Set_項目名()
        '編集不可
        Dim ne As New GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor()
        ' Row 0 is named lower limit and the last row upper limit, while inner rows are numbered
        ' upward from the bottom: with 4 rows, row 1 is 中間値2 and row 2 is 中間値1. Every name starts
        ' with ○, so any ● mark is lost. One LabelEditor instance is shared by the locked cells:
        ' the first row loses its delete and insert buttons, the last row its delete button.
        For i As Integer = 0 To Me.sht_設定.MaxRows - 1
            If i = 0 Then
                Me.sht_設定(sht_設定_Col.項目, i).Text = "○下限値"
                Me.sht_設定(sht_設定_Col.削除, i).Editor = ne '削除不可
                Me.sht_設定(sht_設定_Col.挿入, i).Editor = ne '追加不可
            ElseIf i = Me.sht_設定.MaxRows - 1 Then
                Me.sht_設定(sht_設定_Col.項目, i).Text = "○上限値"
                Me.sht_設定(sht_設定_Col.削除, i).Editor = ne '削除不可
            Else
                Me.sht_設定(sht_設定_Col.項目, i).Text = String.Format("○中間値{0}", Me.sht_設定.MaxRows - 1 - i)
            End If
        Next
    End Sub
    ''' <summary>
    ''' 項目選択
    ''' </summary>
    ''' <param name="SelectRow"></param>
    Public Sub Select_項目(ByVal SelectRow As Integer)


        For cnt As Integer = 0 To Me.sht_設定.MaxRows - 1
            ' Swaps marks: the chosen row's ○ becomes ●, and every other ● becomes ○. A SelectRow
            ' outside the rows clears all marks but still becomes m_SelectRow.
            Dim FromText As String = If(cnt = SelectRow, "○", "●")
            Dim ToText As String = If(cnt = SelectRow, "●", "○")

            Me.sht_設定(sht_設定_Col.項目, cnt).Text = Me.sht_設定(sht_設定_Col.項目, cnt).Text.Replace(FromText, ToText)
        Next
        ' m_SelectRow is set first and the four radio buttons are cleared after it, so choosing a
        ' row drops any named color choice.
        Me.Update_SelectRow(SelectRow)

        With f_DisplaySettings
            .rdo_EmpColor.Checked = False
            .rdo_FailColor.Checked = False
            .rdo_GeneAdminColor.Checked = False
            .rdo_PlanColor.Checked = False
            .Set_TrackBar_PileColor()
        End With
    End Sub
    Private Sub Update_SelectRow(Optional ByVal SelectRow As Integer? = Nothing)
        ' Nothing means rescan: m_SelectRow becomes the first row whose name contains ●, or -1 if
        ' none does.
        If SelectRow Is Nothing = False Then
            Me.m_SelectRow = SelectRow
        Else
            For cnt As Integer = 0 To Me.sht_設定.MaxRows - 1
                If Me.sht_設定(sht_設定_Col.項目, cnt).Text.Contains("●") Then
                    Me.m_SelectRow = cnt
                    Exit Sub
                End If
            Next
            Me.m_SelectRow = -1
        End If

    End Sub
    Public Sub Reset_項目()

        For cnt As Integer = 0 To Me.sht_設定.MaxRows - 1
            ' Clears all marks; the rescan then sets m_SelectRow to -1, which leaves the RGB group
            ' enabled only if a color radio button is checked.
            Me.sht_設定(sht_設定_Col.項目, cnt).Text = Me.sht_設定(sht_設定_Col.項目, cnt).Text.Replace("●", "○")
        Next
        Me.Update_SelectRow()
    End Sub
    ''' <summary>
    ''' シート_行追加
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_RowInserted(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.RowInsertedEventArgs) Handles sht_設定.RowInserted
        '項目名をセット
        Set_項目名()
    End Sub
    ''' <summary>
    ''' シート_行削除
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_RowRemoved(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.RowRemovedEventArgs) Handles sht_設定.RowRemoved
        '項目名をセット
        Set_項目名()
    End Sub
    ''' <summary>
    ''' シート_通知
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_CellNotify(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.CellNotifyEventArgs) Handles sht_設定.CellNotify
        Dim crd As GrapeCity.Win.ElTabelleSheet.Position = e.Position
        '編集変更時
        If e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.ClickForButton Then
            Select Case crd.Column
                Case sht_設定_Col.減少
                    ' The ±10 buttons clamp the value: 5 minus 10 gives 0, and 9995 plus 10 gives
                    ' 9999.
                    Me.sht_設定(sht_設定_Col.値, crd.Row).Value = Math.Max(Me.sht_設定(sht_設定_Col.値, crd.Row).Value - 10, 0)
                Case sht_設定_Col.増加
                    Me.sht_設定(sht_設定_Col.値, crd.Row).Value = Math.Min(Me.sht_設定(sht_設定_Col.値, crd.Row).Value + 10, 9999)
                Case sht_設定_Col.挿入
                    ' Inserting at the clicked row renames every row, and the rescan that follows
                    ' sets m_SelectRow from whatever marks remain.
                    sht_設定.InsertRow(crd.Row, False)
                    Me.Update_SelectRow()
                Case sht_設定_Col.削除
                    sht_設定.RemoveRow(crd.Row, False)
                    ' If the removed row was selected, the row that moved up into its index is
                    ' selected instead; the last row cannot be removed, so that index still
                    ' exists.
                    If Me.m_SelectRow = crd.Row Then Me.Select_項目(crd.Row)
                    Me.Update_SelectRow()
            End Select
        Else
            ' Only for the lower-limit and upper-limit rows, leaving the value cell copies the
            ' active cell's value into it.
            If e.Name = GrapeCity.Win.ElTabelleSheet.CellNotifyEvents.LeaveCell AndAlso crd.Column = sht_設定_Col.値 AndAlso New Integer() {0, Me.sht_設定.MaxRows - 1}.Contains(crd.Row) Then
                Me.sht_設定(crd.Column, crd.Row).Value = Me.sht_設定.ActiveCell.Value
            End If
        End If
    End Sub
    ''' <summary>
    ''' シート_セルクリック
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_CellClick(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.ClickEventArgs) Handles sht_設定.CellClick
        Select Case e.Column
            Case sht_設定_Col.色, sht_設定_Col.項目
                Select_項目(e.Row)
        End Select
        ' Every click puts the sheet into edit mode.
        sht_設定.EditState = True
    End Sub
    ''' <summary>
    ''' シート_編集開始前
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_EnterEdit(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.EnterEditEventArgs) Handles sht_設定.EnterEdit
        If f_main.m_e_ylink IsNot Nothing Then '環境テスト用
            If f_main.m_e_ylink.YLINKMode = True Then
                Dim crd As GrapeCity.Win.ElTabelleSheet.Position = Me.sht_設定.ActivePosition
                If crd.Column = sht_設定_Col.値 Then
                    Dim L As Integer = 0
                    Dim T As Integer = 0
                    ' L sums the widths of columns 0 through the value column, which puts the
                    ' keyboard's left edge at the value cell's right edge. T sums the heights of
                    ' the rows above, which puts its top at the row's top; both are measured from
                    ' the sheet's screen origin. Example: widths 40, 100 and 60 with the value in
                    ' column 2 give L = 200.
                    For c As Integer = 0 To crd.Column
                        L += Me.sht_設定.Columns(c).Width
                    Next
                    T = 0
                    For r As Integer = 0 To crd.Row - 1
                        T += Me.sht_設定.Rows(r).Height
                    Next
                    Dim pt As Point = sht_設定.PointToScreen(New Point(0, 0))
                    f_main.f_KeyBoard.Left = pt.X + L
                    f_main.f_KeyBoard.Top = pt.Y + T
                    f_main.f_KeyBoard.Show()
                    ' Focus returns to the sheet so input still goes into the cell after the
                    ' keyboard form is shown.
                    sht_設定.Focus()
                    sht_設定.EditState = True
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' シート_編集完了
    ''' </summary>
    ''' <param name="sender"></param>
    ''' <param name="e"></param>
    ''' <remarks></remarks>
    Private Sub sht_設定_LeaveEdit(ByVal sender As Object, ByVal e As GrapeCity.Win.ElTabelleSheet.LeaveEditEventArgs) Handles sht_設定.LeaveEdit
        ' The keyboard is hidden at the end of every edit, whatever the mode.
        f_main.f_KeyBoard.Hide()
    End Sub

End Class
