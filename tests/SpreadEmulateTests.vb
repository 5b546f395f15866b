Imports System.Resources
Imports GrapeCity.Win.ElTabelleSheet
Imports YFIND

''' <summary>Copy and paste through SpreadEmulate, on the pile list laid out from frm_main's resources.</summary>
Public Class SpreadEmulateTests

    ''' <summary>The pile list on a shown form, three rows: 表示 checked but in row 2, 施工済 in row 0, 号棟 A0.., 杭番 P0.., X.</summary>
    Private Shared Function PileList(f As Form) As Sheet
        ' Docked to fill the 900×300 form, so every column is laid out.
        Dim sht As New Sheet With {.Dock = DockStyle.Fill}
        ' Loads the "sht_杭一覧.Data" layout from frm_main's resources, so the columns and headers
        ' match the program's pile list.
        sht.Data = CType(New ResourceManager("YFIND.frm_main", GetType(SpreadEmulate).Assembly).GetObject("sht_杭一覧.Data"), SheetData)
        f.Controls.Add(sht)
        f.Show()
        sht.MaxRows = 3
        For r = 0 To 2
            ' Column 0 (表示) is 1 in rows 0 and 1 and 0 in row 2.
            sht(0, r).Value = If(r = 2, 0, 1)
            sht(2, r).Text = "A" & r
            sht(3, r).Text = "P" & r
            sht(5, r).Value = If(r = 0, 1, 0)
            ' X values of 1.5, 2.5 and 3.5, which copy as "1.500" and so on.
            sht(6, r).Value = 1.5 + r
        Next
        ' Lets the form handle pending messages so the filled values take effect before the tests
        ' read them.
        Pump(100)
        Return sht
    End Function

    ''' <summary>Selects the cells of the rectangle as a user's drag would.</summary>
    Private Shared Sub SelectCells(sht As Sheet, left As Integer, top As Integer, right As Integer, bottom As Integer)
        ' The sheet's first child control is used as its DataGridView, and cells are selected on
        ' that grid directly.
        Dim grid = DirectCast(sht.Controls(0), DataGridView)
        For r = top To bottom
            For c = left To right
                ' Hidden rows and columns are skipped, so the selection matches what a drag over
                ' visible cells would give.
                If grid.Columns(c).Visible AndAlso grid.Rows(r).Visible Then grid(c, r).Selected = True
            Next
        Next
    End Sub

    <Fact>
    Public Sub Copy_OneBlockWritesHeaderAndVisibleRows()
        Using f As New Form With {.ClientSize = New Size(900, 300)}
            Dim sht = PileList(f)
            ' With column 1 and row 1 hidden, selecting columns 0 to 6 yields the six header names
            ' and only row 0.
            sht.Columns(1).Hidden = True
            sht.Rows(1).Hidden = True
            sht.UIClearAllSelection()
            SelectCells(sht, 0, 0, 6, 0)

            SpreadEmulate.Copy(sht, False, True)

            ' Checked cells copy as "レ " and the empty 日付 cell as an empty field.
            Assert.Equal(String.Join(vbCrLf,
                "表示" & vbTab & "改良体番号 号棟" & vbTab & "改良体番号 杭番" & vbTab & "日付" & vbTab & "施工済" & vbTab & "設計値 Xm",
                "レ " & vbTab & "A0" & vbTab & "P0" & vbTab & "" & vbTab & "レ " & vbTab & "1.500"), Clipboard.GetText())
            ' After copying, no selection block is left on the sheet.
            Assert.Empty(sht.GetBlocks())
        End Using
    End Sub

    <Fact>
    Public Sub Copy_SeveralBlocksWriteNoHeader()
        Using f As New Form With {.ClientSize = New Size(900, 300)}
            Dim sht = PileList(f)
            sht.UIClearAllSelection()
            ' Two separate rectangles in rows 0 and 2 give two blocks, and the expected text has
            ' no header line.
            SelectCells(sht, 2, 0, 3, 0)
            SelectCells(sht, 2, 2, 3, 2)

            SpreadEmulate.Copy(sht, False, True)

            Assert.Equal("A0" & vbTab & "P0" & vbCrLf & "A2" & vbTab & "P2", Clipboard.GetText())
        End Using
    End Sub

    <Fact>
    Public Sub Paste_FromActiveCellSkipsHiddenRowsAndDisabledCells()
        Using f As New Form With {.ClientSize = New Size(900, 300)}
            Dim sht = PileList(f)
            sht.Rows(1).Hidden = True
            ' Cell (3,2) is disabled; the paste starts at column 2 of row 0.
            sht(3, 2).Enabled = False
            sht.CellPosition = New Position(2, 0)
            Clipboard.SetText("h1" & vbTab & "h2" & vbTab & "h3" & vbCrLf & "X0" & vbTab & "Y0" & vbTab & "Z0" & vbCrLf & "X1" & vbTab & "Y1" & vbTab & "Z1")

            SpreadEmulate.Paste(sht, False, True)

            ' By default the first line "h1 h2 h3" is dropped as a header, so X0 Y0 Z0 lands in
            ' row 0.
            Assert.Equal({"X0", "Y0", "Z0"}, {sht(2, 0).Text, sht(3, 0).Text, sht(4, 0).Text})
            Assert.Equal({"A1", "P1", ""}, {sht(2, 1).Text, sht(3, 1).Text, sht(4, 1).Text})
            ' The second data line skips hidden row 1 and lands in row 2. Y1 is not written into
            ' the disabled cell, so P2 stays.
            Assert.Equal({"X1", "P2", "Z1"}, {sht(2, 2).Text, sht(3, 2).Text, sht(4, 2).Text})

            ' Told there is no header, the first line is data too.
            SpreadEmulate.Paste(sht, True, True)
            Assert.Equal({"h1", "h2", "h3"}, {sht(2, 0).Text, sht(3, 0).Text, sht(4, 0).Text})
            ' Row 2 now gets the second line, X0 Y0 Z0, and the disabled cell still holds P2.
            Assert.Equal({"X0", "P2", "Z0"}, {sht(2, 2).Text, sht(3, 2).Text, sht(4, 2).Text})

            ' The line break that ends a copied block pastes no empty row below it.
            Clipboard.SetText("Q0" & vbTab & "Q1" & vbCrLf)
            SpreadEmulate.Paste(sht, True, True)
            ' Q0 and Q1 fill row 0, and row 2 still holds X0.
            Assert.Equal({"Q0", "Q1", "X0"}, {sht(2, 0).Text, sht(3, 0).Text, sht(2, 2).Text})
        End Using
    End Sub

End Class
