''' <summary>
''' Emulates clipboard copy and paste for an ElTabelle sheet as tab-separated text. Copy walks the
''' selected ranges, and Paste writes clipboard lines back starting at the active cell. Copy reads
''' each cell through GetCaption, which moves the sheet's CellPosition to the cell being read, so
''' after a copy the sheet is left on the last cell read. Columns are joined with tabs and rows with
''' CRLF, and both directions skip hidden rows and columns, so a copied block pastes back onto the
''' same visible layout. Both public methods swallow exceptions unless throwException is True.
''' </summary>
Public NotInheritable Class SpreadEmulate
    ''' <summary>
    ''' 複数行を示すコード
    ''' </summary>
    ''' <remarks></remarks>
    Private Const MultiLineCode As String = " "

    ''' <summary>
    ''' Builds the text in one of two ways. A single selection that is a cell block or whole rows
    ''' gets optional header lines and exits early. Any other selection, such as several blocks or
    ''' one block of another style, is written block after block without headers, so rows of
    ''' different blocks follow each other and may differ in width. An empty selection leaves the
    ''' clipboard untouched.
    ''' </summary>
    Public Shared Sub Copy(sht As GrapeCity.Win.ElTabelleSheet.Sheet, Optional noHeader As Boolean = False, Optional throwException As Boolean = False)
        Dim text As String = ""
        Try
            Dim blocks As GrapeCity.Win.ElTabelleSheet.Range() = sht.GetBlocks()

            If blocks.Length > 0 Then
                If blocks.Length = 1 Then
                    If blocks(0).RangeStyle = GrapeCity.Win.ElTabelleSheet.RangeStyle.Block OrElse blocks(0).RangeStyle = GrapeCity.Win.ElTabelleSheet.RangeStyle.Row Then
                        Dim Block As GrapeCity.Win.ElTabelleSheet.Range = blocks(0)
                        'ヘッダー情報
                        If sht.ColumnHeaders.Visible And Not noHeader Then
                            ' Writes one text line per header row. ColumnHeaders(i, cnt) takes the
                            ' column first and the header row second, and only the block's visible
                            ' columns are included, so header fields line up with the data columns
                            ' below.
                            For cnt = 0 To sht.ColumnHeaders.MaxRows - 1
                                Dim selectRowText As String = ""
                                Dim selectColumnCount As Integer = 0
                                For i As Integer = Block.LeftColumn To Block.RightColumn
                                    If Not sht.Columns(i).Hidden Then
                                        ' Yields to the message loop for each cell so a large copy
                                        ' keeps the window responsive, which also lets other UI
                                        ' events run in the middle of the copy.
                                        Application.DoEvents()
                                        selectRowText &= If(selectColumnCount > 0, vbTab, "")
                                        Dim caption As String = sht.ColumnHeaders(i, cnt).Caption
                                        ' A Nothing caption becomes empty so the Replace below
                                        ' cannot fail on it.
                                        caption = IIf(String.IsNullOrEmpty(caption), "", caption)
                                        ' Embedded CRLFs are replaced by MultiLineCode so a
                                        ' multi-line cell cannot break the row structure of the
                                        ' copied text; Paste does not turn them back into line
                                        ' breaks.
                                        selectRowText &= caption.Replace(vbCrLf, MultiLineCode)
                                        selectColumnCount += 1
                                    End If
                                Next
                                ' The separator is added only once text is non-empty, so there is
                                ' no leading or trailing CRLF. Example: rows a,b and 1,2 give
                                ' "a<TAB>b<CRLF>1<TAB>2".
                                text &= If(text <> "", vbCrLf, "")
                                text &= selectRowText
                            Next
                        End If

                        For i = Block.TopRow To Block.BottomRow
                            If Not sht.Rows(i).Hidden Then
                                Dim selectRowText As String = ""
                                Dim selectColumnCount As Integer = 0
                                For j As Integer = Block.LeftColumn To Block.RightColumn
                                    If Not sht.Columns(j).Hidden Then
                                        selectRowText &= If(selectColumnCount > 0, vbTab, "")

                                        ' GetCaption moves the sheet's CellPosition to column j,
                                        ' row i; Position takes the column first.
                                        Dim caption As String = GetCaption(sht, New GrapeCity.Win.ElTabelleSheet.Position(j, i))
                                        caption = IIf(String.IsNullOrEmpty(caption), "", caption)
                                        selectRowText &= caption.Replace(vbCrLf, MultiLineCode)
                                        selectColumnCount += 1
                                    End If
                                Next
                                text &= If(text <> "", vbCrLf, "")
                                text &= selectRowText
                            End If
                        Next

                        ' The clipboard is cleared even when nothing was collected, so a selection
                        ' whose rows or columns are all hidden leaves it empty rather than holding
                        ' older content.
                        Clipboard.Clear()
                        If Not String.IsNullOrEmpty(text) Then Clipboard.SetText(text, TextDataFormat.Text)
                        ' The selection is cleared after copying, and Exit Sub skips the general
                        ' loop below.
                        sht.UIClearAllSelection()
                        Exit Sub

                    End If
                End If

                ' General path: every block in selection order, with no header lines and each
                ' visible row of a block on its own line.
                For Each Block As GrapeCity.Win.ElTabelleSheet.Range In blocks
                    For i As Integer = Block.TopRow To Block.BottomRow
                        If Not sht.Rows(i).Hidden Then
                            Dim selectRowText As String = ""
                            Dim selectColumnCount As Integer = 0
                            For j As Integer = Block.LeftColumn To Block.RightColumn
                                If Not sht.Columns(j).Hidden Then
                                    Application.DoEvents()
                                    selectRowText &= If(selectColumnCount > 0, vbTab, "")

                                    Dim caption As String = GetCaption(sht, New GrapeCity.Win.ElTabelleSheet.Position(j, i))
                                    caption = IIf(String.IsNullOrEmpty(caption), "", caption)
                                    selectRowText &= caption.Replace(vbCrLf, MultiLineCode)
                                    selectColumnCount += 1
                                End If
                            Next
                            text &= If(text <> "", vbCrLf, "")
                            text &= selectRowText
                        End If
                    Next
                Next

                Clipboard.Clear()
                If Not String.IsNullOrEmpty(text) Then Clipboard.SetText(text, TextDataFormat.Text)

                sht.UIClearAllSelection()
            End If
        Catch ex As Exception
            ' Errors are dropped silently unless the caller asks for them.
            If throwException Then Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Writes clipboard text into the sheet from the active cell rightwards and downwards: each
    ''' visible sheet row takes the next text line, and each visible column takes the next tab
    ''' field. Writing stops at the end of the text, at the last field of a line, or at the sheet's
    ''' last row or column; surplus data is dropped and no rows are added.
    ''' </summary>
    Public Shared Sub Paste(sht As GrapeCity.Win.ElTabelleSheet.Sheet, Optional noHeader As Boolean = False, Optional throwException As Boolean = False)
        Try
            Dim text As String = Clipboard.GetText()

            If text.Trim.Length > 0 Then
                ' Nothing is pasted without an active cell, that is, with a negative row or
                ' column.
                If sht.ActivePosition.Row >= 0 And sht.ActivePosition.Column >= 0 Then
                    ' Splits on CR only. The LF left at the start of every later line is removed
                    ' by the Trim applied to each field. The line break that ends a copied block
                    ' is dropped first, so it pastes no empty row.
                    Dim s As String() = If(text.EndsWith(vbCrLf), text.Remove(text.Length - 2), text).Split(New Char() {vbCr})

                    ' Holds the index into s of the next line to paste. Example:
                    ' "H1<TAB>H2<CRLF>A<TAB>B<CRLF>C<TAB>D<CRLF>" with noHeader False becomes
                    ' three lines, and startRow starts at 1, so the active row gets A and B and
                    ' the next visible row gets C and D. A single line is always pasted.
                    Dim startRow As Integer = 0

                    ' ヘッダー行は貼り付けない
                    If Not noHeader AndAlso s.Length > 1 Then startRow = 1

                    ' Hidden rows neither receive a line nor consume one, so lines go to
                    ' consecutive visible rows.
                    For i = sht.ActivePosition.Row To sht.MaxRows - 1
                        If Not sht.Rows(i).Hidden Then
                            Dim s2 As String() = s(startRow).Split(New Char() {vbTab})

                            Dim s2Count As Integer = 0
                            For j = sht.ActivePosition.Column To sht.MaxColumns - 1
                                If Not sht.Columns(j).Hidden Then
                                    ' A disabled cell still consumes its field, which keeps later
                                    ' fields aligned with their columns, but its text is left
                                    ' unchanged.
                                    If sht(j, i).Enabled Then
                                        ' Trim also strips leading and trailing spaces that
                                        ' belonged to the copied cell text.
                                        sht(j, i).Text = s2(s2Count).Trim
                                    End If
                                    s2Count += 1
                                    If s2Count >= s2.Length Then Exit For
                                End If
                            Next

                            startRow += 1
                            ' Stops once every line has been used.
                            If startRow >= s.Length Then Exit For

                        End If
                    Next
                End If
            End If
        Catch ex As Exception
            If throwException Then Throw ex
        End Try
    End Sub

    ''' <summary>
    ''' Returns the text a cell shows, for use by Copy. Setting CellPosition first makes CellEditor,
    ''' CellValue and CellText refer to cell p, and the sheet is left on that cell. Editor types are
    ''' matched exactly, so a subclass of one of these editors takes the CellText branch.
    ''' </summary>
    Public Shared Function GetCaption(s As GrapeCity.Win.ElTabelleSheet.Sheet, p As GrapeCity.Win.ElTabelleSheet.Position) As String
        Dim caption As String = ""
        s.CellPosition = p

        If s.CellEditor.[GetType]() Is GetType(GrapeCity.Win.ElTabelleSheet.Editors.ButtonEditor) Then
            caption = DirectCast(s.CellEditor, GrapeCity.Win.ElTabelleSheet.Editors.ButtonEditor).Text

        ElseIf s.CellEditor.[GetType]() Is GetType(GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor) Then
            caption = DirectCast(s.CellEditor, GrapeCity.Win.ElTabelleSheet.Editors.LabelEditor).Text

        ElseIf s.CellEditor.[GetType]() Is GetType(GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor) Then
            Dim ce As GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor = DirectCast(s.CellEditor, GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor)
            ' A check box becomes a mark plus its caption: a value of 0 gives a full-width space,
            ' any other value gives "レ", followed by a space and the trimmed editor text.
            caption = If(s.CellValue = 0, "　", "レ") & " " & ce.Text.Trim()

        ElseIf s.CellEditor.[GetType]() Is GetType(GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor) Then
            Try
                ' An empty number cell keeps an empty caption.
                If s.CellText.Trim.Length > 0 Then
                    Dim region As New System.Globalization.RegionInfo(System.Globalization.RegionInfo.CurrentRegion.Name)
                    Dim ne As GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor = DirectCast(s.CellEditor, GrapeCity.Win.ElTabelleSheet.Editors.NumberEditor)
                    Dim nn As GrapeCity.Win.ElTabelleSheet.Editors.NumberFormat = ne.DisplayFormat

                    ' isExistPrefix controls the suffix as well, so a suffix is added only when
                    ' the prefix for that sign is non-blank.
                    Dim isExistPrefix As Boolean = (s.CellValue >= 0 AndAlso nn.PositivePrefix.Trim.Length > 0) OrElse (s.CellValue < 0 AndAlso nn.NegativePrefix.Trim.Length > 0)
                    ' The editor's own currency symbol wins; without one, the current region's
                    ' symbol is used.
                    Dim currencySymbol = If(String.IsNullOrEmpty(ne.CurrencySymbol), region.CurrencySymbol, ne.CurrencySymbol)

                    ' Only the first character of the prefix is used, with "$" replaced by the
                    ' currency symbol.
                    Dim Prefix As String = If(isExistPrefix, If(s.CellValue < 0, nn.NegativePrefix, nn.PositivePrefix)(0).ToString.Replace("$", currencySymbol), "")

                    ' The sign comes only from the prefix and suffix, and the number is formatted
                    ' as an absolute value with the display format's Digit pattern. Example:
                    ' CellValue -1234.5, Digit "#,##0.0", NegativePrefix "(" and NegativeSuffix
                    ' ")" give "(1,234.5)" in a culture with comma grouping.
                    Dim ans As String = Format(Math.Abs(s.CellValue), nn.Digit)

                    Dim Suffix As String = If(isExistPrefix, If(s.CellValue < 0, nn.NegativeSuffix, nn.PositiveSuffix)(0).ToString.Replace("$", currencySymbol), "")

                    caption = Prefix & ans & Suffix
                End If
            Catch ex As Exception
                ' Any error while formatting falls back to the sheet's own display text.
                caption = s.CellText
            End Try
        Else
            caption = s.CellText
        End If

        Return caption
    End Function

End Class
