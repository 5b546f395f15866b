' Stand-in for the sending program (Y-LINK), which nobody can have here.
' Sends a model to a waiting YFIND.exe over .NET Remoting IPC (ipc://Y-FIND/RemoteObjectYFIND)
' with the flags the program reads, or asks it to close.
Imports System.IO.Compression
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Ipc
Imports System.Threading
Imports Newtonsoft.Json
Imports YFIND.Remote

Module Program

    Private Const Usage As String =
        "使い方: YLINK [--civil] [--touch] [--light] [--sound] <ファイル.yfindz | ファイル.json>" & vbLf &
        "        YLINK --kill"

    Function Main(args As String()) As Integer
        Dim flags = args.Where(Function(a) a.StartsWith("--")).Select(Function(a) a.ToLowerInvariant()).ToList()
        Dim files = args.Where(Function(a) Not a.StartsWith("--")).ToList()
        Dim known = {"--civil", "--touch", "--light", "--sound", "--kill"}
        If flags.Any(Function(f) Not known.Contains(f)) OrElse
           (flags.Contains("--kill") AndAlso files.Count <> 0) OrElse
           (Not flags.Contains("--kill") AndAlso files.Count <> 1) Then
            Console.Error.WriteLine(Usage)
            Return 2
        End If

        Try
            Dim args2 As RemoteObjectYFIND.OpenEventArgs = Nothing
            If files.Count = 1 Then
                args2 = New RemoteObjectYFIND.OpenEventArgs With {
                    .YFINDData = ReadModel(files(0)),
                    .CivilMode = flags.Contains("--civil"),
                    .YLINKMode = flags.Contains("--touch"),
                    .LightMode = flags.Contains("--light"),
                    .SoundEnable = flags.Contains("--sound")}
            End If

            ChannelServices.RegisterChannel(New IpcClientChannel(), False)
            Dim remote = CType(Activator.GetObject(GetType(RemoteObjectYFIND), "ipc://Y-FIND/RemoteObjectYFIND"), RemoteObjectYFIND)
            WaitInitialized(remote, TimeSpan.FromSeconds(60))

            If args2 Is Nothing Then
                remote.Kill()
                Console.WriteLine("終了を要求しました。")
            Else
                remote.Open(args2)
                Console.WriteLine("送信しました: " & files(0))
            End If
            Return 0
        Catch ex As Exception
            Console.Error.WriteLine(ex.Message)
            Return 1
        End Try
    End Function

    ''' <summary>.yfindz (gzip 圧縮 JSON) または JSON のファイルからモデルを読む。</summary>
    Private Function ReadModel(filePath As String) As YFIND_Model.YFIND
        Dim json As String
        If Path.GetExtension(filePath).ToLowerInvariant() = ".yfindz" Then
            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read),
                  gz As New GZipStream(fs, CompressionMode.Decompress),
                  sr As New StreamReader(gz, Text.Encoding.UTF8)
                json = sr.ReadToEnd()
            End Using
        Else
            json = File.ReadAllText(filePath, Text.Encoding.UTF8)
        End If
        Return JsonConvert.DeserializeObject(Of YFIND_Model.YFIND)(json)
    End Function

    ''' <summary>受け側が起動して TaskInitialized が True になるまで待つ。</summary>
    Private Sub WaitInitialized(remote As RemoteObjectYFIND, timeout As TimeSpan)
        Dim limit = DateTime.Now + timeout
        Do
            Try
                If remote.TaskInitialized Then Return
            Catch ex As Exception When DateTime.Now < limit
                ' まだ受け側のチャネルが開いていない
            End Try
            If DateTime.Now >= limit Then Throw New TimeoutException("Y-FIND が受信待ちになりません。")
            Thread.Sleep(500)
        Loop
    End Sub

End Module
