Imports System.Drawing.Printing
Imports System.Reflection
Imports System.Runtime.ExceptionServices
Imports C1.Win.Ribbon
Imports YFIND

''' <summary>Save, print, image export, clipboard, version and file information, pile information.</summary>
Public Class OutputTests : Implements IDisposable

    ''' <summary>
    ''' The warning each refused output is expected to report; the pending-settings test compares
    ''' the session's messages against three copies of it.
    ''' </summary>
    Private Const Pending As String = "警告: 「設定値を反映」ボタンを押して、一旦表示を更新してください。"
    ''' <summary>
    ''' Holds only the first exception raised inside a dialog callback, because If(_failure, ex)
    ''' keeps an earlier one. Rethrow later raises it on the test thread.
    ''' </summary>
    Private _failure As Exception
    ''' <summary>
    ''' Every timer that WhenShown creates, so that Dispose can also stop one still polling for a
    ''' dialog that never appeared.
    ''' </summary>
    Private ReadOnly _timers As New List(Of Timer)

    ''' <summary>
    ''' Each test instance starts from UseTempHome, and StartTests.WriteYfindz writes its .yfindz
    ''' files into the directory that call returns.
    ''' </summary>
    Public Sub New()
        UseTempHome()
    End Sub

    ''' <summary>Stops the dialog answers this test left waiting.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' Disposing a Windows Forms timer also stops it, so no leftover WhenShown action fires
        ' after the test has finished.
        _timers.ForEach(Sub(t) t.Dispose())
    End Sub

    ''' <summary>The sample under a site name of its own, so display settings saved per site stay apart.</summary>
    Private Shared Function Model(site As String) As YFIND_Model.YFIND
        ' Starts from YfindSession.Sample and changes only 現場名. The site name is what the default
        ' save and export names below end with, as in "^\d{14}_名前試験$".
        Dim m = YfindSession.Sample()
        m.現場.現場名 = site
        Return m
    End Function

    ''' <summary>
    ''' First throws when no descendant button has exactly this text. Inside a WhenShown action,
    ''' that failure cancels the dialog and is raised later by Rethrow.
    ''' </summary>
    Private Shared Sub Press(f As Form, text As String)
        Descendants(f).OfType(Of Button).First(Function(b) b.Text = text).PerformClick()
    End Sub

    ''' <summary>
    ''' Runs the action once on the first shown form that matches, from a timer tick (a modal dialog
    ''' blocks the test thread). A failure in it cancels the dialog and is thrown by Rethrow.
    ''' </summary>
    Private Sub WhenShown(match As Func(Of Form, Boolean), act As Action(Of Form))
        ' Polls every 100 ms for a matching form. Once one is found the timer stops for good, so
        ' each call answers a single dialog.
        Dim t As New Timer With {.Interval = 100}
        _timers.Add(t)
        AddHandler t.Tick, Sub()
                               ' Requires Visible, so a form that exists but is not shown yet, or
                               ' is already hidden, is not acted on.
                               Dim f = Application.OpenForms.Cast(Of Form).FirstOrDefault(Function(x) x.Visible AndAlso match(x))
                               If f Is Nothing Then Return
                               ' Stopped before act runs, so a later tick cannot re-enter the
                               ' action while act is still busy with the dialog or with nested
                               ' dialogs it opens.
                               t.Stop()
                               Try
                                   act(f)
                               Catch ex As Exception
                                   ' Setting DialogResult on a modal form closes it. That returns
                                   ' control to the click that opened it, so the test can go on to
                                   ' Rethrow instead of hanging.
                                   _failure = If(_failure, ex)
                                   f.DialogResult = DialogResult.Cancel
                               End Try
                           End Sub
        ' The timer has to be running before the click that opens the modal dialog, because that
        ' click only returns once the dialog has closed.
        t.Start()
    End Sub

    Private Sub Rethrow()
        ' Capture rethrows the stored exception with its original stack trace rather than one
        ' starting here.
        If _failure IsNot Nothing Then ExceptionDispatchInfo.Capture(_failure).Throw()
    End Sub

    ''' <summary>Answers Mono's save dialog through its own controls: notes the proposed name, then saves as the path or cancels.</summary>
    Private Sub SaveDialog(proposed As List(Of String), saveAs As String)
        ' Matches the dialog by its caption "Save As".
        WhenShown(Function(f) f.Text = "Save As",
                  Sub(f)
                      ' The exact-type check leaves out ComboBox subclasses. Of the plain combo
                      ' boxes, the first with the editable DropDown style is taken as the
                      ' file-name box.
                      Dim name = Descendants(f).OfType(Of ComboBox).First(Function(c) c.GetType() Is GetType(ComboBox) AndAlso c.DropDownStyle = ComboBoxStyle.DropDown)
                      ' Records the name the program proposed before it is overwritten, so tests
                      ' can check the default name.
                      proposed.Add(name.Text)
                      If saveAs Is Nothing Then
                          Press(f, "Cancel")
                      Else
                          name.Text = saveAs
                          Press(f, "Save")
                      End If
                  End Sub)
    End Sub

    ''' <summary>Whether the image shows the view: a good share of it differs from its background corner.</summary>
    Private Shared Function HoldsView(img As Image) As Boolean
        ' Copies into a new Bitmap so GetPixel works whatever kind of Image was passed in.
        Using bmp As New Bitmap(img)
            ' Takes the bottom-right pixel as the background colour.
            Dim bg = bmp.GetPixel(bmp.Width - 1, bmp.Height - 1)
            Dim total = 0, differ = 0
            ' Samples every fourth column and every fourth row, which is about one pixel in
            ' sixteen.
            For x = 0 To bmp.Width - 1 Step 4
                For y = 0 To bmp.Height - 1 Step 4
                    Dim c = bmp.GetPixel(x, y)
                    total += 1
                    ' Sums the four channel differences and counts a pixel as differing above 60.
                    ' For example, against a background of (211,211,211,255), the pixel
                    ' (255,0,0,255) gives 44+211+211+0 = 466.
                    If Math.Abs(CInt(c.R) - bg.R) + Math.Abs(CInt(c.G) - bg.G) + Math.Abs(CInt(c.B) - bg.B) + Math.Abs(CInt(c.A) - bg.A) > 60 Then differ += 1
                Next
            Next
            ' More than 1% of the samples must differ. A 400×300 image gives 100×75 = 7500
            ' samples, so at least 76 of them must differ.
            Return differ > total \ 100
        End Using
    End Function

    <Fact>
    Public Sub SaveYfindz_WritesTheCurrentSettingsAndSid_AndReopensTheSame()
        ' Writes the sample model as save.yfindz into the temporary home and opens it below.
        Dim opened = StartTests.WriteYfindz(Model("保存試験"), "save")
        ' The target is given without an extension; the check below reads it back with ".yfindz"
        ' added.
        Dim saved = Path.Combine(Path.GetDirectoryName(opened), "save_copy")
        Dim sid As String
        Using s As New YfindSession()
            s.OpenFile(opened)
            Dim m = s.Main
            ' Changes one display setting and one value, then presses 更新 to apply them. Without
            ' that click the save would be refused as pending, as
            ' Outputs_RefusedWhileSettingsArePending shows.
            m.RibbonCheckBox鏡面反射.Checked = False
            m.sht_項目1(2, 1).Value = 9
            m.btn_更新.PerformClick()
            Dim proposed As New List(Of String)
            ' Registered before the ribbon click, because the save dialog is modal and the click
            ' blocks until it closes.
            SaveDialog(proposed, saved)
            ClickItem(m.RibbonToggleButtonyfindzファイル出力)
            Rethrow()
            ' save_2 is the first free _N beside save.yfindz.
            Assert.Equal({"save_2"}, proposed)
            Assert.Equal({"確認: 保存しました。"}, s.Messages)
            ' The toggle button must be released again once the save is done.
            Assert.False(m.RibbonToggleButtonyfindzファイル出力.Pressed)
            ' Read while the session is still open so it can be compared with the SID stored in
            ' the written file.
            sid = CStr(s.Call_("Get_SID"))
        End Using

        Dim written = StartTests.ReadYfindz(saved & ".yfindz")
        Assert.False(written.設定.chk_鏡面反射)
        ' The 9 typed into cell (2,1) of sht_項目1 is found at index 1 of the jagged-array entry
        ' picked by 表示項目切替_色.
        Assert.Equal(9D, written.設定.DataJaggedArray(written.設定.表示項目切替_色)(1).ItemValue)
        ' S-1-5-21- is the prefix of a Windows account SID.
        Assert.StartsWith("S-1-5-21-", sid)
        Assert.Equal(sid, written.設定.SID)
        ' All ten piles of the sample are written.
        Assert.Equal(10, written.杭.Count)
        ' Pass and fail by name, as the opened file has them.
        Dim json = StartTests.ReadYfindzJson(saved & ".yfindz")
        Assert.Contains("""合否判定_総合"":""合格""", json)
        Assert.Contains("""合否判定_総合"":""不合格""", json)

        Using s As New YfindSession()
            ' Reopening the saved file gives no messages at all: no version warning and no error.
            s.OpenFile(saved & ".yfindz")
            Assert.Empty(s.Messages)
            Assert.Equal(10, s.Main.sht_杭一覧.MaxRows)
            ' Column 20 shows ○, × and blank for piles 0, 2 and 7, as StartTests expects for the
            ' original sample.
            Assert.Equal({"○", "×", ""}, {s.Main.sht_杭一覧(20, 0).Text, s.Main.sht_杭一覧(20, 2).Text, s.Main.sht_杭一覧(20, 7).Text})
            Assert.False(s.Main.RibbonCheckBox鏡面反射.Checked)
            Assert.Equal(9D, CDec(s.Main.sht_項目1(2, 1).Value))
        End Using
    End Sub

    ''' <summary>The proposed name: the next free _N beside the opened file, else the time and the site (when it makes a file name).</summary>
    <Fact>
    Public Sub SaveYfindz_DefaultName()
        Dim opened = StartTests.WriteYfindz(Model("名前試験"), "named")
        ' An empty named_2.yfindz takes the _2 slot, so the proposal has to skip to named_3.
        IO.File.WriteAllText(Path.Combine(Path.GetDirectoryName(opened), "named_2.yfindz"), "")
        Dim proposed As New List(Of String)
        Using s As New YfindSession()
            s.OpenFile(opened)
            ' Passing Nothing cancels the dialog, and cancelling must produce no message.
            SaveDialog(proposed, Nothing)
            ClickItem(s.Main.RibbonToggleButtonyfindzファイル出力)
            Assert.Empty(s.Messages)
        End Using
        ' Sessions built with Open(model) have no file beside them, so the name is a 14-digit time
        ' plus the site. "A/B" contains a slash, so only the time is expected for it.
        For Each site In {"名前試験", "A/B"}
            Using s As New YfindSession()
                s.Open(Model(site))
                SaveDialog(proposed, Nothing)
                ClickItem(s.Main.RibbonToggleButtonyfindzファイル出力)
            End Using
        Next
        Rethrow()
        ' proposed fills in order: index 0 comes from the opened file, index 1 from 名前試験 and index
        ' 2 from A/B.
        Assert.Equal("named_3", proposed(0))
        Assert.Matches("^\d{14}_名前試験$", proposed(1))
        Assert.Matches("^\d{14}$", proposed(2))
    End Sub

    ''' <summary>Save, print and image export refuse while edited settings wait for 設定値を反映.</summary>
    <Fact>
    Public Sub Outputs_RefusedWhileSettingsArePending()
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("保留試験"), "pending"))
            Dim m = s.Main
            ' Moves to the next item, wrapping back to 0 after the last. The edit is left
            ' unapplied, which the enabled 更新 button confirms.
            m.cbo_項目1.SelectedIndex = (m.cbo_項目1.SelectedIndex + 1) Mod m.cbo_項目1.Items.Count
            Assert.True(m.btn_更新.Enabled)
            Dim dialogs = 0
            ' Counts any modal form except a message box, so any save, print or export dialog that
            ' opened would make the count non-zero.
            WhenShown(Function(f) f.Modal AndAlso f.GetType().Name <> "MessageBoxForm", Sub(f)
                                                                                            dialogs += 1
                                                                                            f.DialogResult = DialogResult.Cancel
                                                                                        End Sub)
            For Each item In {m.RibbonToggleButtonyfindzファイル出力, m.RibbonToggleButton印刷, m.RibbonToggleButton画像ファイル出力}
                ClickItem(item)
                ' Gives a dialog time to appear before the next item. The timer answers only the
                ' first match, which is enough to fail the count.
                Pump(200)
                Assert.False(item.Pressed)
            Next
            Assert.Equal(0, dialogs)
            Assert.Equal({Pending, Pending, Pending}, s.Messages)
        End Using
    End Sub

    ''' <summary>Starts CUPS and its PDF queue when they are not running (.ci/run installs cups and printer-driver-cups-pdf).</summary>
    Private Shared Sub StartPdfPrinter()
        ' lpstat -r prints "scheduler is running" only when cupsd is up.
        If Not Run("lpstat", "-r").StartsWith("scheduler is running") Then
            ' cupsd started without options puts itself in the background; the next line then
            ' polls until the scheduler answers.
            Run("cupsd", "")
            Assert.True(PumpUntil(Function() Run("lpstat", "-r").StartsWith("scheduler is running")))
        End If
        ' When no PDF device is listed, adds an enabled queue named PDF that uses the cups-pdf
        ' backend and its PPD.
        If Not Run("lpstat", "-v").Contains("PDF") Then Run("lpadmin", "-p PDF -E -v cups-pdf:/ -P /usr/share/ppd/cups-pdf/CUPS-PDF_opt.ppd")
        ' Makes PDF the default destination, so OK in the print dialog sends the job there.
        Run("lpadmin", "-d PDF")
    End Sub

    Private Shared Function Run(exe As String, args As String) As String
        ' Both output streams are redirected and returned together, so the checks above also see
        ' error text.
        Using p = Process.Start(New ProcessStartInfo(exe, args) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True})
            Dim out = p.StandardOutput.ReadToEnd() & p.StandardError.ReadToEnd()
            p.WaitForExit()
            Return out
        End Using
    End Function

    ''' <summary>The page as the preview draws it, and the bounds of what is not white on it.</summary>
    Private Shared Function Ink(doc As PrintDocument, ByRef page As Size) As Rectangle
        ' Swaps in a PreviewPrintController so that Print renders pages to images instead of a
        ' printer, and restores the previous controller afterwards.
        Dim old = doc.PrintController
        Dim ctl As New PreviewPrintController()
        doc.PrintController = ctl
        doc.Print()
        doc.PrintController = old
        ' Only the first rendered page is measured.
        Using bmp = CType(ctl.GetPreviewPageInfo()(0).Image, Bitmap)
            page = bmp.Size
            ' Starts with an inverted box, so the first non-white pixel sets all four edges.
            Dim l = bmp.Width, t = bmp.Height, r = -1, b = -1
            For x = 0 To bmp.Width - 1
                For y = 0 To bmp.Height - 1
                    Dim c = bmp.GetPixel(x, y)
                    ' A pixel counts as paper when all three channels are 240 or above.
                    If c.R < 240 OrElse c.G < 240 OrElse c.B < 240 Then
                        l = Math.Min(l, x) : t = Math.Min(t, y) : r = Math.Max(r, x) : b = Math.Max(b, y)
                    End If
                Next
            Next
            ' FromLTRB takes exclusive right and bottom edges, hence the +1. A blank page gives a
            ' rectangle of negative width.
            Return Rectangle.FromLTRB(l, t, r + 1, b + 1)
        End Using
    End Function

    <Fact>
    Public Sub Print_PreviewFitsTheViewInsideTheMargins_PageSettingsApply_AndPrints()
        StartPdfPrinter()
        ' Counts the completed PDF jobs before printing, so the last check can wait for exactly
        ' one more.
        Dim jobs = Run("lpstat", "-W completed -o PDF").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("印刷試験"), "print"))
            ' A grey background shows the whole captured picture on the white page.
            s.Main.m_YF_Model.設定.ClearColor = Color.LightGray.ToArgb()
            ' Redraws the 3D view so the grey background is part of the picture that gets printed.
            s.Main.glc_3D.Refresh()
            Dim page1, page2 As Size, ink1, ink2 As Rectangle, paper As String = Nothing, maxLeft As Decimal
            ' The nested WhenShown calls are registered from inside this callback, because each
            ' button pressed on the preview opens another modal dialog.
            WhenShown(Function(f) TypeOf f Is PrintPreviewForm,
                      Sub(f)
                          Dim frm = DirectCast(f, PrintPreviewForm)
                          ink1 = Ink(frm.Document, page1)
                          WhenShown(Function(g) TypeOf g Is PrintPreviewFormSetting,
                                    Sub(g)
                                        Dim st = DirectCast(g, PrintPreviewFormSetting)
                                        paper = st.cbo_用紙サイズ.Text
                                        st.rdo_向き_縦.Checked = True
                                        ' A top margin of 50, which the assertions below read as
                                        ' millimetres.
                                        st.nud_余白_上.Value = 50
                                        st.btn_OK.PerformClick()
                                    End Sub)
                          frm.btn_ページ設定.PerformClick()
                          ' Rendered again after the settings dialog has closed, so ink2 reflects
                          ' portrait orientation and the new margin.
                          ink2 = Ink(frm.Document, page2)
                          ' The system print dialog, titled "Print"; OK sends the job to the
                          ' default PDF queue.
                          WhenShown(Function(g) g.Text = "Print", Sub(g) Press(g, "OK"))
                          frm.btn_印刷.PerformClick()
                          ' The highest margin the box takes reads back into it when the settings open again.
                          For Each act As Action(Of PrintPreviewFormSetting) In {Sub(st As PrintPreviewFormSetting) st.nud_余白_左.Value = st.nud_余白_左.Maximum, Sub(st As PrintPreviewFormSetting) maxLeft = st.nud_余白_左.Value}
                              WhenShown(Function(g) TypeOf g Is PrintPreviewFormSetting, Sub(g)
                                                                                           act(DirectCast(g, PrintPreviewFormSetting))
                                                                                           DirectCast(g, PrintPreviewFormSetting).btn_OK.PerformClick()
                                                                                       End Sub)
                              frm.btn_ページ設定.PerformClick()
                          Next
                          ' Closing the preview ends the modal loop, so the ribbon click below
                          ' returns.
                          frm.btn_閉じる.PerformClick()
                      End Sub)
            ClickItem(s.Main.RibbonToggleButton印刷)
            Rethrow()
            Assert.Empty(s.Messages)
            ' Landscape A4 with 40/100 inch margins: the picture starts at the margin corner, stays
            ' inside the margins and fills their width or their height.
            Assert.Equal(New Size(1169, 827), page1)
            Assert.InRange(ink1.Left, 39, 41)
            Assert.InRange(ink1.Top, 39, 41)
            ' At least one of the gaps to the right or bottom margin is 0 or 1, meaning the
            ' picture fills the width or the height.
            Assert.InRange(Math.Min(page1.Width - 40 - ink1.Right, page1.Height - 40 - ink1.Bottom), 0, 1)
            Assert.True(ink1.Right <= page1.Width - 40 AndAlso ink1.Bottom <= page1.Height - 40)
            ' Portrait on the same paper, top margin 50 mm (197/100 inch).
            Assert.Equal("A4", paper)
            Assert.Equal(page1.Width, page2.Height)
            Assert.InRange(ink2.Left, 39, 41)
            ' 50 mm is 50/25.4 = 1.97 inches, so the ink should begin at about 197.
            Assert.InRange(ink2.Top, 196, 198)
            Assert.InRange(page2.Width - 40 - ink2.Right, 0, 1)
            Assert.Equal(127D, maxLeft)
        End Using
        ' Waits up to 60 s for the PDF queue to record one more completed job.
        Assert.True(PumpUntil(Function() Run("lpstat", "-W completed -o PDF").Split({vbLf}, StringSplitOptions.RemoveEmptyEntries).Length > jobs, 60000))
    End Sub

    ''' <summary>The format follows the extension typed; one the code does not list stays BMP.</summary>
    <Fact>
    Public Sub ExportImage_WritesTheViewInTheFormatOfTheExtension()
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("画像試験"), "image"))
            ' Exports go into the directory of the opened file, read from the private m_FilePath
            ' field.
            Dim dir = Path.GetDirectoryName(CStr(s.GetField("m_FilePath")))
            Dim proposed As New List(Of String)
            ' Matches exts by index; ".jpeg" at index 4 expects BMP.
            Dim formats = {Imaging.ImageFormat.Bmp, Imaging.ImageFormat.Jpeg, Imaging.ImageFormat.Tiff, Imaging.ImageFormat.Png, Imaging.ImageFormat.Bmp}
            Dim exts = {".bmp", ".jpg", ".tiff", ".png", ".jpeg"}
            For i = 0 To exts.Length - 1
                Dim target = Path.Combine(dir, "view" & exts(i))
                SaveDialog(proposed, target)
                ClickItem(s.Main.RibbonToggleButton画像ファイル出力)
                Rethrow()
                ' Reads the file through a MemoryStream built from its bytes, so the file is not
                ' held open while the image is checked.
                Using img = Image.FromStream(New MemoryStream(File.ReadAllBytes(target)))
                    Assert.Equal(formats(i).Guid, img.RawFormat.Guid)
                    ' The exported image has the pixel size of the 3D control.
                    Assert.Equal(s.Main.glc_3D.Size, img.Size)
                    Assert.True(HoldsView(img), exts(i))
                End Using
            Next
            Assert.Matches("^\d{14}_画像試験$", proposed(0))
            Assert.Empty(s.Messages)
        End Using
    End Sub

    <Fact>
    Public Sub CopyToClipboard_HoldsTheView()
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("複写試験"), "copy"))
            ClickItem(s.Main.RibbonToggleButtonクリップボードコピー)
            Assert.Empty(s.Messages)
            Assert.True(Clipboard.ContainsImage())
            ' Mono's clipboard keeps the image object itself (and hands no image back through X).
            Dim x11 = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms", True)
            Dim data = x11.GetField("Clipboard", BindingFlags.Static Or BindingFlags.NonPublic).GetValue(Nothing)
            ' GetImage is looked up with both public and non-public flags.
            Dim img = CType(data.GetType().GetMethod("GetImage", BindingFlags.Instance Or BindingFlags.NonPublic Or BindingFlags.Public).Invoke(data, Nothing), Image)
            Assert.Equal(s.Main.glc_3D.Size, img.Size)
            Assert.True(HoldsView(img))
        End Using
    End Sub

    <Fact>
    Public Sub VersionDialog_ShowsTheProgramsAssemblyAttributes()
        ' The assembly that defines frm_main supplies the expected version and description.
        Dim asm = GetType(frm_main).Assembly
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("版試験"), "version"))
            Dim texts As String() = Nothing
            WhenShown(Function(f) TypeOf f Is frm_Version, Sub(f)
                                                             Dim v = DirectCast(f, frm_Version)
                                                             texts = {v.lbl_ProductName.Text, v.lbl_Version.Text, v.lbl_Copyright.Text, v.lbl_CompanyName.Text, v.lbl_Description.Text}
                                                             v.btn_OK.PerformClick()
                                                         End Sub)
            ClickItem(s.Main.RibbonButtonバージョン情報)
            Rethrow()
            Assert.Equal({"製品名：Y-FIND",
                          "アプリケーションバージョン：" & asm.GetName().Version.ToString(),
                          "著作権：",
                          "会社名：",
                          "説明" & asm.GetCustomAttribute(Of AssemblyDescriptionAttribute)().Description}, texts)
        End Using
    End Sub

    <Fact>
    Public Sub FileInformationDialog_ShowsTheFilesMetadata()
        Using s As New YfindSession()
            s.OpenFile(StartTests.WriteYfindz(Model("情報試験"), "fileinfo"))
            ' The labels themselves are kept, so both their text and their Right edges can be read
            ' after the dialog closes.
            Dim labels As Label() = Nothing, width = 0
            WhenShown(Function(f) TypeOf f Is frm_FileVersion, Sub(f)
                                                                 Dim v = DirectCast(f, frm_FileVersion)
                                                                 labels = {v.lbl_ApplicationName, v.lbl_ApplicationVersion, v.lbl_FormatVersion, v.lbl_OutputDatetime}
                                                                 width = v.Width
                                                                 v.btn_OK.PerformClick()
                                                             End Sub)
            ClickItem(s.Main.RibbonButtonファイル情報)
            Rethrow()
            Assert.Equal({"アプリケーション名：GI施工管理装置", "アプリケーションバージョン：1.4.2", "フォーマットバージョン：2.0", "ファイル生成日時：2025/10/09 17:45:12"},
                         labels.Select(Function(l) l.Text))
            ' The dialog width is expected to be the rightmost label edge plus 25.
            Assert.Equal(labels.Max(Function(l) l.Right) + 25, width)
        End Using
    End Sub

    ''' <summary>
    ''' Developer tab: the pile table, and after leaving a pile's 確認 cell its depth table, whose colours
    ''' are those of the first threshold at or above the value (the upper limit's above the last middle value).
    ''' </summary>
    <Fact>
    Public Sub PileInformation_ShowsValuesReachRatesAndThresholdColours()
        Settings.CreateSettingFolder()
        ' Saving 杭情報確認 = True is what makes the developer tab visible. The Finally block saves
        ' default settings again, so other tests do not inherit it.
        Settings.Save(New Settings With {.杭情報確認 = True})
        Try
            Using s As New YfindSession()
                Dim onePile = Model("杭情報試験")
                ' Removes piles 1 to 9, leaving only the first; 更新 is later checked with that
                ' single pile.
                onePile.杭.RemoveRange(1, 9)
                s.OpenFile(StartTests.WriteYfindz(onePile, "pileinfo"))
                Assert.True(s.Main.RibbonTab開発者用.Visible)
                ClickItem(s.Main.RibbonButton杭情報確認)
                Dim f = s.Main.f_PileInfo
                ' The pile table fills asynchronously, so the test waits until it has its one row.
                Assert.True(PumpUntil(Function() f.sht_Pile.MaxRows = 1))
                Assert.Equal({"A棟", "No.1", "3.0"}, {f.sht_Pile(0, 0).Text, f.sht_Pile(1, 0).Text, f.sht_Pile(2, 0).Text})
                Assert.Equal(40D, CDec(f.sht_Pile(3, 0).Value))

                ' Entering column 4 and then moving away from it is what fills the depth table
                ' below.
                f.sht_Pile.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(4, 0)
                f.sht_Pile.CellPosition = New GrapeCity.Win.ElTabelleSheet.Position(0, 0)
                Pump(200)
                Dim info = f.sht_Info
                Assert.Equal("号棟：A棟　杭番：No.1", f.lbl_号棟杭番.Text)
                ' Row 0 is the empty dig (0 to 1.2 m); row 1 is 1.2 to 1.3 m, row 4 is 1.5 to 1.6 m.
                Assert.Equal({"0", "1.2", "空掘"}, {info(0, 0).Text, info(1, 0).Text, info(10, 0).Text})
                Assert.Equal({"1.2", "1.3", "186.8", "100", "14", "35"}, {info(0, 1).Text, info(1, 1).Text, info(2, 1).Text, info(3, 1).Text, info(10, 1).Text, info(11, 1).Text})
                ' Flow 186.8 lies above 中間値1 (133): the upper limit's colour. Torque 14 lies in (13, 20]: 中間値3's colour.
                Assert.Equal(f.sht_流量(0, 6).BackColor.ToArgb(), info(5, 1).BackColor.ToArgb())
                Assert.Equal(f.sht_回転トルク(0, 3).BackColor.ToArgb(), info(13, 1).BackColor.ToArgb())
                Assert.Equal("12.8", info(10, 4).Text)
                Assert.Equal(f.sht_回転トルク(0, 2).BackColor.ToArgb(), info(13, 4).BackColor.ToArgb())

                ' 更新 reads the list again and shows the same pile, also when it is the only one.
                f.btn_更新.PerformClick()
                Assert.Equal("号棟：A棟　杭番：No.1", f.lbl_号棟杭番.Text)
                Assert.Equal("12.8", f.sht_Info(10, 4).Text)
            End Using
        Finally
            ' Runs even when an assertion fails, so the next test starts with default settings.
            Settings.Save(New Settings())
        End Try
    End Sub

End Class
