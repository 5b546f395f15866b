''' <summary>
''' A dialog for choosing which columns of the parent form's sht_杭一覧 sheet are visible. Each
''' checkbox is paired with a sheet column; on Shown the boxes copy the columns' Hidden flags, and
''' OK writes them back. When the sheet sits on a form other than the parent, OK also resizes that
''' form's width. Both buttons close the dialog through DialogResult.
''' </summary>
Public Class frm_Item
    ''' <summary>
    ''' Pairs a checkbox with the sheet column it controls; the three loops work only through these
    ''' pairs.
    ''' </summary>
    Private Class Item
        ''' <summary>チェックボックス</summary>
        Public chkBox As CheckBox
        ''' <summary>対象列</summary>
        Public Col As Integer

        Public Sub New(chkBox As CheckBox, Col As Integer)
            Me.chkBox = chkBox
            Me.Col = Col
        End Sub
    End Class

    ''' <summary>親フォーム</summary>
    Private m_main As frm_main = Nothing

    ''' <summary>チェックボックスと列番号</summary>
    Private m_ItemList As List(Of Item) = Nothing

    Public Sub New(f_main As frm_main)
        '' コントロールの初期化
        Me.InitializeComponent()

        '' 親フォーム
        Me.m_main = f_main

        Me.m_ItemList = New List(Of Item)

        '' 項目リスト
        Me.m_ItemList.Add(New Item(chk_日付, sht_杭一覧_Col.日付))
        Me.m_ItemList.Add(New Item(chk_設計値_Xm, sht_杭一覧_Col.設計値_Xm))
        Me.m_ItemList.Add(New Item(chk_設計値_Ym, sht_杭一覧_Col.設計値_Ym))
        Me.m_ItemList.Add(New Item(chk_設計値_改良体天端深度Hm, sht_杭一覧_Col.設計値_改良体天端深度Hm))
        Me.m_ItemList.Add(New Item(chk_設計値_深度m, sht_杭一覧_Col.設計値_深度m))
        Me.m_ItemList.Add(New Item(chk_施工実績_杭径mm, sht_杭一覧_Col.施工実績_杭径mm))
        Me.m_ItemList.Add(New Item(chk_施工実績_Xm, sht_杭一覧_Col.施工実績_Xm))
        Me.m_ItemList.Add(New Item(chk_施工実績_Ym, sht_杭一覧_Col.施工実績_Ym))
        Me.m_ItemList.Add(New Item(chk_施工実績_改良体天端深度Hm, sht_杭一覧_Col.施工実績_改良体天端深度Hm))
        Me.m_ItemList.Add(New Item(chk_施工実績_深度m, sht_杭一覧_Col.施工実績_深度m))
        Me.m_ItemList.Add(New Item(chk_施工実績_改良長m, sht_杭一覧_Col.施工実績_改良長m))
        Me.m_ItemList.Add(New Item(chk_規格値_ΔXm, sht_杭一覧_Col.規格値_ΔXm))
        Me.m_ItemList.Add(New Item(chk_規格値_ΔYm, sht_杭一覧_Col.規格値_ΔYm))
        Me.m_ItemList.Add(New Item(chk_基準高_ΔHcm, sht_杭一覧_Col.基準高_ΔHcm))
        Me.m_ItemList.Add(New Item(chk_設計深度_ΔLcm, sht_杭一覧_Col.設計深度_ΔLcm))
        Me.m_ItemList.Add(New Item(chk_合否判定, sht_杭一覧_Col.合否判定))
        ' A column not added here is never read or changed by this dialog.
        Me.m_ItemList.Add(New Item(chk_着底トルクkNm, sht_杭一覧_Col.着底トルクkNm))
    End Sub

    Private Sub frm_Item_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        '' チェックボックスの状態を反映
        Me.m_ItemList.ForEach(Sub(d)
                                  ' Checked is the inverse of Hidden, so a hidden column shows as
                                  ' unchecked.
                                  d.chkBox.Checked = Not Me.m_main.sht_杭一覧.Columns(d.Col).Hidden
                              End Sub)
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        '' 描画凍結
        Me.m_main.sht_杭一覧.Redraw = False

        '' チェックボックスの状態を反映
        Me.m_ItemList.ForEach(Sub(d)
                                  ' Redraw is off during this loop, so the sheet repaints once
                                  ' after all columns are set rather than once per column.
                                  Me.m_main.sht_杭一覧.Columns(d.Col).Hidden = Not d.chkBox.Checked
                              End Sub)

        '' 描画凍結解除
        Me.m_main.sht_杭一覧.Redraw = True

        '' 親フォームを取得
        Dim sheetForm As Form = Me.m_main.sht_杭一覧.FindForm

        ' The width is 50 plus the widths of all visible columns from 0 to MaxColumns-1, including
        ' any columns not in the list. For example, visible widths of 80 and 120 give 250.
        If sheetForm IsNot Me.m_main Then
            '' フォームのサイズ変更
            sheetForm.Width = 50 + Enumerable.Range(0, Me.m_main.sht_杭一覧.MaxColumns).Where(Function(Col) Not Me.m_main.sht_杭一覧.Columns(Col).Hidden).Sum(Function(Col) Me.m_main.sht_杭一覧.Columns(Col).Width)
        End If

        '' ダイアログをOK扱いで終了
        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub

    Private Sub btn_Cancel_Click(sender As Object, e As EventArgs) Handles btn_Cancel.Click
        '' ダイアログをキャンセル
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    Private Sub btn_初期値_Click(sender As Object, e As EventArgs) Handles btn_初期値.Click
        ' This only sets the checkboxes; the sheet is not changed until OK is pressed.
        Dim 初期表示 = {chk_日付, chk_施工実績_改良体天端深度Hm, chk_施工実績_改良長m, chk_合否判定}

        '' チェックボックスの状態を反映
        Me.m_ItemList.ForEach(Sub(d)
                                  d.chkBox.Checked = 初期表示.Contains(d.chkBox)
                              End Sub)
    End Sub
End Class
