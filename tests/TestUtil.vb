Imports System.Diagnostics
Imports System.Reflection
Imports C1.Win.Ribbon
Imports GrapeCity.Win.ElTabelleSheet
Imports System.Threading

''' <summary>Helpers shared by the tests: a private home folder, message pumping and real X input.</summary>
Public Module TestUtil

    Private _home As String

    ''' <summary>Points HOME at a fresh folder for this test run, before the code under test reads it.</summary>
    Public Function UseTempHome() As String
        If _home Is Nothing Then
            _home = Path.Combine(Path.GetTempPath(), "yfind-tests-" & Process.GetCurrentProcess().Id)
            Directory.CreateDirectory(_home)
            Environment.SetEnvironmentVariable("HOME", _home)
            Environment.SetEnvironmentVariable("XDG_DATA_HOME", Path.Combine(_home, ".local", "share"))
            Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", Path.Combine(_home, ".config"))
        End If
        Return _home
    End Function

    ''' <summary>Processes window messages for the given time.</summary>
    Public Sub Pump(milliseconds As Integer)
        Dim sw = Stopwatch.StartNew()
        Do
            Application.DoEvents()
            Thread.Sleep(10)
        Loop While sw.ElapsedMilliseconds < milliseconds
    End Sub

    ''' <summary>Pumps messages until the condition holds or the time runs out; returns the condition.</summary>
    Public Function PumpUntil(condition As Func(Of Boolean), Optional milliseconds As Integer = 10000) As Boolean
        Dim sw = Stopwatch.StartNew()
        Do Until condition()
            If sw.ElapsedMilliseconds > milliseconds Then Return False
            Application.DoEvents()
            Thread.Sleep(10)
        Loop
        Return True
    End Function

    ''' <summary>Runs xdotool with the arguments, pumping messages until it ends.</summary>
    Public Sub Xdo(arguments As String)
        Using p = Process.Start(New ProcessStartInfo("xdotool", arguments) With {.UseShellExecute = False})
            Do Until p.WaitForExit(10)
                Application.DoEvents()
            Loop
        End Using
        Pump(100)
    End Sub

    ''' <summary>Gives the form's window the X input focus.</summary>
    Public Sub FocusWindow(f As Form)
        Xdo("windowfocus --sync " & f.Handle.ToInt64())
    End Sub

    ''' <summary>Moves the real pointer to the centre of the control.</summary>
    Public Sub MouseTo(c As Control)
        Dim p = c.PointToScreen(New Point(c.Width \ 2, c.Height \ 2))
        Xdo("mousemove --sync " & p.X & " " & p.Y)
    End Sub

    ''' <summary>The names of the shown windows whose name matches the (ASCII) pattern.</summary>
    Public Function WindowNames(pattern As String) As List(Of String)
        Dim names As New List(Of String)
        Using p = Process.Start(New ProcessStartInfo("xdotool", "search --onlyvisible --name """ & pattern & """ getwindowname %@") With {.UseShellExecute = False, .RedirectStandardOutput = True})
            names.AddRange(p.StandardOutput.ReadToEnd().Split({vbLf}, StringSplitOptions.RemoveEmptyEntries))
            p.WaitForExit()
        End Using
        Return names
    End Function

    ''' <summary>What a click on the ribbon item does (the stand-in's view calls the same).</summary>
    Public Sub ClickItem(item As RibbonItem)
        GetType(RibbonItem).GetMethod("PerformClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {Nothing})
        Pump(50)
    End Sub

    ''' <summary>The control and every control inside it, at any depth.</summary>
    Public Function Descendants(root As Control) As IEnumerable(Of Control)
        Return root.Controls.Cast(Of Control)().SelectMany(Function(c) {c}.Concat(Descendants(c)))
    End Function

    ''' <summary>Clicks (real X input) the middle of a sheet cell; row -1 is the column header.</summary>
    Public Sub ClickCell(sht As Sheet, col As Integer, row As Integer, Optional button As Integer = 1, Optional keys As String = "")
        Dim grid = DirectCast(sht.Controls(0), DataGridView)
        Dim r = grid.GetCellDisplayRectangle(col, row, False)
        Dim p = grid.PointToScreen(New Point(r.X + r.Width \ 2, r.Y + r.Height \ 2))
        If keys <> "" Then Xdo("keydown " & keys)
        Xdo("mousemove --sync " & p.X & " " & p.Y & " click " & button)
        If keys <> "" Then Xdo("keyup " & keys)
        Pump(200)
    End Sub

End Module
