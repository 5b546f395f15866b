Imports GrapeCity.Win.ElTabelleSheet
Imports YFIND

''' <summary>
''' Pile list, column chooser, filter, item panel, detailed settings and other
''' colours, used on the sample through frm_main and the dialogs its handlers open.
''' </summary>
Public Class ListAndSettingsTests

    Public Sub New()
        UseTempHome()
    End Sub

    Private Shared Function OpenSample(s As YfindSession, name As String) As frm_main
        ' Display settings an earlier session saved for the site on close would replace the defaults.
        Dim saved = Path.Combine(Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData), "Y-FIND", "DataSettings")
        If Directory.Exists(saved) Then Array.ForEach(Directory.GetFiles(saved), AddressOf File.Delete)
        s.OpenFile(StartTests.WriteYfindz(YfindSession.Sample(), name))
        Assert.Empty(s.Messages)
        Return s.Main
    End Function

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

    ''' <summary>Show/hide and measured columns, header toggles, Clear, Ctrl+C and the menu's copy.</summary>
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

            ' Ctrl+C copies the selection: its column's header and the selected rows.
            Clipboard.Clear()
            ClickCell(sht, 3, 0)
            ClickCell(sht, 3, 1, keys:="shift")
            FocusWindow(m)
            sht.Focus()
            Xdo("key ctrl+c")
            Assert.Equal(String.Join(vbCrLf, {"改良体番号 杭番", "No.1", "No.2"}), Clipboard.GetText())

            ' The context menu's コピー copies the selection the right click keeps (two columns).
            Clipboard.Clear()
            ClickCell(sht, 2, 4)
            ClickCell(sht, 3, 6, keys:="shift")
            ClickCell(sht, 3, 5, button:=3)
            Assert.True(PumpUntil(Function() m.cms_杭一覧.Visible, 3000))
            ClickAt(m.cms_杭一覧, m.btn_コピー.Bounds.X + 20, m.btn_コピー.Bounds.Y + m.btn_コピー.Bounds.Height \ 2)
            Dim lines = Clipboard.GetText().Split({vbCrLf}, StringSplitOptions.None)
            Assert.Equal(4, lines.Length)
            Assert.Equal("改良体番号 区分" & vbTab & "改良体番号 杭番", lines(0))
            Assert.Equal("B棟" & vbTab & "No.1", lines(3))
        End Using
    End Sub

    ''' <summary>初期値 then OK shows the default columns, OK shows a ticked one, Cancel changes nothing.</summary>
    <Fact>
    Public Sub ColumnChooser_DefaultsOkAndCancel()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y7")
            Dim shown = Function() Enumerable.Range(0, m.sht_杭一覧.MaxColumns).Where(Function(c) Not m.sht_杭一覧.Columns(c).Hidden).ToArray()

            WhenShown(Of frm_Item)(Sub(f)
                                       f.btn_初期値.PerformClick()
                                       f.btn_OK.PerformClick()
                                   End Sub)
            m.btn_項目.PerformClick()
            Assert.Equal({0, 1, 2, 3, 4, 5, 13, 14, 20}, shown())

            Dim boxes As Boolean() = Nothing
            WhenShown(Of frm_Item)(Sub(f)
                                       boxes = {f.chk_日付.Checked, f.chk_設計値_Xm.Checked}
                                       f.chk_着底トルクkNm.Checked = True
                                       f.btn_OK.PerformClick()
                                   End Sub)
            m.btn_項目.PerformClick()
            Assert.Equal({True, False}, boxes)
            Assert.Equal({0, 1, 2, 3, 4, 5, 13, 14, 20, 21}, shown())

            WhenShown(Of frm_Item)(Sub(f)
                                       f.chk_日付.Checked = False
                                       f.chk_設計値_Xm.Checked = True
                                       f.btn_Cancel.PerformClick()
                                   End Sub)
            m.btn_項目.PerformClick()
            Assert.Equal({0, 1, 2, 3, 4, 5, 13, 14, 20, 21}, shown())
        End Using
    End Sub

    ''' <summary>The construction-date range decides which constructed piles show measured data.</summary>
    <Fact>
    Public Sub Filter_NarrowsMeasuredDataToTheDateRange()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y8")
            Dim range As Date() = Nothing
            WhenShown(Of frm_Filter)(Sub(f)
                                         range = {f.dtp_開始日.Value, f.dtp_終了日.Value}
                                         f.dtp_開始日.Value = New Date(2025, 10, 7)
                                         f.dtp_終了日.Value = New Date(2025, 10, 8)
                                         f.btn_OK.PerformClick()
                                     End Sub)
            m.btn_絞込.PerformClick()

            Assert.Equal({New Date(2025, 10, 6), New Date(2025, 10, 9)}, range)
            Assert.Equal({"0", "0", "0", "1", "1", "", "1", "1", "0", ""}, Enumerable.Range(0, 10).Select(Function(r) CStr(m.sht_杭一覧(1, r).Value)))
            Assert.Contains(ListOf(s, "実績_側面下面", 3), Drawn(s))
            Assert.DoesNotContain(ListOf(s, "実績_側面下面", 8), Drawn(s))
            Assert.Contains(ListOf(s, "計画_側面下面_面", 8), Drawn(s))
        End Using
    End Sub

    Private Shared Function Values(sht As Sheet, col As Integer) As Decimal()
        Return Enumerable.Range(0, sht.MaxRows).Select(Function(r) CDec(sht(col, r).Value)).ToArray()
    End Function

    ''' <summary>Item choice, ±10, 中間値設定, digits-only min/max and 設定値を反映 into the settings and the view.</summary>
    <Fact>
    Public Sub ItemPanel_ChoiceStepsMiddleValuesAndApply()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y10")
            Dim sht = m.sht_項目1
            Dim oldList = ListOf(s, "実績_側面下面", 0)

            m.cbo_項目1.SelectedItem = m.ro_Items(0)
            Assert.Equal({0D, 27, 53, 80, 107, 133, 160}, Values(sht, 2))
            Assert.True(m.btn_更新.Enabled)
            ClickCell(sht, 4, 0)
            Pump(SystemInformation.DoubleClickTime + 100)
            ClickCell(sht, 4, 0)
            ClickCell(sht, 3, 6)
            Assert.Equal({20D, 27, 53, 80, 107, 133, 150}, Values(sht, 2))
            s.Answer = DialogResult.Yes
            m.btn_中間値設定.PerformClick()
            Assert.Equal({"確認: 中間値を等間隔に自動設定しますか？"}, s.Messages)
            Assert.Equal({20D, 42, 63, 85, 107, 128, 150}, Values(sht, 2))

            ' Stripes shown: the stripe item's minimum and maximum, typed (digits only) and stepped.
            m.m_YF_Model.設定.chk_縞非表示 = False
            m.cbo_項目2.SelectedItem = m.ro_Items(1)
            Assert.True(m.pnl_項目_sub.Visible)
            Dim max = m.m_YF_Model.設定.DataJaggedArray(1).Last().ItemValue
            Assert.Equal({"0", CStr(max)}, {m.txt_最小値2.Text, m.txt_最大値2.Text})
            FocusWindow(m)
            m.txt_最小値2.Focus()
            m.txt_最小値2.SelectAll()
            Xdo("type 1a-5")
            Assert.Equal("15", m.txt_最小値2.Text)
            m.btn_最大値2_Down.PerformClick()
            m.btn_最大値2_Down.PerformClick()

            m.btn_更新.PerformClick()
            Assert.Single(s.Messages)
            Assert.False(m.btn_更新.Enabled)
            With m.m_YF_Model.設定
                Assert.Equal(0, .表示項目切替_色)
                Assert.Equal({20D, 42, 63, 85, 107, 128, 150}, .DataJaggedArray(0).Select(Function(d) d.ItemValue))
                Assert.Equal(1, .表示項目切替_縞)
                Assert.Equal({15D, max - 20}, {.DataJaggedArray(1).First().ItemValue, .DataJaggedArray(1).Last().ItemValue})
                ' The view colours a value by the first threshold at or above it, red past 中間値1.
                Dim ds = .DataJaggedArray(0)
                Assert.Equal({ds(0), ds(0), ds(1), ds(5), ds(6), ds(6)}.Select(Function(d) Color.FromArgb(d.PileColor)),
                             {0D, 20, 21, 128, 129, 500}.Select(Function(v) m.PaintColor(v, ds)))
            End With
            Assert.NotEqual(oldList, ListOf(s, "実績_側面下面", 0))
            Assert.Contains(ListOf(s, "実績_側面下面", 0), Drawn(s))
        End Using
    End Sub

    ''' <summary>設定値を反映 refuses the same item twice and decreasing values, and applies nothing.</summary>
    <Fact>
    Public Sub ItemPanel_ApplyRefusesSameItemAndDecreasingValues()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y10e")
            m.m_YF_Model.設定.chk_縞非表示 = False
            ' The defaults give both items 回転トルク; with stripes shown that is refused.
            Assert.Equal(m.cbo_項目1.Text, m.cbo_項目2.Text)
            m.sht_項目1(2, 1).Value = 8
            m.btn_更新.PerformClick()
            Assert.Equal({"エラー: 同じ項目が選択されています。"}, s.Messages)

            m.cbo_項目1.SelectedItem = m.ro_Items(0)
            m.cbo_項目2.SelectedItem = m.ro_Items(1)
            m.sht_項目1(2, 2).Value = 100
            m.txt_最小値2.Text = "900"
            m.txt_最大値2.Text = "800"
            m.btn_更新.PerformClick()
            Assert.Equal("エラー: 流量, 羽根切回数の値の設定が不適切です。", s.Messages(1))
            Assert.True(m.btn_更新.Enabled)
            Assert.Equal(53D, m.m_YF_Model.設定.DataJaggedArray(0)(2).ItemValue)
            Assert.Equal(0D, m.m_YF_Model.設定.DataJaggedArray(1)(0).ItemValue)
        End Using
    End Sub

    Private Shared Function TableOf(f As frm_DisplaySettings, tab As String) As usc_DisplaySettings
        Return f.tbc_設定.TabPages.Cast(Of TabPage)().First(Function(p) p.Text = tab).Controls.OfType(Of usc_DisplaySettings)().First()
    End Function

    ''' <summary>The detailed settings dialog edits items, tables and colours; OK applies them to the panel and the view.</summary>
    <Fact>
    Public Sub DetailedSettings_EditAndOkRebuildsView()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y11")
            Dim oldList = ListOf(s, "実績_側面下面", 0)
            s.Answer = DialogResult.Yes
            Dim opened As String = Nothing
            WhenShown(Of frm_DisplaySettings)(
                Sub(f)
                    opened = f.tbc_設定.SelectedTab.Text & " " & f.btn_最小流量計算.Visible
                    f.rdo_色_流量.Checked = True
                    f.chk_縞非表示.Checked = False
                    f.rdo_縞_羽根切.Checked = True
                    Dim flow = TableOf(f, "流量")
                    f.tbc_設定.SelectedTab = DirectCast(flow.Parent, TabPage)
                    Pump(100)
                    ' Row 3 (yellow) picked and its red taken away on the R slider.
                    ClickCell(flow.sht_設定, 1, 3)
                    ClickAt(f.trk_R, 1, f.trk_R.Height \ 2)
                    ' Insert a row above row 3, then delete it again.
                    ClickCell(flow.sht_設定, 5, 3)
                    Dim inserted = flow.sht_設定.MaxRows
                    ClickCell(flow.sht_設定, 6, 3)
                    opened &= " " & inserted & " " & flow.sht_設定.MaxRows
                    ' 最小流量計算 sets the lower limit, +10 the upper one, 中間値設定 the rest.
                    WhenShown(Of frm_CalcMinFlow)(Sub(c)
                                                      c.btn_計算.PerformClick()
                                                      c.btn_OK.PerformClick()
                                                  End Sub)
                    f.btn_最小流量計算.PerformClick()
                    ClickCell(flow.sht_設定, 4, 6)
                    f.btn_中間値設定.PerformClick()
                    ' 複写 copies the flow colours to 回転トルク.
                    WhenShown(Of frm_ColorCopy)(Sub(c)
                                                    c.clb_複写先.SetItemChecked(c.clb_複写先.Items.IndexOf("回転トルク"), True)
                                                    c.btn_OK.PerformClick()
                                                End Sub)
                    f.btn_複写.PerformClick()
                    ' The planned-pile colour loses its blue.
                    f.rdo_PlanColor.Checked = True
                    ClickAt(f.trk_B, 1, f.trk_B.Height \ 2)
                    f.btn_OK.PerformClick()
                End Sub)
            s.Call_("btn_設定_Click", Nothing, EventArgs.Empty)

            Assert.Equal("回転トルク False 8 7", opened)
            Assert.Equal({"確認: 中間値を等間隔に自動設定しますか？"}, s.Messages)
            With m.m_YF_Model.設定
                Assert.Equal({0, 1, False}, {.表示項目切替_色, .表示項目切替_縞, .chk_縞非表示})
                Assert.Equal({134D, 140, 146, 152, 158, 164, 170}, .DataJaggedArray(0).Select(Function(d) d.ItemValue))
                Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), .DataJaggedArray(0)(3).PileColor)
                Assert.Equal(.DataJaggedArray(0).Select(Function(d) d.PileColor), .DataJaggedArray(5).Select(Function(d) d.PileColor))
                Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), .PlanColor)
            End With
            ' The item panel and the legend follow the new settings; the view is rebuilt.
            Assert.Equal(m.ro_Items(0), m.cbo_項目1.SelectedItem)
            Assert.Equal({134D, 140, 146, 152, 158, 164, 170}, Values(m.sht_項目1, 2))
            Assert.Equal(Color.FromArgb(0, 255, 0).ToArgb(), m.sht_項目1(0, 3).BackColor.ToArgb())
            Assert.True(m.pnl_項目_sub.Visible)
            Assert.Equal(Color.FromArgb(255, 255, 0).ToArgb(), m.pic_計画杭.BackColor.ToArgb())
            Assert.False(m.btn_更新.Enabled)
            Assert.NotEqual(oldList, ListOf(s, "実績_側面下面", 0))
            Assert.Contains(ListOf(s, "実績_側面下面", 0), Drawn(s))
        End Using
    End Sub

    ''' <summary>項目初期化 restores values and colours; OK refuses the same item twice and decreasing values;
    ''' 最小流量計算 refuses a non-positive input; キャンセル applies nothing.</summary>
    <Fact>
    Public Sub DetailedSettings_ResetRefusalsAndCancel()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y11e")
            Dim torque = m.m_YF_Model.設定.DataJaggedArray(5).Select(Function(d) d.ItemValue).ToArray()
            Dim reset As Decimal() = Nothing
            Dim resetColour As Integer
            Dim stillOpen As Boolean
            Dim calc As String = Nothing
            WhenShown(Of frm_DisplaySettings)(
                Sub(f)
                    Dim flow = TableOf(f, "流量")
                    flow.sht_設定(2, 0).Value = 150
                    flow.sht_設定(0, 0).BackColor = Color.Black
                    f.btn_項目初期化.PerformClick()
                    reset = Values(flow.sht_設定, 2)
                    resetColour = flow.sht_設定(0, 0).BackColor.ToArgb()
                    ' 項目初期化 chose 流量 for colour; stripes shown on 流量 too.
                    f.chk_縞非表示.Checked = False
                    f.rdo_縞_流量.Checked = True
                    f.btn_OK.PerformClick()
                    f.rdo_縞_羽根切.Checked = True
                    flow.sht_設定(2, 1).Value = 500
                    f.btn_OK.PerformClick()
                    stillOpen = f.Visible
                    f.tbc_設定.SelectedTab = DirectCast(flow.Parent, TabPage)
                    WhenShown(Of frm_CalcMinFlow)(Sub(c)
                                                      c.txt_杭径.Text = ""
                                                      c.btn_計算.PerformClick()
                                                      c.txt_杭径.Text = "1200"
                                                      c.txt_水セメント比.Text = "-5"
                                                      c.btn_計算.PerformClick()
                                                      calc = c.txt_最小流量.Text
                                                      c.btn_キャンセル.PerformClick()
                                                  End Sub)
                    f.btn_最小流量計算.PerformClick()
                    f.btn_キャンセル.PerformClick()
                End Sub)
            s.Call_("btn_設定_Click", Nothing, EventArgs.Empty)

            Assert.Equal({0D, 27, 53, 80, 107, 133, 160}, reset)
            Assert.Equal(Color.Blue.ToArgb(), resetColour)
            Assert.True(stillOpen)
            Assert.Equal({"エラー: 同じ項目が選択されています。", "エラー: 流量の値の設定が不適切です。",
                          "エラー: 杭径に正の数値を入力してください。", "エラー: 水セメント比に正の数値を入力してください。"}, s.Messages)
            Assert.Equal("0", calc)
            With m.m_YF_Model.設定
                Assert.Equal({5, 5}, {.表示項目切替_色, .表示項目切替_縞})
                Assert.True(.chk_縞非表示)
                Assert.Equal(torque, .DataJaggedArray(5).Select(Function(d) d.ItemValue))
                Assert.Equal(27D, .DataJaggedArray(0)(1).ItemValue)
            End With
        End Using
    End Sub

    ''' <summary>その他色設定's OK sets the label and 1 m plane colours, and the view is drawn in them.</summary>
    <Fact>
    Public Sub OtherColours_OkRedrawsLabelsAndPlanes()
        Using s As New YfindSession()
            Dim m = OpenSample(s, "y12")
            Dim green = Color.FromArgb(0, 255, 0)
            Dim magenta = Color.FromArgb(255, 0, 255)
            ' Pixels of the view within a small distance of the colour (texture filtering blends edges).
            Dim count = Function(c As Color) As Integer
                            Pump(300)
                            Using img As New Bitmap(m.glc_3D.Width, m.glc_3D.Height), g = Graphics.FromImage(img)
                                g.CopyFromScreen(m.glc_3D.PointToScreen(Point.Empty), Point.Empty, img.Size)
                                Dim n = 0
                                For y = 0 To img.Height - 1 Step 2
                                    For x = 0 To img.Width - 1 Step 2
                                        Dim p = img.GetPixel(x, y)
                                        If Math.Abs(CInt(p.R) - c.R) + Math.Abs(CInt(p.G) - c.G) + Math.Abs(CInt(p.B) - c.B) <= 20 Then n += 1
                                    Next
                                Next
                                Return n
                            End Using
                        End Function
            Assert.Equal({0, 0}, {count(green), count(magenta)})

            WhenShown(Of frm_Colors)(Sub(f)
                                         Dim slide = Sub(trk As TrackBar, right As Boolean) ClickAt(trk, If(right, trk.Width - 2, 1), trk.Height \ 2)
                                         f.rdo_NumberColor.Checked = True
                                         slide(f.trk_R, False)
                                         slide(f.trk_G, True)
                                         slide(f.trk_B, False)
                                         f.rdo_PlaneColor2.Checked = True
                                         slide(f.trk_R, True)
                                         slide(f.trk_G, False)
                                         slide(f.trk_B, True)
                                         f.btn_OK.PerformClick()
                                     End Sub)
            s.Call_("btn_色設定_Click", Nothing, EventArgs.Empty)

            Assert.Equal({green.ToArgb(), magenta.ToArgb()}, {m.m_YF_Model.設定.NumberColor, m.m_YF_Model.設定.PlaneColor2})
            Assert.True(count(green) > 0, "label pixels")
            Assert.True(count(magenta) > 0, "plane pixels")
        End Using
    End Sub

End Class
