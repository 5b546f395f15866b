' Handles the main form's ribbon commands and the input controls beside the 3D view. The view can
' be captured for printing, saved as an image file or copied to the clipboard, and the settings,
' colour and version dialogs can be opened. Edits to sht_項目1, the two item combos and the min/max
' text boxes only enable btn_更新. btn_更新_Click then validates and saves them, and rebuilds the 3D
' scene: it detaches glc_3D_Paint, calls MakeCylinders and MakeLists, reattaches the handler and
' invalidates. In YLINK mode, f_KeyBoard is placed beside the field being edited, is hidden before
' modal dialogs, and follows the form through Me_Location_Old.
Imports System.ComponentModel
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors
Imports GrapeCity.Win.ElTabelleSheet.Keyboard
Imports YFIND.Remote
Imports YFIND_Model

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

#Region "印刷"
    Private Sub btn_印刷_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton印刷.Click
        ' An enabled btn_更新 means settings have been edited but not yet applied to the 3D view, so
        ' the toggle is released and nothing is captured.
        If btn_更新.Enabled Then
            MessageBox.Show("「設定値を反映」ボタンを押して、一旦表示を更新してください。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RibbonToggleButton印刷.Pressed = False
            Exit Sub
        End If

        Cursor = Cursors.WaitCursor
        Try
            ' The capture is held in the form field bmp because pd_PrintPage reads it while the
            ' preview dialog renders pages, so it must stay valid until ShowDialog returns.
            bmp = CType(CaptureControl(), Bitmap)
            Dim pd As New System.Drawing.Printing.PrintDocument()
            AddHandler pd.PrintPage, AddressOf Me.pd_PrintPage

            Dim frm As New PrintPreviewForm()
            ' PrintDocument margins are in hundredths of an inch, so each side gets 0.4 inch, on a
            ' landscape page.
            frm.Dialog.PrinterSettings.DefaultPageSettings.Margins = New System.Drawing.Printing.Margins(40, 40, 40, 40)
            frm.Dialog.PrinterSettings.DefaultPageSettings.Landscape = True
            frm.Document = pd
            ' The on-screen keyboard is hidden so it does not float over the modal preview.
            f_KeyBoard.Hide()
            Cursor = Cursors.Default
            frm.ShowDialog()
            bmp.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        bmp.Dispose()
        Cursor = Cursors.Default
        RibbonToggleButton印刷.Pressed = False
    End Sub

    ''' <summary>
    ''' Fits bmp inside MarginBounds, keeping its aspect ratio. It first scales up to fill the
    ''' width, then the height, then scales down to fit the width, then the height. For an 800x400
    ''' bitmap and 1000x700 bounds: the width step gives 1000x500, the height step gives 1400x700,
    ''' the width fit gives 1000x500, and the height check leaves 1000x500.
    ''' </summary>
    Private Sub pd_PrintPage(ByVal sender As Object, ByVal e As System.Drawing.Printing.PrintPageEventArgs)
        '印刷する
        Dim w As Integer = 0
        Dim h As Integer = 0
        w = bmp.Width
        h = bmp.Height
        If w < e.MarginBounds.Width Then
            h = CInt(h * e.MarginBounds.Width / w)
            w = e.MarginBounds.Width
        End If
        If h < e.MarginBounds.Height Then
            w = CInt(w * e.MarginBounds.Height / h)
            h = e.MarginBounds.Height
        End If
        If w > e.MarginBounds.Width Then
            h = CInt(h * e.MarginBounds.Width / w)
            w = e.MarginBounds.Width
        End If
        If h > e.MarginBounds.Height Then
            w = CInt(w * e.MarginBounds.Height / h)
            h = e.MarginBounds.Height
        End If
        Dim tBmp As New Bitmap(bmp, w, h)
        e.Graphics.DrawImage(bmp, New Rectangle(e.MarginBounds.Left, e.MarginBounds.Top, w, h))
        tBmp.Dispose()
        '印刷するページがまだある場合は、e.HasMorePagesをTrueにする
        e.HasMorePages = False
    End Sub
#End Region

#Region "画像ファイル出力"
    Private Sub btn_出力_Click(sender As Object, e As EventArgs) Handles RibbonToggleButton画像ファイル出力.Click
        If btn_更新.Enabled Then
            MessageBox.Show("「設定値を反映」ボタンを押して、一旦表示を更新してください。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
            RibbonToggleButton画像ファイル出力.Pressed = False
            Exit Sub
        End If
        Cursor = Cursors.WaitCursor
        Try
            bmp = CType(CaptureControl(), Bitmap)
            Dim saveFileDialog As New SaveFileDialog
            ' The site name is appended after an underscore only when it holds no character that
            ' is invalid in a file name. Otherwise the default name is just the 14-digit
            ' timestamp.
            Dim siteName As String = If(Get現場名(m_YF_Model.現場).Trim.IndexOfAny(IO.Path.GetInvalidFileNameChars()) < 0, "_" + Get現場名(m_YF_Model.現場).Trim, "")
            saveFileDialog.AddExtension = True
            saveFileDialog.FileName = Format(Now, "yyyyMMddHHmmss") & siteName
            saveFileDialog.Filter = "24 ビット ビットマップ (*.bmp)|*.bmp|JPEG (*.jpg)|*.jpg|TIFF (*.tiff)|*.tiff|PNG (*.png)|*.png"

            Cursor = Cursors.Default
            If saveFileDialog.ShowDialog = Windows.Forms.DialogResult.OK Then
                ' The image format follows the extension of the chosen name, compared in lower
                ' case. An extension not listed keeps the Bmp default.
                Dim extension As String = IO.Path.GetExtension(saveFileDialog.FileName).ToLower
                Dim imageFormat As System.Drawing.Imaging.ImageFormat = System.Drawing.Imaging.ImageFormat.Bmp
                Select Case extension
                    Case ".jpg"
                        imageFormat = System.Drawing.Imaging.ImageFormat.Jpeg

                    Case ".png"
                        imageFormat = System.Drawing.Imaging.ImageFormat.Png

                    Case ".tiff"
                        imageFormat = System.Drawing.Imaging.ImageFormat.Tiff

                    Case ".bmp"
                        imageFormat = System.Drawing.Imaging.ImageFormat.Bmp
                End Select
                bmp.Save(saveFileDialog.FileName, imageFormat)
            End If
            saveFileDialog.Dispose()
            bmp.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        bmp.Dispose()
        Cursor = Cursors.Default
        RibbonToggleButton画像ファイル出力.Pressed = False
    End Sub
#End Region

#Region "クリップボードコピー"
    Private Sub RibbonToggleButtonクリップボードコピー_Click(sender As Object, e As EventArgs) Handles RibbonToggleButtonクリップボードコピー.Click
        Try
            ' Unlike print and file output, this takes its bitmap from MakeBitmap_glc_3D rather
            ' than CaptureControl, and it does not check for unapplied settings.
            Dim img As Bitmap = MakeBitmap_glc_3D()
            Clipboard.SetImage(img)
            ' Monoのクリップボードはこの画像そのものを持つので、ここで破棄しない
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
        RibbonToggleButtonクリップボードコピー.Pressed = False
    End Sub
#End Region

#Region "表示詳細設定"
    Private Sub btn_設定_Click(sender As Object, e As EventArgs) Handles RibbonButton杭表示詳細設定.Click
        f_KeyBoard.Hide()
        ' Set_Settings loads the current values into the dialog, and Get_Settings copies them back
        ' only when the dialog returns OK.
        f_DisplaySettings.Set_Settings()
        If f_DisplaySettings.ShowDialog() = Windows.Forms.DialogResult.OK Then
            SetEnabled_Loading(False)
            f_DisplaySettings.Get_Settings()
            ' The combos are re-selected from the indices stored in the model. This raises
            ' SelectedIndexChanged, which enables btn_更新 again, so that button is cleared at the
            ' end.
            cbo_項目1.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_色) : Set_項目1()
            cbo_項目2.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_縞) : Set_項目2()
            Enabled = False
            Cursor = Cursors.WaitCursor
            DrawGradation()
            f_Loading.ProgressUpdate(0, sht_杭一覧.MaxRows, 3, 1)
            f_Loading.ProgressUpdate(0, 1, 4, 2)
            Threading.Thread.Sleep(30)
            f_Loading.TopMost = True
            f_Loading.Show()
            ' The Paint handler is detached while the cylinders and lists are rebuilt, so that a
            ' repaint does not draw half-built data. It is reattached before Invalidate requests
            ' the new frame.
            RemoveHandler glc_3D.Paint, AddressOf glc_3D_Paint
            MakeCylinders(False)
            MakeLists()
            AddHandler glc_3D.Paint, AddressOf glc_3D_Paint
            glc_3D.Invalidate()
            f_Loading.ProgressUpdate(1, 1, 4, 2)
            Threading.Thread.Sleep(100)
            f_Loading.TopMost = False
            f_Loading.Hide()
            Cursor = Cursors.Default
            Enabled = True
            BringToFront()
            ' The rebuild above has applied every pending setting, so the apply button is turned
            ' off last. This also undoes the enabling caused by setting the combos.
            btn_更新.Enabled = False
            SetEnabled_Loading(True)
        End If
    End Sub
#End Region

#Region "色設定"
    Private Sub btn_色設定_Click(sender As Object, e As EventArgs) Handles RibbonButtonその他色設定.Click
        f_KeyBoard.Hide()
        f_Colors.Set_Settings()
        If f_Colors.ShowDialog() = Windows.Forms.DialogResult.OK Then
            f_Colors.Get_Settings()
            ' Colour changes only need the texture atlases rebuilt, not the cylinders or lists,
            ' before repainting.
            SetTextureAtlas_Number()
            SetTextureAtlas_Depth()
            glc_3D.Invalidate()
        End If
    End Sub
#End Region

#Region "バージョン情報"
    Private Sub btn_バージョン情報_Click(sender As Object, e As EventArgs) Handles RibbonButtonバージョン情報.Click
        f_Version.lbl_ProductName.Text = "製品名：" & My.Application.Info.ProductName
        f_Version.lbl_Version.Text = "アプリケーションバージョン：" & My.Application.Info.Version.ToString
        f_Version.lbl_Copyright.Text = "著作権：" & My.Application.Info.Copyright
        f_Version.lbl_CompanyName.Text = "会社名：" & My.Application.Info.CompanyName
        f_Version.lbl_Description.Text = "説明" & My.Application.Info.Description
        f_KeyBoard.Hide()
        f_Version.ShowDialog()
    End Sub
#End Region

#Region "ファイルバージョン情報"
    Private Sub btn_ファイル情報_Click(sender As Object, e As EventArgs) Handles RibbonButtonファイル情報.Click
        f_FileVersion.lbl_ApplicationName.Text = "アプリケーション名："
        f_FileVersion.lbl_ApplicationVersion.Text = "アプリケーションバージョン："
        f_FileVersion.lbl_FormatVersion.Text = "フォーマットバージョン："
        f_FileVersion.lbl_OutputDatetime.Text = "ファイル生成日時："
        If m_YF_Model.メタデータ IsNot Nothing Then
            ' Application codes stored in the metadata are replaced by display names before being
            ' shown.
            f_FileVersion.lbl_ApplicationName.Text += m_YF_Model.メタデータ.アプリケーション名.Replace("EM20", "施工管理システム20").Replace("MGDATA", "MGデータ作成").Replace("Y-LINK", "GI施工管理装置")
            f_FileVersion.lbl_ApplicationVersion.Text += m_YF_Model.メタデータ.アプリケーションバージョン
            f_FileVersion.lbl_FormatVersion.Text += m_YF_Model.メタデータ.フォーマットバージョン
            f_FileVersion.lbl_OutputDatetime.Text += m_YF_Model.メタデータ.出力日時
        End If
        ' The width is reset to 0 and then grown to the right edge of the widest label plus 25
        ' pixels, so the dialog fits whatever text was appended.
        f_FileVersion.Width = 0
        For Each lbl In {
            f_FileVersion.lbl_ApplicationName,
            f_FileVersion.lbl_ApplicationVersion,
            f_FileVersion.lbl_FormatVersion,
            f_FileVersion.lbl_OutputDatetime}
            f_FileVersion.Width = Math.Max(f_FileVersion.Width, lbl.Right + 25)
        Next
        f_KeyBoard.Hide()
        f_FileVersion.ShowDialog()
    End Sub
#End Region

#Region "杭一覧"
    Private Sub sht_杭一覧_HeaderClick(sender As Object, e As ClickEventArgs)
        ' The clicked header's column is passed to Set杭一覧_表示, the same routine btn_選択_Click uses
        ' for the 表示 column.
        Set杭一覧_表示(e.Column)
    End Sub

    Private Sub sht_杭一覧_EnteredCell(sender As Object, e As EventArgs) Handles sht_杭一覧.EnteredCell
        ' While m_NowLoading is set, cell moves made during loading do not trigger repaints.
        If Not m_NowLoading Then
            glc_3D.Invalidate()
        End If
    End Sub

    Private Sub sht_杭一覧_ValueChanged(sender As Object, e As ValueChangedEventArgs) Handles sht_杭一覧.ValueChanged
        Dim pos As Position = e.Position

        If pos.Column = sht_杭一覧_Col.表示 Then
            ' Toggling 表示 greys the row's cells from 実績データ表示 through 着底トルクkNm: a value of 1 gives
            ' white, anything else gives dark gray. CellRange selects the cells that CellBackColor
            ' then colours.
            sht_杭一覧.CellRange = New Range(sht_杭一覧_Col.実績データ表示, pos.Row, sht_杭一覧_Col.着底トルクkNm, pos.Row)
            sht_杭一覧.CellBackColor = If(sht_杭一覧(pos.Column, pos.Row).Value = 1, Color.White, Color.DarkGray)
        End If
    End Sub

    Private Sub sht_杭一覧_CellNotify(sender As Object, e As CellNotifyEventArgs) Handles sht_杭一覧.CellNotify

        Dim pos As Position = e.Position

        If e.Name = CellNotifyEvents.ClickForCheckBox Then
            If {sht_杭一覧_Col.表示, sht_杭一覧_Col.実績データ表示}.Contains(pos.Column) Then
                If TypeOf sht_杭一覧(pos.Column, pos.Row).Editor Is CheckBoxEditor Then
                    ' Ending edit mode commits the checkbox value before MakeLists rebuilds the
                    ' draw lists from the sheet.
                    sht_杭一覧.EditState = False
                    MakeLists()
                    glc_3D.Invalidate()
                End If
            End If
        End If


    End Sub

    Private Sub sht_杭一覧_KeyDown(sender As Object, e As KeyEventArgs) Handles sht_杭一覧.KeyDown
        If e.Control AndAlso e.KeyCode = Keys.C Then
            ' Ctrl+C is marked handled so only SpreadEmulate.Copy copies the sheet.
            e.Handled = True
            SpreadEmulate.Copy(sht_杭一覧, False, False)
        End If

    End Sub

#End Region

#Region "設定値を反映"
    Sub btn_更新_Click(sender As Object, e As EventArgs) Handles btn_更新.Click
        ' The two items may only be the same when stripes are hidden by chk_縞非表示, because item 2
        ' is not drawn then.
        If Not m_YF_Model.設定.chk_縞非表示 Then
            If cbo_項目1.Text = cbo_項目2.Text Then
                MessageBox.Show("同じ項目が選択されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
        End If

        Dim Errors As New List(Of String)

        ' Item 1 thresholds must be non-decreasing down the rows. The loop stops at MaxRows - 2 so
        ' that r + 1 stays in range, and with 0 or 1 rows it does not run. For values 10, 30, 20,
        ' row 1 fails because 30 > 20. The error names the combo text before its first "(".
        For r As Integer = 0 To sht_項目1.MaxRows - 2
            If sht_項目1.Item(sht_項目1_Col.値, r).Value > sht_項目1.Item(sht_項目1_Col.値, r + 1).Value Then
                Errors.Add(cbo_項目1.Text.Split("("c)(0))
                Exit For
            End If
        Next

        If Not m_YF_Model.設定.chk_縞非表示 Then
            ' Val turns non-numeric text into 0, so an empty minimum never fails this check.
            If Val(txt_最小値2.Text) > Val(txt_最大値2.Text) Then
                Errors.Add(cbo_項目2.Text.Split("("c)(0))
            End If
        End If

        If Errors.Count > 0 Then
            MessageBox.Show(String.Format("{0}の値の設定が不適切です。", String.Join(", ", Errors.ToArray())), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        SetEnabled_Loading(False)
        Enabled = False
        Cursor = Cursors.WaitCursor
        ' Settings are saved before the scene is rebuilt from them.
        SettingFile_Save_Items()
        DrawGradation()
        f_Loading.ProgressUpdate(0, sht_杭一覧.MaxRows, 3, 1)
        f_Loading.ProgressUpdate(0, 1, 4, 2)
        Threading.Thread.Sleep(30)
        f_Loading.TopMost = True
        f_Loading.Show()
        RemoveHandler glc_3D.Paint, AddressOf glc_3D_Paint
        MakeCylinders(False)
        MakeLists()
        AddHandler glc_3D.Paint, AddressOf glc_3D_Paint
        glc_3D.Invalidate()
        f_Loading.ProgressUpdate(1, 1, 4, 2)
        Threading.Thread.Sleep(100)
        f_Loading.TopMost = False
        f_Loading.Hide()
        Cursor = Cursors.Default
        Enabled = True
        BringToFront()
        btn_更新.Enabled = False
        SetEnabled_Loading(True)
    End Sub
#End Region

#Region "杭絞込"
    Private Sub btn_選択_Click(sender As Object, e As EventArgs) Handles btn_選択.Click
        ' The button's own text holds the mode: pressing it in filter mode starts selection, and
        ' pressing it again cancels.
        Select Case btn_選択.Text
            Case ro_text_杭絞込
                SetEnabled_SelectionMode(False, False)
                ButtonPress(RibbonToggleButton上下左右に移動)
                btn_選択.Text = ro_text_中止
                ' 杭番、計画長、実長が消える
                sht_杭一覧(sht_杭一覧_Col.表示, 0).Value = 0
                Set杭一覧_表示(sht_杭一覧_Col.表示)

                'その他のタブを全部閉じる
                For Each tab As Control In {tab_杭一覧, tab_項目}
                    ' A tab whose FindForm is not this form is hosted in a separate form, and that
                    ' form is closed.
                    Dim frm As Form = tab.FindForm()
                    If frm IsNot Me Then
                        frm.Close()
                    End If
                Next
            Case ro_text_中止
                SetEnabled_SelectionMode(True, True)
                btn_選択.Text = ro_text_杭絞込
        End Select
        ' The selection range is collapsed to its start, and the timer triggers a redraw in either
        ' mode.
        m_Range_End = m_Range_Start
        tmr_Invalidate.Enabled = True
    End Sub
#End Region

#Region "項目1.2"
    Private Sub cbo_項目_MouseWheel(sender As Object, e As MouseEventArgs) Handles cbo_項目2.MouseWheel, cbo_項目1.MouseWheel
        ' Marking the wheel event handled stops scrolling over a combo from changing the item.
        ' Such a change would otherwise mark the settings as pending. Mono passes plain MouseEventArgs.
        If TypeOf e Is HandledMouseEventArgs Then CType(e, HandledMouseEventArgs).Handled = True
    End Sub

#Region "項目1"
    Private Sub sht_項目1_ValueChanged(sender As Object, e As ValueChangedEventArgs) Handles sht_項目1.ValueChanged
        ' Any value edit marks settings as pending until btn_更新 applies them.
        btn_更新.Enabled = True
    End Sub

    Private Sub sht_項目1_RowInserted(sender As Object, e As RowInsertedEventArgs) Handles sht_項目1.RowInserted
        ' Inserting or removing a row changes the thresholds, so Set_項目名 rebuilds the item names.
        Set_項目名()
    End Sub

    Private Sub sht_項目1_RowRemoved(sender As Object, e As RowRemovedEventArgs) Handles sht_項目1.RowRemoved
        Set_項目名()
    End Sub

    Private Sub sht_項目1_CellNotify(sender As Object, e As CellNotifyEventArgs) Handles sht_項目1.CellNotify

        Dim pos As Position = e.Position

        If e.Name = CellNotifyEvents.ClickForButton Then
            Select Case pos.Column
                Case sht_項目1_Col.減少
                    ' The buttons step the value by 10 within 0 to 9999. For example, 5 minus 10
                    ' gives 0, and 9995 plus 10 gives 9999.
                    sht_項目1(sht_項目1_Col.値, pos.Row).Value = Math.Max(sht_項目1(sht_項目1_Col.値, pos.Row).Value - 10, 0)
                Case sht_項目1_Col.増加
                    sht_項目1(sht_項目1_Col.値, pos.Row).Value = Math.Min(sht_項目1(sht_項目1_Col.値, pos.Row).Value + 10, 9999)
            End Select
        ElseIf e.Name = CellNotifyEvents.LeaveCell Then
            If pos.Column = sht_項目1_Col.値 Then
                If pos.Row >= 0 Then
                    ' When the value cell is left, the active cell's current value is written back
                    ' into the cell at that position. Header positions with a negative row are
                    ' skipped.
                    sht_項目1(pos.Column, pos.Row).Value = sht_項目1.ActiveCell.Value
                End If
            End If
        End If
    End Sub

    Private Sub sht_項目1_CellClick(sender As Object, e As ClickEventArgs) Handles sht_項目1.CellClick
        ' A single click enters edit mode, which raises EnterEdit for the keyboard placement
        ' below.
        sht_項目1.EditState = True
    End Sub

    Private Sub sht_項目1_EnterEdit(sender As Object, e As EnterEditEventArgs) Handles sht_項目1.EnterEdit

        If m_e_ylink IsNot Nothing Then
            If m_e_ylink.YLINKMode Then
                Dim pos As Position = sht_項目1.ActivePosition
                If pos.Column = sht_項目1_Col.値 Then

                    ' Summing column widths through pos.Column inclusive gives the right edge of
                    ' the value cell, and summing the heights of the rows above gives its top. The
                    ' keyboard opens just right of the cell.
                    Dim x As Integer = 0
                    For i = 0 To pos.Column
                        x += sht_項目1.Columns(i).Width
                    Next
                    Dim y As Integer = 0
                    For i = 0 To pos.Row - 1
                        y += sht_項目1.Rows(i).Height
                    Next

                    Dim point As Point = sht_項目1.PointToScreen(New Point(0, 0))
                    f_KeyBoard.Left = point.X + x
                    f_KeyBoard.Top = point.Y + y
                    f_KeyBoard.Show()
                    ' Me_Location_Old is recorded so frm_main_Move can shift the keyboard by the
                    ' form's later movement.
                    Me_Location_Old = Location
                    sht_項目1.Focus()
                    sht_項目1.EditState = True
                End If
            End If
        End If
    End Sub

    Private Sub sht_項目1_LeaveEdit(sender As Object, e As LeaveEditEventArgs) Handles sht_項目1.LeaveEdit
        f_KeyBoard.Hide()
    End Sub
#End Region

    Private Sub btn_Down_Up_Click(sender As Button, e As EventArgs) Handles btn_最小値2_Up.Click, btn_最小値2_Down.Click, btn_最大値2_Up.Click, btn_最大値2_Down.Click
        ' The sender is matched by Name. Val reads bad text as 0, and results are clamped to 0 to
        ' 9999 in steps of 10.
        Select Case sender.Name
            Case btn_最小値2_Down.Name
                txt_最小値2.Text = CInt(Math.Max(Val(txt_最小値2.Text) - 10, 0))
            Case btn_最大値2_Down.Name
                txt_最大値2.Text = CInt(Math.Max(Val(txt_最大値2.Text) - 10, 0))
            Case btn_最小値2_Up.Name
                txt_最小値2.Text = CInt(Math.Min(Val(txt_最小値2.Text) + 10, 9999))
            Case btn_最大値2_Up.Name
                txt_最大値2.Text = CInt(Math.Min(Val(txt_最大値2.Text) + 10, 9999))
        End Select
    End Sub

#Region "項目1"
    Private Sub cbo_項目1_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_項目1.SelectedIndexChanged
        ' The index in ro_Items is stored in the model. An item missing from ro_Items stores -1.
        m_YF_Model.設定.表示項目切替_色 = Array.IndexOf(ro_Items, cbo_項目1.SelectedItem)
        Set_項目1()
        btn_更新.Enabled = True
    End Sub
#End Region

#Region "項目2"
    Private Sub cbo_項目2_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cbo_項目2.SelectedIndexChanged
        m_YF_Model.設定.表示項目切替_縞 = Array.IndexOf(ro_Items, cbo_項目2.SelectedItem)
        Set_項目2()
        btn_更新.Enabled = True
    End Sub
#End Region

    Private Sub txt_最小値_最大値_KeyDown(sender As TextBox, e As KeyEventArgs) Handles txt_最小値2.KeyDown, txt_最大値2.KeyDown
        If e.KeyCode = Keys.Enter Then
            f_KeyBoard.Hide()
            ' Enter normalises the text through Val, for example turning "007" into "7".
            sender.Text = Val(sender.Text)
        End If
    End Sub

    Private Sub txt_最小値_最大値_KeyPress(sender As TextBox, e As KeyPressEventArgs) Handles txt_最小値2.KeyPress, txt_最大値2.KeyPress
        ' Only digits, backspace and ChrW(1), which is Ctrl+A, get through. Every other key is
        ' swallowed.
        If (e.KeyChar < "0"c OrElse "9"c < e.KeyChar) AndAlso (e.KeyChar <> ControlChars.Back) AndAlso (e.KeyChar <> ChrW(1)) Then
            e.Handled = True
        End If
    End Sub

    Private Sub txt_最小値_最大値_TextChanged(sender As TextBox, e As EventArgs) Handles txt_最小値2.TextChanged, txt_最大値2.TextChanged
        ' Empty text becomes "0" with the caret after it. A leading zero is stripped, so typing
        ' into "0" to make "05" leaves "5".
        If sender.Text.Trim = "" Then
            sender.Text = "0"
            sender.SelectionStart = 1
        ElseIf sender.TextLength >= 2 AndAlso VB2.MidB(sender.Text, 1, 1) = "0" Then
            sender.Text = VB2.MidB(sender.Text, 2, sender.TextLength - 1)
            sender.SelectionStart += 1
        End If
        ' Any text change marks settings as pending.
        btn_更新.Enabled = True
    End Sub

    Private Sub txt_最小値_最大値_Click(sender As TextBox, e As EventArgs) Handles txt_最小値2.Click, txt_最大値2.Click
        If m_e_ylink IsNot Nothing Then
            If m_e_ylink.YLINKMode Then
                Dim point As Point = sender.PointToScreen(New Point(0, 0))
                ' The keyboard opens at the right edge of the clicked text box, level with its
                ' top.
                f_KeyBoard.Left = point.X + sender.Width
                f_KeyBoard.Top = point.Y
                f_KeyBoard.Show()
                sender.Focus()
                sender.SelectAll()
                Me_Location_Old = Location
            End If
        End If
    End Sub

    Private Sub txt_最小値_最大値_Leave(sender As TextBox, e As EventArgs) Handles txt_最小値2.Leave, txt_最大値2.Leave
        f_KeyBoard.Hide()
        sender.Text = Val(sender.Text)
    End Sub

#End Region

#Region "フォーム制御"
    Private Sub frm_main_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' The keyboard moves by the same offset as the form since the last recorded location, so
        ' it keeps its place beside the field.
        f_KeyBoard.Location += Location - Me_Location_Old
        Me_Location_Old = Location

    End Sub

    Private Sub frm_main_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        f_KeyBoard.Hide()
        sender.Text = Val(sender.Text)

    End Sub

#End Region

#Region "ヘルプメニュー"
    Private Sub ToolStripMenuItem操作説明書を開く_Click(sender As Object, e As EventArgs) Handles RibbonButton操作説明書を開く.Click
        Cursor = Cursors.WaitCursor
        Try
            ' ファイルを開く
            ' Unix の Mono は文書を既定のアプリに渡さないため、デスクトップの xdg-open で開く
            Dim manual As String = IO.Path.Combine(Application.StartupPath, "Y-FIND操作説明書.pdf")
            ' The path is wrapped in quotes so a start-up folder containing spaces reaches
            ' xdg-open as one argument.
            If Environment.OSVersion.Platform = PlatformID.Unix Then System.Diagnostics.Process.Start("xdg-open", """" & manual & """") Else System.Diagnostics.Process.Start(manual)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        End Try
        Cursor = Cursors.Default
    End Sub
#End Region

End Class
