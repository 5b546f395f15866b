Imports YFIND
Imports YFIND_Model

''' <summary>Theme, user settings and per-site display settings, kept from one run of the
''' program to the next (each run a session closed before the next starts).</summary>
Public Class KeptSettingsTests

    Public Sub New()
        UseTempHome()
    End Sub

    ''' <summary>
    ''' Computed on each read rather than cached, so the path follows the LocalApplicationData
    ''' folder as it stands when a test runs.
    ''' </summary>
    Private Shared ReadOnly Property SettingFile As String
        Get
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND", "Settings", "Setting.xml")
        End Get
    End Property

    Private Shared ReadOnly Property SiteFile As String
        Get
            ' The per-site display settings file for the sample's site name; the last test reads
            ' it once a session has closed, so a session that changes display settings has to
            ' leave it there.
            Return Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND", "DataSettings", "サンプル現場 地盤改良工事.xml")
        End Get
    End Property

    ''' <summary>No user or sample-site settings left from an earlier run.</summary>
    Friend Shared Sub ClearSettings()
        ' File.Delete does nothing when the file is absent, so this runs both before a test and in
        ' its Finally. It is Friend so another test class can also start from the ribbon's first
        ' state.
        File.Delete(SettingFile)
        File.Delete(SiteFile)
    End Sub

    Private Shared Function QatNames(m As frm_main) As String()
        ' The names come in ribbon order, so they compare directly with the name list stored in
        ' the settings.
        Return m.C1Ribbon_Main.Qat.Items.Select(Function(it) it.Name).ToArray()
    End Function

    <Fact>
    Public Sub Theme_AppliedAndKeptForTheNextRun()
        ' Clearing again in Finally means a failed assertion leaves no settings file for the next
        ' test.
        ClearSettings()
        Try
            Dim themed As Color
            Using s As New YfindSession()
                s.Open(YfindSession.Sample())
                Dim combo = s.Main.RibbonComboBoxテーマ
                ' The panel colour is taken before the theme changes, so the inequality below
                ' proves that the theme really repaints the panel.
                Dim designed = s.Main.Panel1.BackColor
                combo.SelectedItem = combo.Items.First(Function(it) it.Text = "Dark")
                Assert.Equal("Dark", s.Main.C1ThemeController1.Theme)
                themed = s.Main.Panel1.BackColor
                Assert.NotEqual(designed, themed)
            End Using
            ' This session opens no file, so the theme must be applied from the kept settings when
            ' the program starts.
            Using s As New YfindSession()
                Assert.Equal("Dark", s.Main.RibbonComboBoxテーマ.Text)
                Assert.Equal("Dark", s.Main.C1ThemeController1.Theme)
                Assert.Equal(themed, s.Main.Panel1.BackColor)
            End Using
        Finally
            ClearSettings()
        End Try
    End Sub

    <Fact>
    Public Sub RibbonMinimisedQuickAccessAndDeveloperTab_KeptForTheNextRun()
        ClearSettings()
        Try
            ' The developer tab is switched on in the settings file itself.
            Settings.CreateSettingFolder()
            ' The first session reads this saved flag, and the developer tab must be visible from
            ' the start.
            Settings.Save(New Settings With {.杭情報確認 = True})
            Using s As New YfindSession()
                s.Open(YfindSession.Sample())
                Assert.True(s.Main.RibbonTab開発者用.Visible)
                ' Both changes are made straight on the ribbon and must be written out when the
                ' session closes at End Using.
                s.Main.C1Ribbon_Main.Minimized = True
                s.Main.C1Ribbon_Main.Qat.Items.Add(s.Main.RibbonButton操作説明書を開く)
            End Using
            Using s As New YfindSession()
                Dim m = s.Main
                Assert.True(m.C1Ribbon_Main.Minimized)
                ' Same plus Single shows that the restored quick access bar holds that very button
                ' and nothing else.
                Assert.Same(m.RibbonButton操作説明書を開く, m.C1Ribbon_Main.Qat.Items.Single())
                Assert.True(m.RibbonTab開発者用.Visible)
                ' The window's content sits right under the minimised ribbon.
                Assert.Equal(m.C1Ribbon_Main.Bottom, m.Panel1.Top)
            End Using
        Finally
            ClearSettings()
        End Try
    End Sub

    <Fact>
    Public Sub UserSettings_QuickAccessNameGoneIsSkipped_UnreadableFileGivesDefaults()
        ClearSettings()
        Try
            Settings.CreateSettingFolder()
            Settings.Save(New Settings With {.Theme = "Blue",
                                             .C1Ribbon_Main_QAT_Items = New List(Of String) From {"RibbonButton操作説明書を開く", "RibbonButton旧版の機能"}})
            Using s As New YfindSession()
                Assert.Equal({"RibbonButton操作説明書を開く"}, QatNames(s.Main))
                Assert.Equal("Blue", s.Main.C1ThemeController1.Theme)
            End Using
            Assert.Equal({"RibbonButton操作説明書を開く"}, Settings.Load().C1Ribbon_Main_QAT_Items)

            ' Truncated XML: loading falls back to the defaults, which are an empty theme, a full
            ' ribbon, an empty quick access bar and a hidden developer tab.
            File.WriteAllText(SettingFile, "<Settings><Theme>Dark")
            Using s As New YfindSession()
                Dim m = s.Main
                Assert.Equal("", m.C1ThemeController1.Theme)
                Assert.False(m.C1Ribbon_Main.Minimized)
                Assert.Empty(QatNames(m))
                Assert.False(m.RibbonTab開発者用.Visible)
            End Using
            ' Closing writes a readable file again.
            Assert.Equal("", Settings.Load().Theme)
        Finally
            ClearSettings()
        End Try
    End Sub

    <Fact>
    Public Sub DisplaySettings_SavedIntoTheFileAndForTheSite_LoadedForAFileWithoutSettings()
        ClearSettings()
        Try
            Dim first = StartTests.WriteYfindz(YfindSession.Sample(), "site-first")
            Dim sid As String
            Using s As New YfindSession()
                s.OpenFile(first)
                Assert.False(s.Main.RibbonCheckBoxワイヤーフレーム.Checked)
                s.Main.RibbonCheckBoxワイヤーフレーム.Checked = True
                ' The SID is read before closing; closing writes it into the file's own settings
                ' together with the wireframe choice.
                sid = CStr(s.Call_("Get_SID"))
            End Using
            Assert.StartsWith("S-1-5-21-", sid)
            Dim saved = StartTests.ReadYfindz(first)
            Assert.True(saved.設定.chk_ワイヤーフレーム描画)
            Assert.Equal(sid, saved.設定.SID)
            ' All 10 piles survive the save, so writing the settings into the file keeps its pile
            ' data.
            Assert.Equal(10, saved.杭.Count)

            Using s As New YfindSession()
                ' This file has no settings of its own, so it takes the site settings the first
                ' session saved, and wireframe shows checked.
                s.OpenFile(StartTests.WriteYfindz(YfindSession.Sample(), "site-second"))
                Assert.True(s.Main.RibbonCheckBoxワイヤーフレーム.Checked)
            End Using
        Finally
            ClearSettings()
        End Try
    End Sub

    <Fact>
    Public Sub DisplaySettings_FileOwnSettingsShown_AnotherUsersFileLeavesTheSiteSettings()
        ClearSettings()
        Try
            Using s As New YfindSession()
                s.OpenFile(StartTests.WriteYfindz(YfindSession.Sample(), "site-mine"))
                s.Main.RibbonCheckBoxワイヤーフレーム.Checked = True
            End Using
            Dim siteBefore = File.ReadAllText(SiteFile)

            Dim others = YfindSession.Sample()
            ' These own settings carry a different SID. They are shown as they are (pile numbers
            ' on, wireframe off), and later changes go into this file only.
            others.設定 = New YFINDSettings With {.chk_杭番描画 = True, .SID = "S-1-5-21-0-0-0-4242"}
            Dim othersFile = StartTests.WriteYfindz(others, "site-others")
            Using s As New YfindSession()
                s.OpenFile(othersFile)
                Assert.False(s.Main.RibbonCheckBoxワイヤーフレーム.Checked)
                Assert.True(s.Main.RibbonCheckBox杭番を表示.Checked)
                s.Main.RibbonCheckBox区分を表示.Checked = True
            End Using
            ' The site file is unchanged byte for byte after working on the other user's file.
            Assert.Equal(siteBefore, File.ReadAllText(SiteFile))
            Dim saved = StartTests.ReadYfindz(othersFile)
            Assert.Equal("S-1-5-21-0-0-0-4242", saved.設定.SID)
            ' The 区分 check box is saved as chk_号棟描画.
            Assert.True(saved.設定.chk_号棟描画)
        Finally
            ClearSettings()
        End Try
    End Sub

End Class
