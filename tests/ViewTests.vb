Imports System.Diagnostics
Imports System.Reflection
Imports C1.Win.Ribbon
Imports YFIND

''' <summary>
''' The 3D view, display target and Z axis, view operations, the rectangle pick, ribbon display
''' toggles, splash cancel, close and the exit button; on the sample site.
''' </summary>
Public Class ViewTests

    Public Sub New()
        UseTempHome()
    End Sub

#Region "Helpers"

    ''' <summary>Opens the sample under its own site name: display settings are kept per site on close.</summary>
    Private Shared Function OpenSample(s As YfindSession, site As String, Optional change As Action(Of YFIND_Model.YFIND) = Nothing) As frm_main
        Dim model = YfindSession.Sample()
        model.現場.現場名 = site
        change?.Invoke(model)
        s.OpenFile(StartTests.WriteYfindz(model, site))
        Return s.Main
    End Function

    ''' <summary>The view as the program reads it back after a paint.</summary>
    Private Shared Function Frame(s As YfindSession) As Bitmap
        s.Main.glc_3D.Refresh()
        Pump(50)
        Return CType(s.Call_("MakeBitmap_glc_3D"), Bitmap)
    End Function

    ''' <summary>Looks straight down, north up, orthographic, on a black background.</summary>
    Private Shared Sub TopView(s As YfindSession)
        s.Main.m_YF_Model.設定.ClearColor = Color.Black.ToArgb()
        s.Main.RibbonCheckBox立体表示.Checked = False
        s.Main.m_RotateX = 0
        s.Main.m_RotateY = -Math.PI / 2
        s.GetField("m_Cmr").Update(s.Main)
    End Sub

    ''' <summary>The pixel of a point of the site (centred, X east, Y north) in the top view without move.</summary>
    Private Shared Function PixelOf(s As YfindSession, east As Double, north As Double) As Point
        Dim g = s.Main.glc_3D
        Dim scale = GetType(frm_main).GetProperty("ScreenScale", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(s.Main)
        Dim perPixel = s.GetField("m_HorVerPlaneMaxSize") * scale / Math.Min(g.Width, g.Height)
        Return New Point(CInt(g.Width / 2 + east / perPixel), CInt(g.Height / 2 - north / perPixel))
    End Function

    ''' <summary>The centre of pile i as drawn from its measured position (the planned one when not measured).</summary>
    Private Shared Function PileAt(s As YfindSession, i As Integer) As Point
        Dim p = s.Main.m_YF_Model.杭(i)
        Return PixelOf(s, frm_main.Get誘導実績Y(p), frm_main.Get誘導実績X(p))
    End Function

    Private Shared Sub AssertColor(expected As Color, actual As Color)
        Assert.True(Math.Abs(CInt(expected.R) - actual.R) < 20 AndAlso Math.Abs(CInt(expected.G) - actual.G) < 20 AndAlso Math.Abs(CInt(expected.B) - actual.B) < 20,
                    $"expected {expected}, got {actual}")
    End Sub

    ''' <summary>Chooses an entry from a ribbon combo box as its drop-down does.</summary>
    Private Shared Sub Choose(combo As RibbonComboBox, entry As RibbonItem)
        GetType(RibbonComboBox).GetMethod("Choose", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(combo, {entry})
        Pump(50)
    End Sub

    ''' <summary>Drags with the real pointer across the control, in client coordinates.</summary>
    Private Shared Sub Drag(c As Control, from As Point, [to] As Point, Optional button As Integer = 1)
        Dim a = c.PointToScreen(from)
        Xdo($"mousemove {a.X} {a.Y} mousedown {button}")
        For i = 1 To 5
            Dim p = c.PointToScreen(New Point(from.X + ([to].X - from.X) * i \ 5, from.Y + ([to].Y - from.Y) * i \ 5))
            Xdo($"mousemove {p.X} {p.Y}")
        Next
        Xdo($"mouseup {button}")
    End Sub

    ''' <summary>Whether a pixel at most 3 above or below the point is white.</summary>
    Private Shared Function AnyWhite(f As Bitmap, p As Point) As Boolean
        Return Enumerable.Range(-3, 7).Select(Function(d) f.GetPixel(p.X, p.Y + d)).Any(Function(c) c.R > 220 AndAlso c.G > 220 AndAlso c.B > 220)
    End Function

    Private Shared Function SameImage(a As Bitmap, b As Bitmap) As Boolean
        For y = 0 To a.Height - 1 Step 3
            For x = 0 To a.Width - 1 Step 3
                If a.GetPixel(x, y) <> b.GetPixel(x, y) Then Return False
            Next
        Next
        Return True
    End Function

    Private Class RoundedComparer : Implements IEqualityComparer(Of Double)
        Public Overloads Function Equals(x As Double, y As Double) As Boolean Implements IEqualityComparer(Of Double).Equals
            Return Math.Abs(x - y) < 0.000001
        End Function
        Public Overloads Function GetHashCode(obj As Double) As Integer Implements IEqualityComparer(Of Double).GetHashCode
            Return 0
        End Function
    End Class

#End Region

    <Fact>
    Public Sub PilesInThresholdColoursPassFailTopsPlanesLabelsAndNorthArrow()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "view", Sub(model)
                                            For Each record In model.杭(3).施工データ
                                                record.流量 = 80
                                                record.回転トルク = 14
                                            Next
                                        End Sub)
            m.RibbonCheckBox杭番を表示.Checked = False
            TopView(s)
            Dim f = Frame(s)
            ' Measured tops in the pass/fail colours (A No.3 failed), a pile not yet built in the plan colour.
            AssertColor(Color.Cyan, f.GetPixel(PileAt(s, 0).X, PileAt(s, 0).Y))
            AssertColor(Color.DarkViolet, f.GetPixel(PileAt(s, 2).X, PileAt(s, 2).Y))
            AssertColor(Color.White, f.GetPixel(PileAt(s, 5).X, PileAt(s, 5).Y))
            ' The 1 m planes tint the site and stop beyond it; the depth label "0m" sits white at the far left corner.
            Dim between = PixelOf(s, 0, 0), beside = PixelOf(s, 6, 0)
            Assert.True(f.GetPixel(between.X, between.Y).R > 20)
            AssertColor(Color.Black, f.GetPixel(beside.X, beside.Y))
            Assert.True(AnyWhite(f, PixelOf(s, s.GetField("m_Min_X") - 1.4, s.GetField("m_Max_Y") + 1.4)))
            ' The north arrow's white disc in the top left corner.
            AssertColor(Color.White, f.GetPixel(16, 50))

            ' Without pass/fail a top takes the threshold colour of its first depth's torque: 14.0 in 13–20, 12.7 in 7–13.
            m.RibbonCheckBox合否表示.Checked = False
            f = Frame(s)
            AssertColor(Color.Yellow, f.GetPixel(PileAt(s, 0).X, PileAt(s, 0).Y))
            AssertColor(Color.LimeGreen, f.GetPixel(PileAt(s, 1).X, PileAt(s, 1).Y))

            ' Stripes by 流量 (0 to 160): A No.4 reads 80 at every depth, a rate of 0.5, so from the south its side
            ' shows a coloured and a silver part in every 0.1 m band, not one block.
            m.m_YF_Model.設定.chk_縞非表示 = False
            m.cbo_項目2.SelectedItem = m.ro_Items(0)
            m.btn_更新.PerformClick()
            m.RibbonCheckBox1m毎に深度を表示.Checked = False
            ClickItem(m.RibbonButton水平方向に切替)
            m.nud_倍率.Value = 5
            f = Frame(s)
            Dim side = PileAt(s, 3).X - 10
            Dim kinds = Enumerable.Range(0, f.Height).Select(Function(y) f.GetPixel(side, y)).
                Select(Function(c) Math.Max(c.R, Math.Max(c.G, c.B)) - Math.Min(c.R, Math.Min(c.G, c.B))).
                Where(Function(spread) spread < 25 OrElse spread > 80).Select(Function(spread) spread > 80).ToList()
            Assert.True(kinds.Zip(kinds.Skip(1), Function(a, b) a <> b).Count(Function(changed) changed) >= 20)
        End Using
    End Sub

    <Fact>
    Public Sub DisplayTargetAndZAxisChooseTheDrawnLists()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "target")
            Dim lists = Function() CType(s.GetField("m_DisplayListIndexArray"), Integer())
            Dim depth = s.GetField("m_DisplayLists_深度"), height = s.GetField("m_DisplayLists_標高")
            ' Plan and actual: measured piles as measured (top with pass/fail, sides, planned depth), the two not built as planned.
            Assert.Equal(8 * 3 + 2 * 2, lists().Length)
            Assert.Contains(CInt(depth.実績_上面_合否有(0)), lists())
            Assert.Contains(CInt(depth.計画_側面下面_面(5)), lists())
            Assert.DoesNotContain(CInt(depth.計画_上面_面(0)), lists())

            Choose(m.RibbonComboBox表示対象, m.RibbonButton表示対象_計画のみ2D)
            Assert.Equal(CType(depth.計画_上面_面, Integer()), lists())
            Assert.True(m.sht_杭一覧.Columns(1).Hidden)
            Choose(m.RibbonComboBox表示対象, m.RibbonButton表示対象_計画のみ3D)
            Assert.Equal(20, lists().Length)
            Assert.Contains(CInt(depth.計画_側面下面_面(0)), lists())
            Choose(m.RibbonComboBox表示対象, m.RibbonButton表示対象_実績のみ)
            Assert.Equal(8 * 3, lists().Length)
            Assert.DoesNotContain(CInt(depth.計画_上面_面(5)), lists())

            ' Elevation: the same piles from the lists made with their heights.
            Choose(m.RibbonComboBoxZ軸の設定, m.RibbonButton標高表示)
            Assert.Equal(8 * 3, lists().Length)
            Assert.Contains(CInt(height.実績_上面_合否有(0)), lists())
            Assert.DoesNotContain(CInt(depth.実績_上面_合否有(0)), lists())
        End Using
    End Sub

    <Fact>
    Public Sub DragsWheelTrackBarsAndSpinBoxesMoveTheView()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "operations")
            Dim g = m.glc_3D, c = New Point(g.Width \ 2, g.Height \ 2)
            Dim deg = Math.PI / 180
            ' Zoom: a wheel notch on the view, the track bar (hundredths) and the spin box.
            ' Xvfb has no window manager to activate the window clicked on; the hidden splash would keep the focus.
            m.Activate()
            Dim centre = g.PointToScreen(c)
            Xdo($"mousemove {centre.X} {centre.Y} click 1 click 4")
            Assert.Equal(2D, m.nud_倍率.Value)
            m.trk_倍率.Value = 350
            Assert.Equal(3.5D, m.nud_倍率.Value)
            m.nud_倍率.Value = 1
            Assert.Equal(100, m.trk_倍率.Value)

            ' Free rotation: 0.4° a pixel, across turns, down raises the eye; the spin box shows the turn reversed.
            Drag(g, c, c + New Size(50, 25))
            Assert.Equal(20 * deg, m.m_RotateX, 6)
            Assert.Equal(-55 * deg, m.m_RotateY, 6)
            Assert.Equal(-20D, m.nud_回転角.Value)
            ClickItem(m.RibbonToggleButton横方向に回転)
            Assert.False(m.RibbonToggleButtonフリー回転.Pressed)
            Drag(g, c, c + New Size(50, 25))
            Assert.Equal({40 * deg, -55 * deg}, {m.m_RotateX, m.m_RotateY}, New RoundedComparer())
            ClickItem(m.RibbonToggleButton縦方向に回転)
            Drag(g, c, c + New Size(50, 125))
            Assert.Equal({40 * deg, -90 * deg}, {m.m_RotateX, m.m_RotateY}, New RoundedComparer())
            ' The rotation spin box and track bar set the turn.
            m.trk_回転角.Value = 9000
            Assert.Equal(90D, m.nud_回転角.Value)
            Assert.Equal(-90 * deg, m.m_RotateX, 6)
            m.nud_回転角.Value = 0
            Assert.Equal(0, m.m_RotateX, 6)

            ' Panning straight down on the site: the piles follow the pointer.
            m.RibbonCheckBox杭番を表示.Checked = False
            TopView(s)
            ClickItem(m.RibbonToggleButton上下左右に移動)
            Dim before = PileAt(s, 0)
            AssertColor(Color.Cyan, Frame(s).GetPixel(before.X, before.Y))
            Drag(g, c, c + New Size(40, 30))
            AssertColor(Color.Cyan, Frame(s).GetPixel(before.X + 40, before.Y + 30))
            Assert.NotEqual(Color.Cyan.ToArgb(), Frame(s).GetPixel(before.X, before.Y).ToArgb())

            ' Back to the first view: from the south, 45° down, zoom 1, no move; then level.
            ClickItem(m.RibbonButton初期位置に移動)
            Dim cam = s.GetField("m_Cmr")
            Assert.Equal({1D, 0D, 0D}, {m.nud_倍率.Value, CDec(s.GetField("m_MoveX")), CDec(s.GetField("m_MoveY"))})
            Assert.Equal(-45 * deg, m.m_RotateY, 6)
            Assert.True(cam.Eye.Y < cam.Target.Y AndAlso cam.Eye.Z > cam.Target.Z AndAlso Math.Abs(cam.Eye.X - cam.Target.X) < 0.001)
            ClickItem(m.RibbonButton水平方向に切替)
            Assert.Equal(0, m.m_RotateY)
            Assert.Equal(CDbl(cam.Target.Z), CDbl(cam.Eye.Z), 3)
        End Using
    End Sub

    <Fact>
    Public Sub RectanglePicksThePilesUnderItAndCancelRestores()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "pick")
            Dim g = m.glc_3D
            Dim column0 = Function() Enumerable.Range(0, 10).Select(Function(r) CInt(m.sht_杭一覧(0, r).Value)).ToArray()
            m.btn_選択.PerformClick()
            Pump(100)
            Assert.Equal("中止", m.btn_選択.Text)
            Assert.Equal(-Math.PI / 2, m.m_RotateY)
            ' From the middle of the view to its top left corner: the north-west piles of block A (No.2 and No.5 lie on the middle line).
            Drag(g, New Point(g.Width \ 2, g.Height \ 2), New Point(10, 10))
            Assert.Equal({1, 1, 0, 1, 1, 0, 0, 0, 0, 0}, column0())
            Assert.Equal("杭絞込", m.btn_選択.Text)
            Assert.Equal(-Math.PI / 4, m.m_RotateY, 6)
            Assert.Equal(1D, m.nud_倍率.Value)

            ' 中止 gives the list back as it was.
            m.btn_選択.PerformClick()
            Pump(100)
            Assert.Equal(Enumerable.Repeat(1, 10), column0())
            m.btn_選択.PerformClick()
            Pump(100)
            Assert.Equal({1, 1, 0, 1, 1, 0, 0, 0, 0, 0}, column0())

            ' 実績のみ draws no pile that was not built, so a rectangle over the whole view leaves those out.
            Choose(m.RibbonComboBox表示対象, m.RibbonButton表示対象_実績のみ)
            m.btn_選択.PerformClick()
            Pump(100)
            Drag(g, New Point(5, 5), New Point(g.Width - 5, g.Height - 5))
            Assert.Equal({1, 1, 1, 1, 1, 0, 1, 1, 1, 0}, column0())
        End Using
    End Sub

    <Fact>
    Public Sub RibbonTogglesAndLabelSizes()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "toggles")
            Dim lists = Function() CType(s.GetField("m_DisplayListIndexArray"), Integer())
            Dim depth = s.GetField("m_DisplayLists_深度")
            m.RibbonCheckBox空堀部表示.Checked = True
            Assert.Contains(CInt(depth.実績_空掘_側面下面_面(0)), lists())
            Assert.Contains(CInt(depth.計画_空掘_側面下面_面(5)), lists())
            m.RibbonCheckBox合否表示.Checked = False
            Assert.Contains(CInt(depth.実績_上面_合否無(0)), lists())
            Assert.DoesNotContain(CInt(depth.実績_上面_合否有(0)), lists())
            m.RibbonCheckBox計画深度部表示.Checked = False
            Assert.DoesNotContain(CInt(depth.実績_計画深度部_面(0)), lists())
            m.RibbonCheckBoxワイヤーフレーム.Checked = True
            Assert.Contains(CInt(depth.計画_側面下面_線(5)), lists())
            Assert.DoesNotContain(CInt(depth.計画_側面下面_面(5)), lists())
            m.RibbonCheckBox空堀部表示.Checked = False
            m.RibbonCheckBox合否表示.Checked = True

            ' Perspective and specular light each change the slanted view.
            Dim slanted = Frame(s)
            m.RibbonCheckBox立体表示.Checked = False
            Dim flat = Frame(s)
            Assert.False(SameImage(slanted, flat))
            m.RibbonCheckBox鏡面反射.Checked = False
            Assert.False(SameImage(flat, Frame(s)))

            ' Labels on the piles from straight above: No.1 is 0.6 m wide at the smallest size and covers the top's
            ' centre only; with 区分 ("A棟 No.1") it is wider, and at the largest size taller.
            TopView(s)
            Dim top = PileAt(s, 0)
            Dim east = PixelOf(s, frm_main.Get誘導実績Y(m.m_YF_Model.杭(0)) + 0.4, frm_main.Get誘導実績X(m.m_YF_Model.杭(0)))
            Dim south = PixelOf(s, frm_main.Get誘導実績Y(m.m_YF_Model.杭(0)), frm_main.Get誘導実績X(m.m_YF_Model.杭(0)) - 0.3)
            m.RibbonTrackBar号棟杭番サイズ.Value = m.RibbonTrackBar号棟杭番サイズ.Minimum
            Dim f = Frame(s)
            Assert.NotEqual(Color.Cyan.ToArgb(), f.GetPixel(top.X, top.Y).ToArgb())
            AssertColor(Color.Cyan, f.GetPixel(east.X, east.Y))
            AssertColor(Color.Cyan, f.GetPixel(south.X, south.Y))
            m.RibbonCheckBox区分を表示.Checked = True
            Assert.NotEqual(Color.Cyan.ToArgb(), Frame(s).GetPixel(east.X, east.Y).ToArgb())
            m.RibbonTrackBar号棟杭番サイズ.Value = m.RibbonTrackBar号棟杭番サイズ.Maximum
            Assert.NotEqual(Color.Cyan.ToArgb(), Frame(s).GetPixel(south.X, south.Y).ToArgb())
            m.RibbonCheckBox区分を表示.Checked = False
            m.RibbonCheckBox杭番を表示.Checked = False
            AssertColor(Color.Cyan, Frame(s).GetPixel(top.X, top.Y))

            ' Depth labels grow with their size; unticking the 1 m box takes the planes and labels away, and the
            ' north arrow goes with its own box.
            Dim corner = PixelOf(s, s.GetField("m_Min_X") - 1.4 - 0.4, s.GetField("m_Max_Y") + 1.4)
            m.RibbonTrackBar深度サイズ.Value = m.RibbonTrackBar深度サイズ.Minimum
            Assert.False(AnyWhite(Frame(s), corner))
            m.RibbonTrackBar深度サイズ.Value = m.RibbonTrackBar深度サイズ.Maximum
            Assert.True(AnyWhite(Frame(s), corner))
            m.RibbonCheckBox1m毎に深度を表示.Checked = False
            Assert.False(m.RibbonTrackBar深度サイズ.Enabled)
            Dim middle = PixelOf(s, 0, 0)
            AssertColor(Color.Black, Frame(s).GetPixel(middle.X, middle.Y))
            m.RibbonCheckBox方位記号を表示.Checked = False
            AssertColor(Color.Black, Frame(s).GetPixel(16, 50))
        End Using
    End Sub

    <Fact>
    Public Sub SplashCancelAsks_CloseSavesSettings_ExitButtonInTouchMode()
        ' Cancelling the start asks; No goes on loading.
        Using s As New YfindSession()
            s.Answer = DialogResult.No
            Dim cancel As New Timer With {.Interval = 10}
            AddHandler cancel.Tick, Sub()
                                        If Not s.Main.f_Splash.Visible Then Return
                                        cancel.Stop()
                                        s.Main.f_Splash.btn_キャンセル.PerformClick()
                                    End Sub
            cancel.Start()
            Dim m = OpenSample(s, "close")
            Assert.Contains("エラー: Y-FINDの起動を中止しますか。", s.Messages)
            Assert.True(m.Visible)
            Assert.Equal("計画本数：10", m.RibbonLabel計画本数.Text)

            ' Closing keeps the display settings in the opened file.
            m.RibbonCheckBoxワイヤーフレーム.Checked = True
            Dim size = m.RibbonTrackBar深度サイズ.Minimum + 1
            m.RibbonTrackBar深度サイズ.Value = size
            m.Close()
            Pump(100)
            Dim saved = StartTests.ReadYfindz(Path.Combine(UseTempHome(), "close.yfindz")).設定
            Assert.True(saved.chk_ワイヤーフレーム描画)
            Assert.Equal(size, saved.trk_深度サイズ)
        End Using

        ' In touch mode the exit button ends the program, keeping the site's settings.
        Dim model = YfindSession.Sample()
        model.現場.現場名 = "close touch"
        Using s As New YfindSession()
            s.Open(model, touch:=True)
            Dim m = s.Main
            Assert.True(m.RibbonGroup終了.Visible)
            Assert.False(m.RibbonTab共有.Visible)
            m.RibbonCheckBox方位記号を表示.Checked = False
            ClickItem(m.RibbonButton終了)
            Assert.True(m.IsDisposed)
        End Using
        Assert.False(YFIND_Model.YFINDSettings.Load(model).chk_方位記号描画)

        ' Yes ends the start: the program, started with a bigger site, quits while loading.
        Dim big = YfindSession.Sample()
        big.杭.Clear()
        For k = 1 To 40
            For Each p In YfindSession.Sample().杭
                p.杭番 &= "-" & k
                p.誘導目標X += 12 * k
                If p.誘導実績X IsNot Nothing Then p.誘導実績X += 12 * k
                big.杭.Add(p)
            Next
        Next
        Dim cancelAt As Point
        Using splash As New frm_Splash()
            splash.Show()
            cancelAt = splash.btn_キャンセル.PointToScreen(New Point(splash.btn_キャンセル.Width \ 2, splash.btn_キャンセル.Height \ 2))
        End Using
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "YFIND.exe") & """ " & StartTests.WriteYfindz(big, "closebig")) With {.UseShellExecute = False}
        psi.EnvironmentVariables("MONO_IOMAP") = "all"
        Using p = Process.Start(psi)
            Try
                Assert.True(PumpUntil(Function()
                                          Xdo($"mousemove {cancelAt.X} {cancelAt.Y} click 1")
                                          Return WindowNames("^Yes$").Count > 0
                                      End Function, 60000))
                Xdo("search --onlyvisible --name ^Yes$ mousemove --window %1 20 10 click 1")
                Assert.True(p.WaitForExit(10000))
            Finally
                If Not p.HasExited Then p.Kill()
            End Try
        End Using
    End Sub

End Class
