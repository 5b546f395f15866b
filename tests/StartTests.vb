Imports System.Diagnostics
Imports System.IO.Compression
Imports Newtonsoft.Json
Imports YFIND

''' <summary>Opening a .yfindz file, and its error paths.</summary>
Public Class StartTests

    Public Sub New()
        UseTempHome()
    End Sub

    ''' <summary>Writes the model as a .yfindz (gzip-compressed JSON) in the temporary home.</summary>
    Public Shared Function WriteYfindz(model As YFIND_Model.YFIND, name As String) As String
        Dim filePath = Path.Combine(UseTempHome(), name & ".yfindz")
        Using fs As New FileStream(filePath, FileMode.Create), gz As New GZipStream(fs, CompressionMode.Compress), sw As New StreamWriter(gz)
            sw.Write(JsonConvert.SerializeObject(model))
        End Using
        Return filePath
    End Function

    ''' <summary>Reads a .yfindz as the program does.</summary>
    Public Shared Function ReadYfindz(filePath As String) As YFIND_Model.YFIND
        Return JsonConvert.DeserializeObject(Of YFIND_Model.YFIND)(ReadYfindzJson(filePath))
    End Function

    Public Shared Function ReadYfindzJson(filePath As String) As String
        Using fs = File.OpenRead(filePath), gz As New GZipStream(fs, CompressionMode.Decompress), sr As New StreamReader(gz)
            Return sr.ReadToEnd()
        End Using
    End Function

    <Fact>
    Public Sub OpenFile_FillsPileListRibbonAndTitle()
        Using s As New YfindSession()
            s.OpenFile(WriteYfindz(YfindSession.Sample(), "sample"))
            Dim m = s.Main
            Assert.Empty(s.Messages)
            Assert.Equal("Y-FIND  現場名：サンプル現場 地盤改良工事", m.Text)
            Assert.Equal("計画本数：10", m.RibbonLabel計画本数.Text)
            Assert.Equal("施工済み本数：8", m.RibbonLabel施工済み本数.Text)
            Assert.Equal("施工期間：2025/10/06 09:05:08～2025/10/09 09:04:25", m.RibbonLabel施工期間.Text)

            Dim sht = m.sht_杭一覧
            Assert.Equal(10, sht.MaxRows)
            Assert.Equal(22, sht.MaxColumns)
            Assert.Equal({"A棟", "No.3"}, {sht(2, 2).Text, sht(3, 2).Text})
            Assert.Equal({"○", "×", ""}, {sht(20, 0).Text, sht(20, 2).Text, sht(20, 7).Text})
            Assert.Equal(-35212.4D, CDec(sht(6, 0).Value))
            ' Not constructed: no check box in column 1 and blank measured columns; no measured position: blank X.
            Assert.IsNotType(Of GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor)(sht(1, 5).Editor)
            Assert.Equal({"", "", ""}, {sht(4, 5).Text, sht(11, 5).Text, sht(15, 5).Text})
            Assert.Equal("", sht(11, 4).Text)
            Assert.Equal(1, sht(1, 0).Value)
            ' Deviations are measured minus planned: B No.2 dug 1.6 m empty against 1.5 m planned.
            Assert.Equal(10, CDbl(sht(18, 7).Value), 6)

            ' Centred: the extremes of the target and measured positions sit around the origin.
            Dim xs = m.m_YF_Model.杭.SelectMany(Function(p) {CDbl(p.誘導目標X), frm_main.Get誘導実績X(p)})
            Assert.Equal(0, (xs.Min() + xs.Max()) / 2, 6)
        End Using
    End Sub

    <Fact>
    Public Sub OpenFile_ErrorPaths()
        Dim empty = YfindSession.Sample()
        empty.杭.Clear()
        Using s As New YfindSession()
            s.OpenFile(WriteYfindz(empty, "empty"))
            Assert.Equal({"エラー: 杭が存在しません。"}, s.Messages)
            Assert.True(s.Main.IsDisposed)
        End Using

        Dim old = YfindSession.Sample()
        old.メタデータ.フォーマットバージョン = "1.5"
        Using s As New YfindSession()
            s.OpenFile(WriteYfindz(old, "old"))
            Assert.Single(s.Messages)
            Assert.StartsWith("警告: 今開いているY-FINDファイルを出力したソフト等のバージョンが古いため", s.Messages(0))
            Assert.True(s.Main.Visible)
        End Using
    End Sub

    ''' <summary>The README's start command: the window opens titled with the site.</summary>
    <Fact>
    Public Sub StartCommand_OpensTheFileGivenOnTheCommandLine()
        Dim exe = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "YFIND.exe")
        Dim psi As New ProcessStartInfo("mono", """" & exe & """ " & WriteYfindz(YfindSession.Sample(), "cmdline")) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Try
                Assert.True(PumpUntil(Function() WindowNames("^Y-FIND").Contains("Y-FIND  現場名：サンプル現場 地盤改良工事"), 60000))
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

End Class
