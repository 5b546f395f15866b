Imports System.Diagnostics
Imports System.Net
Imports System.Net.Sockets
Imports System.Reflection
Imports System.Reflection.Emit
Imports System.Text
Imports System.Threading
Imports YFIND

''' <summary>
''' The program started without a file shows what the sending program sends over IPC, with its
''' flags; the on-screen keyboard in touch mode; the update check at start with a file.
''' </summary>
Public Class IpcTests : Implements IDisposable

    ''' <summary>The settings files of the shared test home as they were: closing a session saves them.</summary>
    Private ReadOnly _settingFiles As New Dictionary(Of String, Byte())

    Public Sub New()
        UseTempHome()
        For Each f In SettingFiles()
            _settingFiles(f) = File.ReadAllBytes(f)
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        For Each f In SettingFiles().Where(Function(x) Not _settingFiles.ContainsKey(x))
            File.Delete(f)
        Next
        For Each kv In _settingFiles
            File.WriteAllBytes(kv.Key, kv.Value)
        Next
    End Sub

    Private Shared Function SettingFiles() As List(Of String)
        Dim root = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND")
        Return {"Settings", "DataSettings"}.Select(Function(d) Path.Combine(root, d)).Where(Function(d) Directory.Exists(d)).
            SelectMany(Function(d) Directory.GetFiles(d)).ToList()
    End Function

    ''' <summary>As a user runs it: YFIND.exe without a file, then the sending program (YLINK.exe).</summary>
    <Fact>
    Public Sub SendingProgram_ShowsTheSiteInTouchMode_AndCloseRequestEndsTheProgram()
        Dim home = ChildHome("ylink")
        Using yfind = StartMono("YFIND.exe", "", home)
            Try
                Assert.True(PumpUntil(Function() WindowNames(".").Contains("データの受信を待っています..."), 60000))
                Assert.Equal(0, RunMono("YLINK.exe", "--civil --touch --light --sound """ & YfindSession.SamplePath() & """", home))
                Assert.True(PumpUntil(Function() WindowNames("^Y-FIND").Contains("Y-FIND  現場名：サンプル現場 地盤改良工事"), 60000))
                Dim names = WindowNames(".")
                Assert.DoesNotContain("データの受信を待っています...", names)
                Assert.Contains("閉じる", names)     ' touch mode: the 終了 group
                Assert.DoesNotContain("共有", names)  ' touch mode: no share tab
                Assert.Contains("ホーム", names)

                Assert.Equal(0, RunMono("YLINK.exe", "--kill", home))
                Assert.True(PumpUntil(Function() yfind.HasExited, 30000))
            Finally
                If Not yfind.HasExited Then yfind.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>A model with no piles, sent to the waiting program, is refused with one message, then the program ends.</summary>
    <Fact>
    Public Sub SendingProgram_ModelWithoutPiles_OneMessageThenTheProgramEnds()
        Dim home = ChildHome("empty")
        Dim empty = YfindSession.Sample()
        empty.杭.Clear()
        Using yfind = StartMono("YFIND.exe", "", home), ylink = StartMono("YLINK.exe", StartTests.WriteYfindz(empty, "ipc-empty"), home)
            Try
                Assert.True(PumpUntil(Function() WindowNames("^OK$").Count = 1, 60000))
                Xdo("search --onlyvisible --name ^OK$ mousemove --window %1 10 5 click 1")
                Assert.True(PumpUntil(Function() yfind.HasExited AndAlso ylink.HasExited, 30000))
            Finally
                If Not yfind.HasExited Then yfind.Kill()
                If Not ylink.HasExited Then ylink.Kill()
            End Try
        End Using
    End Sub

    ''' <summary>The flags' effects on the window, the 閉じる button, and an error while loading.</summary>
    <Fact>
    Public Sub Open_Flags_CloseButton_AndLoadError()
        Using s As New YfindSession()
            s.Open(YfindSession.Sample(), civil:=True, touch:=True, light:=True, sound:=True)
            Dim m = s.Main
            m.C1Ribbon_Main.Minimized = False  ' the user settings of other tests may have folded it
            Assert.Empty(s.Messages)
            Assert.False(m.f_Starting.Visible)
            Assert.Equal("Y-FIND  現場名：サンプル現場 地盤改良工事", m.Text)
            ' civil: 号棟 shown as 区分
            Assert.Contains("区分", m.sht_杭一覧.ColumnHeaders(2).Caption)
            Assert.DoesNotContain("号棟", m.sht_杭一覧.ColumnHeaders(2).Caption)
            Assert.Equal("区分・杭番", m.f_Colors.rdo_NumberColor.Text)
            ' touch: share tab hidden, 終了 group shown
            Assert.False(m.RibbonTab共有.Visible)
            Assert.True(m.RibbonGroup終了.Visible)
            ' light: white background with dark labels, as drawn
            Assert.Equal({Color.White.ToArgb(), Color.Black.ToArgb(), Color.Black.ToArgb()},
                         {m.m_YF_Model.設定.ClearColor, m.m_YF_Model.設定.NumberColor, m.m_YF_Model.設定.DepthColor})
            Pump(500)
            Assert.Equal(Color.White.ToArgb(), ScreenPixel(m.glc_3D, New Point(m.glc_3D.Width - 5, m.glc_3D.Height - 5)).ToArgb())
            ' sound on a view button: no sound device here, and the program goes on
            ClickText(m, "初期位置に移動")
            Pump(500)
            Assert.True(m.Visible)

            ClickText(m, "閉じる")
            Assert.True(PumpUntil(Function() m.IsDisposed OrElse Not m.Visible))
        End Using

        Dim bad = YfindSession.Sample()
        bad.杭.Add(Nothing)  ' a pile sent as null
        Dim userSettings = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND", "Settings", "Setting.xml")
        Dim logFile = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND", "Log", Date.Now.ToString("yyyy-MM-dd") & ".log")
        Using s As New YfindSession()
            Dim savedBefore = If(File.Exists(userSettings), File.GetLastWriteTimeUtc(userSettings), Date.MinValue)
            Dim logBefore = If(File.Exists(logFile), New FileInfo(logFile).Length, 0)
            s.Open(bad)
            Assert.Single(s.Messages)
            Assert.StartsWith("エラー: ", s.Messages(0))
            Assert.True(PumpUntil(Function() s.Main.IsDisposed OrElse Not s.Main.Visible))
            Assert.Equal(savedBefore, If(File.Exists(userSettings), File.GetLastWriteTimeUtc(userSettings), Date.MinValue))
            Assert.Contains("ERROR Default System.NullReferenceException", ReadFrom(logFile, logBefore))
        End Using
    End Sub

    ''' <summary>The keyboard beside the edited threshold cell and stripe box, typing through SendKeys, following the window.</summary>
    <Fact>
    Public Sub TouchMode_KeyboardBesideTheField_TypesAndFollowsTheWindow()
        Using s As New YfindSession()
            s.Open(YfindSession.Sample(), touch:=True)
            Dim m = s.Main, kb = m.f_KeyBoard, sht = m.sht_項目1
            m.m_YF_Model.設定.chk_縞非表示 = False  ' the stripe item shown, with its min/max boxes
            s.Call_("Set_項目2")
            Assert.False(kb.Visible)

            ClickCell(sht, 2, 1)
            Assert.True(PumpUntil(Function() kb.Visible), "shown beside the cell")
            Dim origin = sht.PointToScreen(Point.Empty)
            Assert.Equal(origin.X + sht.Columns(0).Width + sht.Columns(1).Width + sht.Columns(2).Width, kb.Left)

            ' its keys type into the cell (SendKeys reaches the window holding the X input focus);
            ' leaving the cell ends the edit and hides it
            FocusWindow(m)
            ClickText(kb, "5")
            ClickText(kb, "3")
            ClickCell(sht, 1, 3)
            Assert.True(PumpUntil(Function() Not kb.Visible), "hidden when the edit ends")
            Assert.Equal("53", sht(2, 1).Text)

            ClickCell(sht, 2, 2)
            Assert.True(PumpUntil(Function() kb.Visible), "shown again")
            Dim before = kb.Location, mainBefore = m.Location
            Xdo("search --onlyvisible --name ""^Y-FIND  "" windowmove " & (m.Left - 40) & " " & (m.Top - 30))
            Assert.True(PumpUntil(Function() m.Location <> mainBefore), "window moved")
            Assert.True(PumpUntil(Function() kb.Location = before + (m.Location - mainBefore)), "keyboard follows")
            ClickCell(sht, 1, 3)
            Assert.True(PumpUntil(Function() Not kb.Visible), "hidden again")

            m.pnl_項目_main.AutoScrollPosition = New Point(0, m.pnl_項目_main.DisplayRectangle.Height)  ' scrolled down to the boxes
            Pump(200)
            MouseTo(m.txt_最大値2)
            Xdo("click 1")
            Assert.True(PumpUntil(Function() kb.Visible), "shown beside the box")
            Assert.Equal(m.txt_最大値2.PointToScreen(Point.Empty).X + m.txt_最大値2.Width, kb.Left)
            FocusWindow(m)
            ClickText(kb, "CLR")
            ClickText(kb, "8")
            ClickText(kb, "ENT")
            Assert.True(PumpUntil(Function() Not kb.Visible), "hidden by ENT")
            Assert.Equal("8", m.txt_最大値2.Text)
        End Using
    End Sub

    ''' <summary>
    ''' As a user runs it: a newer version.txt on the update server (the test server, reached
    ''' through http_proxy) is announced, yfind_setup.exe is downloaded and started with /silent,
    ''' and the program ends; with no server reachable the file opens as usual.
    ''' </summary>
    <Fact>
    Public Sub UpdateCheck_DownloadsAndStartsTheSetup_OrOpensTheFileWithoutServer()
        Dim home = ChildHome("update")
        Dim settingsDir = Path.Combine(home, "share", "Y-FIND", "Settings")
        Directory.CreateDirectory(settingsDir)
        File.WriteAllText(Path.Combine(settingsDir, "Setting.xml"),
                          "<?xml version=""1.0"" encoding=""utf-8""?><Settings><DownLoadFromTestServer>true</DownLoadFromTestServer></Settings>")
        Dim marker = Path.Combine(home, "setup-started.txt")
        Dim yfindz = StartTests.WriteYfindz(YfindSession.Sample(), "update")

        Using server As New UpdateServer("99.0.0.0", SetupExe(home, marker))
            Using yfind = StartMono("YFIND.exe", """" & yfindz & """", home, "http://127.0.0.1:" & server.Port & "/")
                Try
                    Assert.True(PumpUntil(Function() WindowNames("^Y-FIND.+").Count > 0, 60000))  ' Y-FINDバージョン更新
                    ' Its OK, clicked again until taken: on a busy machine the box's title shows before its button.
                    Assert.True(PumpUntil(Function()
                                              Xdo("search --onlyvisible --name ""^OK$"" mousemove --sync --window %1 10 10 click 1")
                                              Return yfind.HasExited
                                          End Function, 60000))
                    Assert.True(PumpUntil(Function() IO.File.Exists(marker), 30000))
                    Assert.Equal("/silent", IO.File.ReadAllText(marker))
                    Assert.Equal({"http://test-server.example/version.txt", "http://test-server.example/yfind_setup.exe"}, server.Requests.ToArray())
                    Assert.True(IO.File.Exists(Path.Combine(home, "OBTAVAN", "Y-FIND", "yfind_setup.exe")))
                Finally
                    If Not yfind.HasExited Then yfind.Kill()
                End Try
            End Using
        End Using

        Dim closed As New TcpListener(IPAddress.Loopback, 0)
        closed.Start()
        Dim port = CType(closed.LocalEndpoint, IPEndPoint).Port
        closed.Stop()
        Using yfind = StartMono("YFIND.exe", """" & yfindz & """", home, "http://127.0.0.1:" & port & "/")
            Try
                Assert.True(PumpUntil(Function() WindowNames("^Y-FIND").Contains("Y-FIND  現場名：サンプル現場 地盤改良工事"), 60000))
            Finally
                If Not yfind.HasExited Then yfind.Kill()
            End Try
        End Using
    End Sub

#Region "helpers"

    ''' <summary>A fresh home for a child program: its settings, documents and IPC name (TMPDIR) stay apart.</summary>
    Private Shared Function ChildHome(name As String) As String
        Dim dir = Path.Combine(UseTempHome(), name & "-" & Guid.NewGuid().ToString("N").Substring(0, 8))
        Directory.CreateDirectory(Path.Combine(dir, "tmp"))
        Return dir
    End Function

    Private Shared Function MonoStartInfo(exe As String, arguments As String, home As String, proxy As String) As ProcessStartInfo
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, exe) & """ " & arguments) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        psi.EnvironmentVariables("HOME") = home
        psi.EnvironmentVariables("XDG_DATA_HOME") = Path.Combine(home, "share")
        psi.EnvironmentVariables("TMPDIR") = Path.Combine(home, "tmp")
        psi.EnvironmentVariables("http_proxy") = proxy
        Return psi
    End Function

    Private Shared Function StartMono(exe As String, arguments As String, home As String, Optional proxy As String = "") As Process
        Return Process.Start(MonoStartInfo(exe, arguments, home, proxy))
    End Function

    ''' <summary>Runs a program to its end, pumping messages meanwhile; returns its exit code.</summary>
    Private Shared Function RunMono(exe As String, arguments As String, home As String) As Integer
        Using p = StartMono(exe, arguments, home)
            Assert.True(PumpUntil(Function() p.HasExited, 90000))
            Return p.ExitCode
        End Using
    End Function

    ''' <summary>Clicks, with the real pointer, the shown control under root whose text is given.</summary>
    Private Shared Sub ClickText(root As Control, text As String)
        Dim c = Descendants(root).First(Function(x) x.Text = text AndAlso x.Visible)
        MouseTo(c)
        Xdo("click 1")
        Pump(200)
    End Sub

    ''' <summary>The colour the screen shows at a point of the control.</summary>
    Private Shared Function ScreenPixel(c As Control, p As Point) As Color
        Using bmp As New Bitmap(1, 1), g = Graphics.FromImage(bmp)
            g.CopyFromScreen(c.PointToScreen(p), Point.Empty, New Size(1, 1))
            Return bmp.GetPixel(0, 0)
        End Using
    End Function

    Private Shared Function ReadFrom(filePath As String, offset As Long) As String
        Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            fs.Seek(offset, SeekOrigin.Begin)
            Return New StreamReader(fs, Encoding.UTF8).ReadToEnd()
        End Using
    End Function

    ''' <summary>
    ''' A harmless stand-in for the downloaded setup: a tiny .NET program (Mono starts a downloaded
    ''' .exe through mono) that writes the arguments it was started with into the marker file.
    ''' </summary>
    Private Shared Function SetupExe(dir As String, marker As String) As Byte()
        Dim ab = AppDomain.CurrentDomain.DefineDynamicAssembly(New AssemblyName("setup"), AssemblyBuilderAccess.Save, dir)
        Dim tb = ab.DefineDynamicModule("setup", "setup.exe").DefineType("Setup", TypeAttributes.Public Or TypeAttributes.Class)
        Dim main = tb.DefineMethod("Main", MethodAttributes.Public Or MethodAttributes.Static, GetType(Void), {GetType(String())})
        Dim il = main.GetILGenerator()
        il.Emit(OpCodes.Ldstr, marker)
        il.Emit(OpCodes.Ldstr, " ")
        il.Emit(OpCodes.Ldarg_0)
        il.Emit(OpCodes.Call, GetType(String).GetMethod("Join", {GetType(String), GetType(String())}))
        il.Emit(OpCodes.Call, GetType(File).GetMethod("WriteAllText", {GetType(String), GetType(String)}))
        il.Emit(OpCodes.Ret)
        tb.CreateType()
        ab.SetEntryPoint(main, PEFileKinds.ConsoleApplication)
        ab.Save("setup.exe")
        Return IO.File.ReadAllBytes(Path.Combine(dir, "setup.exe"))
    End Function

    ''' <summary>
    ''' The update server on 127.0.0.1, reached as the HTTP proxy: answers version.txt and
    ''' yfind_setup.exe of whatever host is asked for, and records the requested URLs.
    ''' </summary>
    Private Class UpdateServer : Implements IDisposable
        Private ReadOnly _listener As New TcpListener(IPAddress.Loopback, 0)
        Private ReadOnly _files As New Dictionary(Of String, Byte())
        Public ReadOnly Requests As New List(Of String)

        Public Sub New(version As String, setup As Byte())
            _files("version.txt") = Encoding.ASCII.GetBytes(version)
            _files("yfind_setup.exe") = setup
            _listener.Start()
            Dim t As New Thread(AddressOf Serve) With {.IsBackground = True}
            t.Start()
        End Sub

        Public ReadOnly Property Port As Integer
            Get
                Return CType(_listener.LocalEndpoint, IPEndPoint).Port
            End Get
        End Property

        Private Sub Serve()
            Try
                Do
                    Using client = _listener.AcceptTcpClient(), stream = client.GetStream()
                        Dim reader As New StreamReader(stream, Encoding.ASCII)
                        Dim url = reader.ReadLine().Split(" "c)(1)
                        Do Until String.IsNullOrEmpty(reader.ReadLine())
                        Loop
                        SyncLock Requests
                            Requests.Add(url)
                        End SyncLock
                        Dim body As Byte() = Nothing
                        Dim found = _files.TryGetValue(url.Substring(url.LastIndexOf("/"c) + 1), body)
                        If Not found Then body = {}
                        Dim head = Encoding.ASCII.GetBytes(String.Format("HTTP/1.0 {0}{1}Content-Length: {2}{1}Connection: close{1}{1}",
                                                                         If(found, "200 OK", "404 Not Found"), vbCrLf, body.Length))
                        stream.Write(head, 0, head.Length)
                        stream.Write(body, 0, body.Length)
                    End Using
                Loop
            Catch ex As SocketException
            Catch ex As ObjectDisposedException
            End Try
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            _listener.Stop()
        End Sub
    End Class

#End Region

End Class
