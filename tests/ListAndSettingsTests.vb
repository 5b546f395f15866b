Imports System.Reflection
Imports GrapeCity.Win.ElTabelleSheet
Imports YFIND

''' <summary>
''' Y6 pile list, Y7 column chooser, Y8 filter, Y10 item panel, Y11 detailed settings and Y12 other
''' colours, used on the sample through frm_main and the dialogs its handlers open.
''' </summary>
Public Class ListAndSettingsTests

    Public Sub New()
        UseTempHome()
    End Sub

    Private Shared Function OpenSample(s As YfindSession, name As String) As frm_main
        s.OpenFile(StartTests.WriteYfindz(YfindSession.Sample(), name))
        Assert.Empty(s.Messages)
        Return s.Main
    End Function

    ''' <summary>Clicks (real X input) the cell; row -1 is the column header.</summary>
    Private Shared Sub ClickCell(sht As Sheet, col As Integer, row As Integer, Optional button As Integer = 1, Optional keys As String = "")
        Dim grid = DirectCast(sht.Controls(0), DataGridView)
        Dim r = grid.GetCellDisplayRectangle(col, row, False)
        Dim p = grid.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))

        If keys <> "" Then Xdo("keydown " & keys)
        Xdo("mousemove " & p.X & " " & p.Y & " click " & button)
        If keys <> "" Then Xdo("keyup " & keys)
        Pump(100)
    End Sub

    ''' <summary>Clicks (real X input) the control at the point given in its own coordinates.</summary>
    Private Shared Sub ClickAt(c As Control, x As Integer, y As Integer)
        Dim p = c.PointToScreen(New Point(x, y))
        Xdo("mousemove " & p.X & " " & p.Y & " click 1")
        Pump(100)
    End Sub

    ''' <summary>Runs the action once on the dialog of type T when the program shows it (modally).</summary>
    Private Shared Sub WhenShown(Of T As Form)(action As Action(Of T))
        Dim tmr As New Timer With {.Interval = 50}
        AddHandler tmr.Tick, Sub()
                                 Dim f = Application.OpenForms.OfType(Of T)().FirstOrDefault(Function(d) d.Visible)
                                 If f Is Nothing Then Return
                                 tmr.Stop()
                                 Pump(100)
                                 action(f)
                                 tmr.Dispose()
                             End Sub
        tmr.Start()
    End Sub

    ''' <summary>The display list ids of one pile (in depth mode) held in the named field of dat_DisplayLists.</summary>
    Private Shared Function ListOf(s As YfindSession, name As String, row As Integer) As Integer
        Dim lists = s.GetField("m_DisplayLists_深度")
        Return CType(lists.GetType().GetField(name).GetValue(lists), Integer())(row)
    End Function

    Private Shared Function Drawn(s As YfindSession) As Integer()
        Return CType(s.GetField("m_DisplayListIndexArray"), Integer())
    End Function

    ''' <summary>Y6: show/hide and measured columns, header toggles, Clear, Ctrl+C and the menu's copy.</summary>
    <Fact>
    Public Sub PileList_ShowMeasuredHeaderClearAndCopy()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y6")
            Dim sht = m.sht_杭一覧

            ' Column 0 hides pile 0 and greys its row.
            ClickCell(sht, 0, 0)
            Assert.Equal(0, sht(0, 0).Value)
            Assert.Equal(Color.DarkGray, sht(5, 0).BackColor)
            Assert.DoesNotContain(ListOf(s, "実績_側面下面", 0), Drawn(s))
            ' Column 1 switches pile 1 from measured to planned.
            Assert.Contains(ListOf(s, "実績_側面下面", 1), Drawn(s))
            ClickCell(sht, 1, 1)
            Assert.Equal(0, sht(1, 1).Value)
            Assert.DoesNotContain(ListOf(s, "実績_側面下面", 1), Drawn(s))
            Assert.Contains(ListOf(s, "計画_側面下面_面", 1), Drawn(s))

            ' The header toggles the column from its first check box: row 0 is off, so all go on, then all off.
            ClickCell(sht, 0, -1)
            Assert.All(Enumerable.Range(0, 10), Sub(r) Assert.Equal(1, sht(0, r).Value))
            Pump(SystemInformation.DoubleClickTime + 100)
            ClickCell(sht, 0, -1)
            Assert.All(Enumerable.Range(0, 10), Sub(r) Assert.Equal(0, sht(0, r).Value))
            Assert.Empty(Drawn(s))

            ' クリア (全て表示) shows every pile with its measured data.
            m.btn_クリア.PerformClick()
            Assert.All(Enumerable.Range(0, 10), Sub(r) Assert.Equal(1, sht(0, r).Value))
            Assert.Equal(1, sht(1, 1).Value)
            Assert.Equal("", sht(1, 5).Value)
            Assert.Equal(Color.White, sht(5, 0).BackColor)
            Assert.Contains(ListOf(s, "実績_側面下面", 1), Drawn(s))

            ' Ctrl+C copies the selected column: its header and every shown row.
            Clipboard.Clear()
            ClickCell(sht, 3, 0)
            ClickCell(sht, 3, 1, keys:="shift")
            FocusWindow(m)
            sht.Focus()
            Xdo("key ctrl+c")
            Assert.Equal(String.Join(vbCrLf, {"改良体番号 杭番", "No.1", "No.2", "No.3", "No.4", "No.5", "No.6", "No.1", "No.2", "No.3", "No.4"}), Clipboard.GetText())

            ' The context menu's コピー copies the selection the right click keeps (two columns).
            Clipboard.Clear()
            ClickCell(sht, 2, 4)
            ClickCell(sht, 3, 6, keys:="shift")
            ClickCell(sht, 3, 5, button:=3)
            Assert.True(PumpUntil(Function() m.cms_杭一覧.Visible, 3000))
            ClickAt(m.cms_杭一覧, m.btn_コピー.Bounds.X + 20, m.btn_コピー.Bounds.Y + m.btn_コピー.Bounds.Height \ 2)
            Dim lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(11, lines.Length)
            Assert.Equal("改良体番号 区分" & vbTab & "改良体番号 杭番", lines(0))
            Assert.Equal("B棟" & vbTab & "No.4", lines(10))
        End Using
    End Sub

End Class
