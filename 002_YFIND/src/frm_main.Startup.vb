' Startup and settings plumbing for the main 3D pile viewer form. MainFormLoading drives startup
' behind the splash screen: data and settings initialisation, then SettingFileOfData_Load, then GL
' control and camera setup, and finally it re-enables the UI through SetEnabled_Loading. Two
' settings stores are kept. m_Stg holds the user's theme and ribbon layout. m_YF_Model.設定 holds
' the per-file display options and the colour scale, and SettingFileOfData_Load fills it from the
' file or from defaults. SettingFile_Save writes both stores back, via SettingFile_Save_Ribbon.
' SetEnabled_SelectionMode backs up the camera and pile visibility state when selection starts and
' restores it when selection ends, so its False call must come before its True call.
Imports GrapeCity.Win.ElTabelleSheet.SheetView
Imports C1.Win.Ribbon
Imports CalmeZo
Imports YFIND_Model.YFINDSettings

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm
#Region "初期処理"

#Region "Main・Load関連"

    ''' <summary>
    ''' Runs the whole startup sequence with the splash screen visible, and leaves the form usable
    ''' once it finishes.
    ''' </summary>
    Private Sub MainFormLoading(Optional fileName As String = "")
        System.Threading.Thread.Sleep(30)

        f_Splash.ProgressUpdate(0, 1, 2, 1) 'スプラッシュ画面や値の初期化処理(1)
        ' Pile data and settings are initialised before SettingFileOfData_Load, which reads
        ' m_YF_Model.設定 and fills the ribbon controls from it.
        Initialize_PileDatas()
        Initialize_Setting()
        SettingFileOfData_Load() '設定ファイルの読み込み(1)・・・兼用項目
        DrawGradation() 'グラデーション描画
        f_Splash.ProgressUpdate(1, 1, 2, 1)

        f_Splash.ProgressUpdate(2, 3, 4, 2)
        System.Threading.Thread.Sleep(30)
        f_Splash.ProgressUpdate(0, sht_杭一覧.MaxRows, 3, 1) '杭一覧の読み込み(1)
        ' The GL control and the camera are set up before the Paint handler is attached, so the
        ' first paint through glc_3D_Paint sees an initialised view.
        glc_3D_Initialize() 'GLコントロール初期処理(1)
        Camera_Initialize() 'カメラ初期処理(1)
        glc_3D.Invalidate()
        AddHandler glc_3D.Paint, AddressOf glc_3D_Paint
        f_Splash.ProgressUpdate(3, 3, 4, 2)
        System.Threading.Thread.Sleep(100)
        f_Splash.Hide()
        f_Splash.Height = f_Splash.Height + (f_Splash.prg_Load2.Bottom - f_Splash.btn_キャンセル.Bottom) 'WPFでprg_Load2をもう少し下に移動したいがわからないため、緊急の対処としてこの方法を

        '仕上げ
        BringToFront()
        ' Closing steps: the default cursor comes back and btn_更新 starts disabled.
        Cursor = Cursors.Default
        btn_更新.Enabled = False

        ' In YLINK mode (m_e_ylink present with YLINKMode set) the form opens maximised; otherwise
        ' it opens in the normal state.
        Dim isYlinkWindowState As Boolean = (m_e_ylink IsNot Nothing AndAlso m_e_ylink.YLINKMode)
        Me.WindowState = If(isYlinkWindowState, FormWindowState.Maximized, FormWindowState.Normal)

        ' Undoes the loading lock-out: the panel, QAT, every ribbon tab, the list panel and the GL
        ' control are re-enabled, then m_NowLoading is cleared.
        SetEnabled_Loading(True)
        m_NowLoading = False
    End Sub

#End Region
#Region "設定ファイル(ユーザー)の読み込みと保存"

    ''' <summary>
    ''' Loads the per-user settings into m_Stg and applies them to the developer tab, the theme and
    ''' the ribbon/QAT layout. If anything throws, those controls fall back to hidden, empty or
    ''' unminimised values instead.
    ''' </summary>
    Private Sub SettingFileOfUser_Load()
        Try
            m_Stg = Settings.Load() '設定ファイル読み込み
            RibbonTab開発者用.Visible = m_Stg.杭情報確認
            RibbonComboBoxテーマ.Text = m_Stg.Theme
            C1ThemeController1.Theme = m_Stg.Theme
            C1Ribbon_Main.Minimized = m_Stg.C1Ribbon_Main_Minimized
            C1Ribbon_Main.Qat.BelowRibbon = m_Stg.C1Ribbon_Main_QAT_BelowRibbon
            ' The QAT is rebuilt from scratch. Only saved names that GetItemByName still resolves
            ' are added back, so names the ribbon no longer has are dropped without error.
            C1Ribbon_Main.Qat.Items.Clear()
            If m_Stg.C1Ribbon_Main_QAT_Items IsNot Nothing Then
                For Each itemName In m_Stg.C1Ribbon_Main_QAT_Items.Where(Function(name2) C1Ribbon_Main.GetItemByName(name2) IsNot Nothing)
                    C1Ribbon_Main.Qat.Items.Add(C1Ribbon_Main.GetItemByName(itemName))
                Next
            End If
        Catch ex As Exception
            RibbonTab開発者用.Visible = False
            RibbonComboBoxテーマ.Text = ""
            C1ThemeController1.Theme = ""
            C1Ribbon_Main.Minimized = False
            C1Ribbon_Main.Qat.BelowRibbon = False
            C1Ribbon_Main.Qat.Items.Clear()
        End Try

    End Sub

#End Region
#Region "設定ファイル(データ：杭データにより変わる項目)の読み込みと保存"

    ''' <summary>設定ファイル(データ)の読み込み処理 ファイルを開く毎に実行するため7/18書き換え&追加</summary>
    Private Sub SettingFileOfData_Load()
        ' Both combo boxes get the same three entries before the Try. This way the catch branch
        ' can still select 回転トルク in either list.
        cbo_項目1.Items.Clear()
        cbo_項目2.Items.Clear()
        cbo_項目1.Items.Add(ro_Items(表示項目.流量))
        cbo_項目2.Items.Add(ro_Items(表示項目.流量))
        cbo_項目1.Items.Add(ro_Items(表示項目.羽根切回数))
        cbo_項目2.Items.Add(ro_Items(表示項目.羽根切回数))
        cbo_項目1.Items.Add(ro_Items(表示項目.回転トルク))
        cbo_項目2.Items.Add(ro_Items(表示項目.回転トルク))

        Try

            ' 設定 is loaded only when the model does not already have one. A Nothing result is
            ' turned into an exception so that it falls into the catch branch and gets the
            ' defaults.
            If m_YF_Model.設定 Is Nothing Then
                m_YF_Model.設定 = YFIND_Model.YFINDSettings.Load(m_YF_Model)
                If m_YF_Model.設定 Is Nothing Then Throw New Exception
            End If

            RibbonCheckBox方位記号を表示.Checked = m_YF_Model.設定.chk_方位記号描画
            RibbonCheckBox区分を表示.Checked = m_YF_Model.設定.chk_号棟描画
            RibbonCheckBox杭番を表示.Checked = m_YF_Model.設定.chk_杭番描画
            RibbonCheckBox空堀部表示.Checked = m_YF_Model.設定.chk_空掘部分描画
            RibbonCheckBox合否表示.Checked = m_YF_Model.設定.chk_合否判定描画
            RibbonCheckBoxワイヤーフレーム.Checked = m_YF_Model.設定.chk_ワイヤーフレーム描画
            RibbonCheckBox1m毎に深度を表示.Checked = m_YF_Model.設定.chk_水平面描画
            RibbonCheckBox立体表示.Checked = m_YF_Model.設定.chk_立体表示
            RibbonCheckBox鏡面反射.Checked = m_YF_Model.設定.chk_鏡面反射
            RibbonCheckBox計画深度部表示.Checked = m_YF_Model.設定.chk_計画未達
            ' Saved trackbar values are clamped into the control's Minimum..Maximum range. For
            ' example, if the range were 1..10, a stored 15 becomes 10 and a stored 0 becomes 1.
            RibbonTrackBar号棟杭番サイズ.Value = Math.Min(Math.Max(m_YF_Model.設定.trk_号棟杭番サイズ, RibbonTrackBar号棟杭番サイズ.Minimum), RibbonTrackBar号棟杭番サイズ.Maximum)
            RibbonTrackBar深度サイズ.Value = Math.Min(Math.Max(m_YF_Model.設定.trk_深度サイズ, RibbonTrackBar深度サイズ.Minimum), RibbonTrackBar深度サイズ.Maximum)

            '深度桁数変更 2021/08/16
            If m_YF_Model.設定.DataJaggedArray Is Nothing OrElse m_YF_Model.設定.DataJaggedArray.Count < 表示項目_Count Then
                ' The colour scale is rebuilt whenever it is missing or has fewer rows than
                ' 表示項目_Count. In that case all rows are replaced, not just the missing ones.
                Dim en = New List(Of Double)({
                                              m_Default_最大流量,
                                              m_Default_最大羽根切回数,
                                              m_Default_最大フィード速度,
                                              m_Default_最大瞬時流量,
                                              m_Default_最大回転数,
                                              m_Default_最大回転トルク,
                                              m_Default_最大圧入力,
                                              m_Default_最大比抵抗
                }
                )

                ' Seven colours run from the minimum colour, through MidColor5 down to MidColor1,
                ' to the maximum colour. Each display item therefore gets seven evenly spaced
                ' thresholds.
                Dim col As New List(Of Color)({ro_MinColor_Default, ro_MidColor5_Default, ro_MidColor4_Default, ro_MidColor3_Default, ro_MidColor2_Default, ro_MidColor1_Default, ro_MaxColor_Default})
                m_YF_Model.設定.DataJaggedArray = New Data(en.Count - 1)() {}
                ' Each item's thresholds run from 0 to its default maximum as CInt(max * j / 6).
                ' For max 600 this gives 0, 100, 200 … 600. For max 100, j = 1 gives 16.67, which
                ' CInt rounds to 17.
                For Each e In en.Select(Function(maxvalue, i) New With {.maxvalue = maxvalue, .i = i})
                    Dim minvalue As Double = 0
                    Dim maxvalue As Double = e.maxvalue
                    m_YF_Model.設定.DataJaggedArray(e.i) = New Data(col.Count - 1) {}
                    For Each c In col.Select(Function(defcolor, j) New With {.defcolor = defcolor, .j = j})
                        'col.Countで割って切って戻す作業だと値が合わない場合があるため、この方式に変更            2021/08/16
                        m_YF_Model.設定.DataJaggedArray(e.i)(c.j) = New Data(CInt(minvalue + (maxvalue - minvalue) * c.j / (col.Count - 1)), c.defcolor.ToArgb)
                    Next
                Next
            End If

            ' A stored ARGB of 0 is treated as "not set" and replaced by the default colour. A
            ' colour that really is transparent black therefore cannot be kept.
            If m_YF_Model.設定.EmpColor = 0 Then m_YF_Model.設定.EmpColor = ro_EmpColor_Default.ToArgb
            If m_YF_Model.設定.FailColor = 0 Then m_YF_Model.設定.FailColor = ro_FailColor_Default.ToArgb
            If m_YF_Model.設定.GeneAdminColor = 0 Then m_YF_Model.設定.GeneAdminColor = ro_GeneAdminColor_Default.ToArgb
            If m_YF_Model.設定.PlanColor = 0 Then m_YF_Model.設定.PlanColor = ro_PlanColor_Default.ToArgb
            If m_YF_Model.設定.ClearColor = 0 Then m_YF_Model.設定.ClearColor = ro_ClearColor_Default.ToArgb
            If m_YF_Model.設定.NumberColor = 0 Then m_YF_Model.設定.NumberColor = ro_NumberColor_Default.ToArgb
            If m_YF_Model.設定.PlaneColor2 = 0 Then m_YF_Model.設定.PlaneColor2 = ro_PlaneColor2_Default.ToArgb
            If m_YF_Model.設定.PlaneColor3 = 0 Then m_YF_Model.設定.PlaneColor3 = ro_PlaneColor3_Default.ToArgb
            If m_YF_Model.設定.DepthColor = 0 Then m_YF_Model.設定.DepthColor = ro_DepthColor_Default.ToArgb

            ' cbo_項目1 shows the colour item. When the stripe item equals the colour item, cbo_項目2
            ' gets the first 表示項目 value (in enum order) that differs from it.
            cbo_項目1.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_色)
            If m_YF_Model.設定.表示項目切替_色 = m_YF_Model.設定.表示項目切替_縞 Then
                For Each item As 表示項目 In [Enum].GetValues(GetType(表示項目))
                    If item <> m_YF_Model.設定.表示項目切替_色 Then
                        cbo_項目2.SelectedItem = ro_Items(item) '仮
                        Exit For
                    End If
                Next
            Else
                cbo_項目2.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_縞)
            End If
        Catch ex As Exception
            ' Any failure above, including a Nothing load, discards the stored settings and
            ' rebuilds everything from defaults. Stripes start hidden here (chk_縞非表示 = True).
            m_YF_Model.設定 = New YFIND_Model.YFINDSettings

            RibbonCheckBox方位記号を表示.Checked = True
            RibbonCheckBox区分を表示.Checked = False
            RibbonCheckBox杭番を表示.Checked = True
            RibbonCheckBox空堀部表示.Checked = False
            RibbonCheckBox合否表示.Checked = True
            RibbonCheckBoxワイヤーフレーム.Checked = False
            RibbonCheckBox1m毎に深度を表示.Checked = True
            RibbonCheckBox立体表示.Checked = True
            RibbonCheckBox鏡面反射.Checked = True
            RibbonCheckBox計画深度部表示.Checked = True
            ' The default label size is the smallest the trackbar allows, and the default depth
            ' size is the largest.
            RibbonTrackBar号棟杭番サイズ.Value = RibbonTrackBar号棟杭番サイズ.Minimum
            RibbonTrackBar深度サイズ.Value = RibbonTrackBar深度サイズ.Maximum
            m_YF_Model.設定.chk_縞非表示 = True

            Dim en = New List(Of Double)({
                                              m_Default_最大流量,
                                              m_Default_最大羽根切回数,
                                              m_Default_最大フィード速度,
                                              m_Default_最大瞬時流量,
                                              m_Default_最大回転数,
                                              m_Default_最大回転トルク,
                                              m_Default_最大圧入力,
                                              m_Default_最大比抵抗
                }
                )
            ' The default scale is the same 0-to-max, seven-step scheme used in the Try branch.
            m_YF_Model.設定.DataJaggedArray = New Data(en.Count - 1)() {}
            For Each e In en.Select(Function(maxvalue, i) New With {.maxvalue = maxvalue, .i = i})
                Dim minvalue As Double = 0
                Dim maxvalue As Double = e.maxvalue
                Dim col As New List(Of Color)({ro_MinColor_Default, ro_MidColor5_Default, ro_MidColor4_Default, ro_MidColor3_Default, ro_MidColor2_Default, ro_MidColor1_Default, ro_MaxColor_Default})
                m_YF_Model.設定.DataJaggedArray(e.i) = New Data(col.Count - 1) {}
                For Each c In col.Select(Function(defcolor, j) New With {.defcolor = defcolor, .j = j})
                    'col.Countで割って多項して切って戻しを行った場合値がおかしくなることが判明したため既存を修正            2021/08/16
                    m_YF_Model.設定.DataJaggedArray(e.i)(c.j) = New Data(CInt(minvalue + (maxvalue - minvalue) * c.j / (col.Count - 1)), c.defcolor.ToArgb)
                Next
            Next

            m_YF_Model.設定.EmpColor = ro_EmpColor_Default.ToArgb
            m_YF_Model.設定.FailColor = ro_FailColor_Default.ToArgb
            m_YF_Model.設定.GeneAdminColor = ro_GeneAdminColor_Default.ToArgb
            m_YF_Model.設定.PlanColor = ro_PlanColor_Default.ToArgb
            m_YF_Model.設定.ClearColor = ro_ClearColor_Default.ToArgb
            m_YF_Model.設定.NumberColor = ro_NumberColor_Default.ToArgb
            m_YF_Model.設定.PlaneColor2 = ro_PlaneColor2_Default.ToArgb
            m_YF_Model.設定.PlaneColor3 = ro_PlaneColor3_Default.ToArgb
            m_YF_Model.設定.DepthColor = ro_DepthColor_Default.ToArgb

            ' 回転トルク was added to both combo boxes before the Try, so both selections are in
            ' their lists.
            m_YF_Model.設定.表示項目切替_色 = 表示項目.回転トルク
            cbo_項目1.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_色)
            m_YF_Model.設定.表示項目切替_縞 = 表示項目.回転トルク
            cbo_項目2.SelectedItem = ro_Items(m_YF_Model.設定.表示項目切替_縞)

        End Try
        ' This runs after both branches, so in YLINK mode the background, number and depth colours
        ' always follow LightMode. Light mode gives a white background with black text; otherwise
        ' the colours are reversed. Whatever the file stored for these three is overridden.
        If m_e_ylink IsNot Nothing AndAlso m_e_ylink.YLINKMode Then
            Dim flag = m_e_ylink.LightMode
            m_YF_Model.設定.ClearColor = If(flag, Color.White.ToArgb, Color.Black.ToArgb)
            m_YF_Model.設定.NumberColor = If(flag, Color.Black.ToArgb, Color.White.ToArgb)
            m_YF_Model.設定.DepthColor = If(flag, Color.Black.ToArgb, Color.White.ToArgb)
        End If
        ' The 共有 tab is shown only outside YLINK mode, and the 終了 group only inside it.
        RibbonTab共有.Visible = If(m_e_ylink IsNot Nothing AndAlso m_e_ylink.YLINKMode, False, True)
        RibbonGroup終了.Visible = If(m_e_ylink IsNot Nothing AndAlso m_e_ylink.YLINKMode, True, False)

        f_Colors.rdo_ClearColor.Checked = True

        ' フォーマットバージョンが2.0未満は旧Y-FINDファイルと判断してメッセージを表示
        If m_YF_Model.メタデータ Is Nothing OrElse m_YF_Model.メタデータ.フォーマットバージョン < "2.0" Then
            MessageBox.Show("今開いているY-FINDファイルを出力したソフト等のバージョンが古いため、" & vbCrLf &
                            "表示設定内容が一部デフォルトの値になり、正常動作しない可能性があります。",
                            "警告", MessageBoxButtons.OK, MessageBoxIcon.Warning)
        End If

        ' 「z軸の設定」ドロップダウンの初期値を設定
        RibbonComboBoxZ軸の設定.SelectedItem = Me.RibbonButton深度表示

        ' 「フリー回転」初期値を設定
        RibbonToggleButtonフリー回転.Pressed = True

        ' 「杭を絞込み選択」と同じ動作かを示す文言の初期値を設定
        btn_選択.Text = ro_text_杭絞込

        ' 「表示対象」の初期値を設定
        If m_施工データ_Exist Then RibbonComboBox表示対象.SelectedItem = RibbonButton表示対象_計画実績 Else RibbonComboBox表示対象.SelectedItem = RibbonButton表示対象_計画のみ3D : RibbonComboBox表示対象.Items.Remove(RibbonButton表示対象_計画実績) : RibbonComboBox表示対象.Items.Remove(RibbonButton表示対象_実績のみ)

    End Sub

    ''' <summary>設定を保存するためのロジック</summary>
    Private Sub SettingFile_Save()
        ' Nothing is written unless m_SettingFileSaveFlag is True. User settings and file settings
        ' are then saved independently, each only when its object exists.
        If Me.m_SettingFileSaveFlag = True Then
            If m_Stg IsNot Nothing Then
                m_Stg.Theme = Me.C1ThemeController1.Theme
                m_Stg.C1Ribbon_Main_Minimized = Me.C1Ribbon_Main.Minimized
                m_Stg.C1Ribbon_Main_QAT_BelowRibbon = Me.C1Ribbon_Main.Qat.BelowRibbon
                m_Stg.C1Ribbon_Main_QAT_Items = New List(Of String)
                ' QAT items are stored by Name. This is what SettingFileOfUser_Load matches again
                ' with GetItemByName.
                Call Me.C1Ribbon_Main.Qat.Items.Cast(Of Object).ToList.ForEach(Sub(item)
                                                                                    m_Stg.C1Ribbon_Main_QAT_Items.Add(item.Name)
                                                                                End Sub)
                Call Settings.Save(m_Stg) '設定ファイル書き込み
            End If

            If m_YF_Model IsNot Nothing AndAlso m_YF_Model.設定 IsNot Nothing Then
                ' Ribbon state is copied into 設定 first, so the DeepClone taken next includes the
                ' current checkboxes and trackbars.
                Call SettingFile_Save_Ribbon()
                Dim SID = Get_SID()
                m_Save_YF_Model.設定 = Me.DeepClone(Of YFIND_Model.YFINDSettings)(m_YF_Model.設定)
                ' An existing SID on the clone is kept; only a Nothing SID takes the value from
                ' Get_SID.
                m_Save_YF_Model.設定.SID = If(m_Save_YF_Model.設定.SID, SID)
                Call FileSave(m_FilePath, m_Save_YF_Model)
                ' YFINDSettings.Save runs only when the clone's SID equals the one just returned
                ' by Get_SID, meaning it was empty and just filled, or already matched. A file
                ' carrying a different SID is still written by FileSave, but its settings are not
                ' saved separately.
                If m_Save_YF_Model.設定.SID = SID Then
                    '保存したファイル指定の「名前をつけて保存」時は保存しないように 2021/10/25
                    YFIND_Model.YFINDSettings.Save(m_Save_YF_Model)
                End If
            End If
        End If
    End Sub
    ''' <summary>リボンの状態を設定に反映するロジック</summary>
    Private Sub SettingFile_Save_Ribbon()
        ' This is the inverse of the checkbox and trackbar part of SettingFileOfData_Load; each
        ' field written here is read back there.
        With m_YF_Model.設定
            .chk_方位記号描画 = RibbonCheckBox方位記号を表示.Checked '新方位記号
            .chk_号棟描画 = RibbonCheckBox区分を表示.Checked
            .chk_杭番描画 = RibbonCheckBox杭番を表示.Checked
            .chk_空掘部分描画 = RibbonCheckBox空堀部表示.Checked
            .chk_合否判定描画 = RibbonCheckBox合否表示.Checked
            .chk_ワイヤーフレーム描画 = RibbonCheckBoxワイヤーフレーム.Checked
            .chk_水平面描画 = RibbonCheckBox1m毎に深度を表示.Checked
            .chk_立体表示 = RibbonCheckBox立体表示.Checked
            .chk_鏡面反射 = RibbonCheckBox鏡面反射.Checked
            .chk_計画未達 = RibbonCheckBox計画深度部表示.Checked
            .trk_号棟杭番サイズ = RibbonTrackBar号棟杭番サイズ.Value
            .trk_深度サイズ = RibbonTrackBar深度サイズ.Value

        End With
    End Sub
    ''' <summary>表示項目の設定を保存するロジック</summary>
    Private Sub SettingFile_Save_Items()
        With m_YF_Model.設定
            ' The display item is stored as its position in ro_Items. That matches how
            ' SettingFileOfData_Load indexes ro_Items with the stored value.
            .表示項目切替_色 = Array.IndexOf(ro_Items, cbo_項目1.SelectedItem)
            Dim colorItems() = .DataJaggedArray(.表示項目切替_色)
            ' Each threshold of the chosen colour item takes the 値 cell from the same row of
            ' sht_項目1. This assumes the sheet has at least as many rows as the scale has entries.
            For i As Integer = 0 To colorItems.Count - 1
                colorItems(i).ItemValue = sht_項目1(sht_項目1_Col.値, i).Value
            Next
            ' Stripe settings are written only while stripes are visible. Only the first and last
            ' thresholds change; the inner entries keep their earlier values.
            If .chk_縞非表示 = False Then
                .表示項目切替_縞 = Array.IndexOf(ro_Items, cbo_項目2.SelectedItem)
                Dim stripe() = .DataJaggedArray(.表示項目切替_縞)

                ' Val parses leading digits and yields 0 for non-numeric text. "12.5m" becomes
                ' 12.5 and "abc" becomes 0.
                stripe.First.ItemValue = Val(txt_最小値2.Text)
                stripe.Last.ItemValue = Val(txt_最大値2.Text)

            End If
        End With
    End Sub
    ''' <summary>コマンド引数の関連付け起動時のファイル名取得</summary>
    Private Function GetFileName() As String
        ' Returns the path of a file passed on the command line when the program is launched
        ' through a file association. It returns "" when there is no argument, when the file does
        ' not exist, or when an exception is logged.
        Dim str As String = ""

        Try

            ' Quotes are stripped first, so a quoted path containing spaces comes through as a
            ' single piece of text.
            Dim s As String = System.Environment.CommandLine.Replace("""", "")
            ' i is the index just past ".exe ". If that text is absent, IndexOf gives -1 and i
            ' becomes 4, which fails the i > 4 test. For s = "Y.exe a.yf", IndexOf is 1, i is 6
            ' and Right(s, 4) gives "a.yf".
            Dim i As Integer = s.IndexOf(".exe ") + 4 + 1

            If i > 4 AndAlso s.Length > i Then
                Dim f As String = Strings.Right(s, s.Length - i)
                If System.IO.File.Exists(f) Then
                    str = f
                End If
            Else
                'ファイル関連付け起動ではない
            End If
        Catch ex As Exception
            Log.Default.Error(ex.ToLogString)
        End Try

        Return str
    End Function

    Private Sub CivilMode()
        ' Relabels 号棟 as 区分 in the pile list header, the ribbon checkbox and the colour dialog.
        ' This uses plain text replacement, so captions without 号棟 stay as they are.
        sht_杭一覧.ColumnHeaders(sht_杭一覧_Col.改良体番号_区分).Caption = sht_杭一覧.ColumnHeaders(sht_杭一覧_Col.改良体番号_区分).Caption.Replace("号棟", "区分")
        RibbonCheckBox区分を表示.Text = RibbonCheckBox区分を表示.Text.Replace("号棟", "区分")
        f_Colors.rdo_NumberColor.Text = f_Colors.rdo_NumberColor.Text.Replace("号棟", "区分")
    End Sub

    ''' <summary>
    ''' Locks or unlocks the main interactive areas as a group; MainFormLoading calls it with True
    ''' when loading is done.
    ''' </summary>
    Private Sub SetEnabled_Loading(ByVal Enabled As Boolean)
        pnl_main.Enabled = Enabled
        C1Ribbon_Main.Qat.Enabled = Enabled
        Call C1Ribbon_Main.Tabs.Cast(Of RibbonTab).ToList.ForEach(Sub(tab As RibbonTab)
                                                                      tab.Enabled = Enabled
                                                                  End Sub)
        tlp_杭一覧_項目.Enabled = Enabled
        glc_3D.Enabled = Enabled
    End Sub

    ''' <summary>
    ''' Passing False enters selection mode: it saves the view and the 表示 column, then switches to a
    ''' fixed top-down view. Passing True restores everything saved. SelectStop additionally puts
    ''' back the saved 表示 values, so a cancelled selection leaves the list unchanged.
    ''' </summary>
    Private Sub SetEnabled_SelectionMode(ByVal Enabled As Boolean, Optional ByVal SelectStop As Boolean = False)
        Cursor = If(Enabled, Cursors.Default, Cursors.Cross)
        ' The move toggle is never disabled; in selection mode only its label changes to point to
        ' right-drag.
        RibbonToggleButton上下左右に移動.Text = "上下左右に移動" & If(Enabled, "", "(右ドラッグ)")

        RibbonTabホーム.Enabled = Enabled
        RibbonTab表示.Enabled = Enabled
        RibbonTab共有.Enabled = Enabled
        RibbonTabヘルプ.Enabled = Enabled
        RibbonTab開発者用.Enabled = Enabled

        btn_絞込.Enabled = Enabled
        btn_クリア.Enabled = Enabled
        btn_項目.Enabled = Enabled

        doc_杭一覧.AllowFloat = Enabled
        sht_杭一覧.Enabled = Enabled
        tab_項目.Enabled = Enabled

        If Enabled Then
            ' btn_選択 is never disabled in selection mode, where it shows the 中止 image. Here it is
            ' explicitly re-enabled and gets its saved image back.
            btn_選択.Enabled = True
            nud_倍率.Value = m_BackUp_nud_倍率_Value
            m_RotateX = m_BackUp_RotateX
            m_RotateY = m_BackUp_RotateY
            m_MoveX = m_BackUp_MoveX
            m_MoveY = m_BackUp_MoveY
            RibbonToggleButtonフリー回転.Enabled = Enabled
            RibbonToggleButtonフリー回転.Pressed = m_BackUp_フリー回転
            RibbonToggleButton横方向に回転.Enabled = Enabled
            RibbonToggleButton横方向に回転.Pressed = m_BackUp_横方向に回転
            RibbonToggleButton縦方向に回転.Enabled = Enabled
            RibbonToggleButton縦方向に回転.Pressed = m_BackUp_縦方向に回転
            RibbonToggleButton上下左右に移動.Pressed = m_BackUp_上下左右に移動
            btn_選択.Image = m_BackUp_選択_Image
            If SelectStop Then
                ' Redraw is switched off during the row loop so the sheet repaints once, not once
                ' per restored cell.
                sht_杭一覧.Redraw = False
                For i As Integer = 0 To sht_杭一覧.MaxRows - 1
                    sht_杭一覧(sht_杭一覧_Col.表示, i).Value = m_BackUp_Values(i)
                Next
                sht_杭一覧.Redraw = True
            End If
        Else
            m_BackUp_nud_倍率_Value = nud_倍率.Value
            m_BackUp_RotateX = m_RotateX
            m_BackUp_RotateY = m_RotateY
            m_BackUp_MoveX = m_MoveX
            m_BackUp_MoveY = m_MoveY
            m_BackUp_フリー回転 = RibbonToggleButtonフリー回転.Pressed
            RibbonToggleButtonフリー回転.Enabled = Enabled
            m_BackUp_横方向に回転 = RibbonToggleButton横方向に回転.Pressed
            RibbonToggleButton横方向に回転.Enabled = Enabled
            m_BackUp_縦方向に回転 = RibbonToggleButton縦方向に回転.Pressed
            RibbonToggleButton縦方向に回転.Enabled = Enabled
            m_BackUp_上下左右に移動 = RibbonToggleButton上下左右に移動.Pressed
            m_BackUp_選択_Image = btn_選択.Image
            btn_選択.Image = imgList_選択.Images(選択_Index.中止)
            ' The backup array is sized to the current row count, one 表示 value per row, in row
            ' order.
            ReDim m_BackUp_Values(sht_杭一覧.MaxRows - 1)
            For i As Integer = 0 To sht_杭一覧.MaxRows - 1
                m_BackUp_Values(i) = sht_杭一覧(sht_杭一覧_Col.表示, i).Value
            Next
            ' Selection mode uses a fixed view: zoom 3, no X rotation, Y rotation of -π/2 and no
            ' offset.
            nud_倍率.Value = 3
            m_RotateX = 0
            m_RotateY = -Math.PI / 2
            m_MoveX = 0
            m_MoveY = 0
        End If

        ' MakeLists runs after both entering and leaving selection mode, so the lists always
        ' reflect the current 表示 state.
        Call MakeLists()
    End Sub
#End Region

#End Region
End Class
