Imports System.Collections
Imports System.Runtime.Remoting
Imports System.Runtime.Remoting.Channels
Imports System.Runtime.Remoting.Channels.Ipc
Imports YFIND
Imports YFIND.Remote
Imports YFIND_Model

''' <summary>The program's own model, settings, remote object and version numbers.</summary>
Public Class ModelTests

    ''' <summary>Before any test method is compiled: Mono may run a settings class's Shared initialisers then.</summary>
    Public Sub New()
        UseTempHome()
    End Sub

    ''' <summary>Y23: display settings kept per site.</summary>
    <Fact>
    Public Sub YFINDSettings_SavedPerSiteAndLoadedBack()
        YFINDSettings.CreateSettingFolder()
        Dim site = New YFIND_Model.YFIND With {.現場 = New 現場 With {.現場名 = "第1工区/北:杭"}}
        site.設定 = New YFINDSettings With {.chk_号棟描画 = True, .trk_深度サイズ = 7, .表示項目切替_色 = 表示項目.回転トルク,
            .ClearColor = Color.White.ToArgb(), .SID = "S-1-5-21-1000",
            .DataJaggedArray = {New YFINDSettings.Data() {New YFINDSettings.Data(0D, Color.Blue.ToArgb()), New YFINDSettings.Data(160.5D, Color.Red.ToArgb())}}}
        YFINDSettings.Save(site)

        Dim loaded = YFINDSettings.Load(New YFIND_Model.YFIND With {.現場 = New 現場 With {.現場名 = "第1工区/北:杭"}})
        Assert.True(loaded.chk_号棟描画)
        Assert.Equal(7, loaded.trk_深度サイズ)
        Assert.Equal(CInt(表示項目.回転トルク), loaded.表示項目切替_色)
        Assert.Equal(Color.White.ToArgb(), loaded.ClearColor)
        Assert.Equal("S-1-5-21-1000", loaded.SID)
        Assert.Equal(160.5D, loaded.DataJaggedArray(0)(1).ItemValue)
        Assert.Equal(Color.Red.ToArgb(), loaded.DataJaggedArray(0)(1).PileColor)

        Assert.Null(YFINDSettings.Load(New YFIND_Model.YFIND With {.現場 = New 現場 With {.現場名 = "第2工区"}}))
    End Sub

    ''' <summary>Y25: the update check compares version numbers part by part.</summary>
    <Fact>
    Public Sub VersionNumber_ComparesPartByPart()
        Dim v1_2_10 = New VersionNumber(), v1_2_9 = New VersionNumber(), same = New VersionNumber()
        Assert.True(VersionNumber.TryParse("1.2.10", v1_2_10))
        Assert.True(VersionNumber.TryParse("1.2.9", v1_2_9))
        Assert.True(VersionNumber.TryParse("1.2.10", same))
        Assert.True(v1_2_10.CompareTo(v1_2_9) > 0)
        Assert.True(v1_2_9.CompareTo(v1_2_10) < 0)
        Assert.Equal(0, v1_2_10.CompareTo(same))
        Assert.False(VersionNumber.TryParse("<html>", same))
    End Sub

    ''' <summary>Y2: a sending program opens a model and closes the program over IPC.</summary>
    <Fact>
    Public Sub RemoteObject_OverIpc_RaisesOpenAndKill()
        Dim portName = "YFIND-test-" & Process.GetCurrentProcess().Id
        Dim channel = New IpcChannel(New Hashtable From {{"name", portName}, {"portName", portName}}, Nothing, Nothing)
        ChannelServices.RegisterChannel(channel, False)
        Dim server = New RemoteObjectYFIND()
        Try
            Dim opened As RemoteObjectYFIND.OpenEventArgs = Nothing
            Dim killed = False
            AddHandler server.OpenEvent, Sub(e) opened = e
            AddHandler server.KillEvent, Sub(e) killed = True
            RemotingServices.Marshal(server, "RemoteObjectYFIND", GetType(RemoteObjectYFIND))
            server.TaskInitialized = True

            Dim client = CType(Activator.GetObject(GetType(RemoteObjectYFIND), "ipc://" & portName & "/RemoteObjectYFIND"), RemoteObjectYFIND)
            Assert.True(client.TaskInitialized)
            Dim sample = YfindSession.Sample()
            client.Open(New RemoteObjectYFIND.OpenEventArgs With {.YFINDData = sample, .CivilMode = True, .YLINKMode = True, .LightMode = False, .SoundEnable = True})

            Assert.NotNull(opened)
            Assert.NotSame(sample, opened.YFINDData)
            Assert.Equal("サンプル現場 地盤改良工事", opened.YFINDData.現場.現場名)
            Assert.Equal(10, opened.YFINDData.杭.Count)
            Assert.Equal(Pile.合否判定.Fail, opened.YFINDData.杭(2).合否判定_総合)
            Assert.Null(opened.YFINDData.杭(4).誘導実績X)
            Assert.Equal(sample.杭(0).施工データ.Count, opened.YFINDData.杭(0).施工データ.Count)
            Assert.True(opened.CivilMode)
            Assert.True(opened.YLINKMode)
            Assert.False(opened.LightMode)
            Assert.True(opened.SoundEnable)

            Assert.False(killed)
            client.Kill()
            Assert.True(killed)
        Finally
            RemotingServices.Disconnect(server)
            ChannelServices.UnregisterChannel(channel)
        End Try
    End Sub

    ''' <summary>The pile list turns these names into ○ and ×; Mono names a shared value by declaration order.</summary>
    <Fact>
    Public Sub 合否判定_ToStringGivesJapaneseNames()
        Assert.Equal("合格", Pile.合否判定.Pass.ToString())
        Assert.Equal("不合格", Pile.合否判定.Fail.ToString())
        Assert.Equal("不合格", CType(Pile.合否判定.不合格, Pile.合否判定?).ToString())
    End Sub

End Class
