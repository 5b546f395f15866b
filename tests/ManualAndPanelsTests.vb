Imports System.Diagnostics
Imports C1.Win.C1Command
Imports YFIND

''' <summary>The operation manual and the floating pile list and item panel, used with the
''' real pointer.</summary>
Public Class ManualAndPanelsTests

    Public Sub New()
        UseTempHome()
    End Sub

    ''' <summary>The shown control of the ribbon item (ribbon item views carry their item in Tag).</summary>
    Private Shared Function ItemView(parent As Control, item As Object) As Control
        For Each c As Control In parent.Controls
            If c.Tag Is item AndAlso c.Visible Then Return c
            Dim inner = ItemView(c, item)
            If inner IsNot Nothing Then Return inner
        Next
        Return Nothing
    End Function

    Private Shared Sub ClickManual(m As frm_main)
        MouseTo(ItemView(m.C1Ribbon_Main, m.RibbonTabヘルプ))
        Xdo("click 1")
        MouseTo(ItemView(m.C1Ribbon_Main, m.RibbonButton操作説明書を開く))
        Xdo("click 1")
        Pump(300)
    End Sub

    <Fact>
    Public Sub OperationManual_GoesToTheDesktopOpener_NoOpenerIsReported()
        Dim bin = Path.Combine(UseTempHome(), "opener")
        Directory.CreateDirectory(bin)
        Dim opened = Path.Combine(bin, "opened.txt")
        Dim opener = Path.Combine(bin, "xdg-open")
        File.WriteAllText(opener, "#!/bin/sh" & vbLf & "printf '%s' ""$1"" > '" & opened & "'" & vbLf)
        Process.Start("chmod", "+x " & opener).WaitForExit()
        Dim oldPath = Environment.GetEnvironmentVariable("PATH")
        ' A folder with no opener, where the test still finds xdotool.
        Dim noOpener = Path.Combine(bin, "no-opener")
        Directory.CreateDirectory(noOpener)
        Dim xdotool = oldPath.Split(":"c).Select(Function(d) Path.Combine(d, "xdotool")).First(AddressOf File.Exists)
        Process.Start("ln", "-sf " & xdotool & " " & Path.Combine(noOpener, "xdotool")).WaitForExit()
        Try
            ' The ribbon as it first shows (not minimised by a settings file left from an earlier test).
            KeptSettingsTests.ClearSettings()
            Environment.SetEnvironmentVariable("PATH", bin & ":" & oldPath)
            Using s As New YfindSession()
                s.Open(YfindSession.Sample())
                ClickManual(s.Main)
                Assert.True(PumpUntil(Function() File.Exists(opened) AndAlso File.ReadAllText(opened) <> ""))
                Assert.Equal(Path.Combine(Application.StartupPath, "Y-FIND操作説明書.pdf"), File.ReadAllText(opened))

                Environment.SetEnvironmentVariable("PATH", noOpener)
                ClickManual(s.Main)
                Assert.False(s.Main.IsDisposed)
                Assert.True(s.Main.Visible)
                Assert.StartsWith("エラー: ", Assert.Single(s.Messages))
                Assert.Equal(Cursors.Default, s.Main.Cursor)
            End Using
        Finally
            Environment.SetEnvironmentVariable("PATH", oldPath)
        End Try
    End Sub

    ''' <summary>Double-clicks the tab's caption, as a user floats it; returns its window.</summary>
    Private Shared Function FloatByCaption(tab As C1DockingTab) As Form
        Dim p = tab.PointToScreen(New Point(40, 5))
        Xdo("mousemove " & p.X & " " & p.Y)
        Xdo("click --repeat 2 --delay 80 1")
        Assert.True(PumpUntil(Function() tab.Floating))
        Pump(200)
        Return tab.FindForm()
    End Function

    ''' <summary>Whether the screen shows, at the point of the control, what the control paints there.</summary>
    Private Shared Function ShownOnScreen(c As Control, p As Point) As Boolean
        Using own As New Bitmap(c.Width, c.Height), screen As New Bitmap(1, 1)
            c.DrawToBitmap(own, New Rectangle(Point.Empty, c.Size))
            Using g = Graphics.FromImage(screen)
                g.CopyFromScreen(c.PointToScreen(p), Point.Empty, New Size(1, 1))
            End Using
            Return own.GetPixel(p.X, p.Y).ToArgb() = screen.GetPixel(0, 0).ToArgb()
        End Using
    End Function

    <Fact>
    Public Sub PileListAndItemPanel_FloatKeepTheirSizeAndDockBackWhenTheirWindowCloses()
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(YfindSession.Sample(), "floating"))
            Dim m = s.Main
            Dim list = FloatByCaption(m.tab_杭一覧)
            Assert.NotSame(m, list)
            Assert.Equal("杭一覧", list.Text)
            Assert.Equal({0F, 100F}, {m.tlp_杭一覧_項目.RowStyles(0).Height, m.tlp_杭一覧_項目.RowStyles(1).Height})
            ' Its window moved aside, the item panel fills the left pane and is what shows there.
            list.Location = New Point(0, 980)
            Pump(300)
            Assert.True(ShownOnScreen(m.tab_項目, New Point(5, 5)))
            list.Size = New Size(640, 360)
            Pump(200)

            Dim items = FloatByCaption(m.tab_項目)
            Assert.True(m.ctn_Docking.Panel1Collapsed)

            list.Close()
            items.Close()
            Pump(300)
            Assert.True(list.IsDisposed AndAlso items.IsDisposed)
            Assert.Same(m.doc_杭一覧, m.tab_杭一覧.Parent)
            Assert.Same(m.doc_項目, m.tab_項目.Parent)
            Assert.False(m.ctn_Docking.Panel1Collapsed)
            Assert.Equal({50F, 50F}, {m.tlp_杭一覧_項目.RowStyles(0).Height, m.tlp_杭一覧_項目.RowStyles(1).Height})

            Dim again = FloatByCaption(m.tab_杭一覧)
            Assert.Equal(New Size(640, 360), again.Size)
            ' Docked back by a double-click on its caption whose release comes as the tab moves (as on a busy
            ' machine): the next double-click floats the item panel under the pointer, and no click reaches the list.
            Dim ticks = Function() Enumerable.Range(0, 10).Select(Function(r) m.sht_杭一覧(0, r).Value & "/" & m.sht_杭一覧(1, r).Value).ToList()
            Dim before = ticks()
            Dim release As EventHandler = Sub() If Not m.tab_杭一覧.Floating Then Process.Start("xdotool", "mouseup 1").WaitForExit()
            AddHandler m.tab_杭一覧.FloatingChanged, release
            Dim p = m.tab_杭一覧.PointToScreen(New Point(40, 5))
            Xdo("mousemove " & p.X & " " & p.Y & " click 1 sleep 0.08 mousedown 1")
            RemoveHandler m.tab_杭一覧.FloatingChanged, release
            Assert.True(PumpUntil(Function() Not m.tab_杭一覧.Floating))
            Pump(300)
            FloatByCaption(m.tab_項目).Close()
            Pump(200)
            Assert.False(m.tab_杭一覧.Floating)
            Assert.Equal(before, ticks())
        End Using
    End Sub

End Class
