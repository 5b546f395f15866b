''' <summary>
''' 施工期間絞込: shows measured data only for the constructed piles whose construction date lies in
''' the chosen range.
''' </summary>
Public Class frm_Filter
    Private f_main As frm_main = Nothing

    Public Sub New(ByVal f_main As frm_main)

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.f_main = f_main

    End Sub

    Private Sub frm_Filter_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Each opening starts from the model's first and last construction dates.
        Dim 施工日時 As List(Of Date) = f_main.m_YF_Model.杭.
            Where(Function(pile) f_main.Get施工済み(pile)).
            SelectMany(Function(pile) pile.施工データ.Select(Function(result) result.日時)).
            Where(Function(s) IsDate(s)).Select(Function(s) CDate(s)).ToList()
        If 施工日時.Count > 0 Then
            dtp_開始日.Value = 施工日時.Min.Date
            dtp_終了日.Value = 施工日時.Max.Date
        End If
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Dim sheet = f_main.sht_杭一覧
        sheet.Redraw = False
        For row As Integer = 0 To sheet.MaxRows - 1
            ' Only constructed piles have a check box in column 1. Column 4 shows the date as
            ' yyyy/MM/dd(ddd), so the part before "(" is the date.
            If TypeOf sheet(sht_杭一覧_Col.実績データ表示, row).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor Then
                Dim text As String = sheet(sht_杭一覧_Col.日付, row).Text.Split("("c)(0)
                Dim inRange As Boolean = IsDate(text) AndAlso CDate(text).Date >= dtp_開始日.Value.Date AndAlso CDate(text).Date <= dtp_終了日.Value.Date
                sheet(sht_杭一覧_Col.実績データ表示, row).Value = If(inRange, 1, 0)
            End If
        Next
        sheet.Redraw = True

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
