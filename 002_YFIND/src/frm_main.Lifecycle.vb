' Holds the main form's startup, shutdown and shared state: default colours, per-item default
' maxima, the depth and elevation display lists, and the 3D view's rotation, pan and backup
' values. The constructor builds the child forms and the theme list. Load then takes one of two
' paths: if GetFileName returns a path, it opens that file behind a splash progress display
' (FileLoad, then MainFormLoading); otherwise it shows the starting form and brings up the Y-LINK
' IPC server. Closing saves the settings, and Closed then frees the OpenGL texture atlases. The
' ribbon export writes m_Save_YF_Model to a new .yfindz file.
Imports C1.Win.Ribbon
Imports C1.Win.C1Command
Imports C1.Win.C1Themes
Imports System.IO
Imports YFIND_Model
Imports YFIND.frm_main
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Data.Validations
Imports Newtonsoft.Json
Imports OpenTK
Imports OpenTK.Audio
Imports OpenTK.Input
Imports OpenTK.Graphics.OpenGL

Partial Public Class frm_main
    Inherits C1RibbonForm

#Region "コントロール"
#End Region

#Region "データ構造"

    ''' <summary>
    ''' Equals the number of names in the 表示項目 enum, so it stays in step when members are added.
    ''' </summary>
    Public ReadOnly Property 表示項目_Count As Integer = [Enum].GetNames(GetType(表示項目)).Length

#End Region

#Region "Defaultの色(Ribbonのリセットボタンで戻る)"

    Public ReadOnly Property ro_MinColor_Default As Color = Color.Blue
    Public ReadOnly Property ro_MidColor5_Default As Color = Color.DodgerBlue
    Public ReadOnly Property ro_MidColor4_Default As Color = Color.LimeGreen
    Public ReadOnly Property ro_MidColor3_Default As Color = Color.Yellow
    Public ReadOnly Property ro_MidColor2_Default As Color = Color.Orange
    Public ReadOnly Property ro_MidColor1_Default As Color = Color.OrangeRed
    Public ReadOnly Property ro_MaxColor_Default As Color = Color.Red
    Public ReadOnly Property ro_EmpColor_Default As Color = Color.Brown
    Public ReadOnly Property ro_PlanColor_Default As Color = Color.White
    Public ReadOnly Property ro_FailColor_Default As Color = Color.DarkViolet
    Public ReadOnly Property ro_GeneAdminColor_Default As Color = Color.Cyan
    Public ReadOnly Property ro_ClearColor_Default As Color = Color.White
    Public ReadOnly Property ro_NumberColor_Default As Color = Color.Black
    Public ReadOnly Property ro_LeaderColor_Default As Color = Color.Orange
    Public ReadOnly Property ro_PlaneColor2_Default As Color = Color.Gray
    Public ReadOnly Property ro_PlaneColor3_Default As Color = Color.White
    Public ReadOnly Property ro_DepthColor_Default As Color = Color.Black

#End Region

#Region "イベント外じり絞込(仮)"

    Public ReadOnly Property ro_text_杭絞込 As String = "杭絞込"
    Public ReadOnly Property ro_text_中止 As String = "中止"
    Public ReadOnly Property ro_text_分離表示 As String = "分離表示"
    Public ReadOnly Property ro_text_結合表示 As String = "結合表示"

#End Region

#Region "項目最大値初期値(流量、瞬時流量、圧入力は仮)"
    ''' <summary>
    ''' A new array is built on every read, so a caller that edits the result does not affect later
    ''' reads.
    ''' </summary>
    Public ReadOnly Property ro_Items As String()
        Get
            Return New String() {"流量(L/m)", "羽根切回数(Rev/m)", "フィード速度(cm/min)",
    "瞬時流量(L/min)", "回転数(Rev/min)", "回転トルク(kN・m)", "圧入力(kN)", "比抵抗(Ω・m)"}
        End Get
    End Property
    ''' <summary>
    ''' The backing field is never assigned here, so it stays 0 and acts as the fallback whenever
    ''' the site's 流量の基準 is zero or negative. For example, a standard of 120 returns 120, and a
    ''' standard of -5 returns 0.
    ''' </summary>
    Dim _m_Default_最大流量 As Double = 0
    Public ReadOnly Property m_Default_最大流量 As Double
        Get
            If m_YF_Model.現場.流量の基準 <= 0 Then
                Return _m_Default_最大流量
            Else
                Return m_YF_Model.現場.流量の基準
            End If
        End Get
    End Property
    ''' <summary>
    ''' Same rule as the flow maximum: a positive 羽根切回数の基準 wins, otherwise the result is 0.
    ''' </summary>
    Dim _m_Default_最大羽根切回数 As Double = 0
    Public ReadOnly Property m_Default_最大羽根切回数 As Double
        Get
            If m_YF_Model.現場.羽根切回数の基準 <= 0 Then
                Return _m_Default_最大羽根切回数
            Else
                Return m_YF_Model.現場.羽根切回数の基準
            End If
        End Get
    End Property
    ''' <summary>
    ''' Fixed ceilings with no site-specific override, unlike the flow, blade-cut and torque maxima.
    ''' </summary>
    Public ReadOnly Property m_Default_最大フィード速度 As Double = 9999
    Public ReadOnly Property m_Default_最大瞬時流量 As Double = 9999
    Public ReadOnly Property m_Default_最大回転数 As Double = 9999
    ''' <summary>
    ''' A positive トルクの基準 wins; otherwise the result is 0.
    ''' </summary>
    Dim _m_Default_最大回転トルク As Double = 0
    Public ReadOnly Property m_Default_最大回転トルク As Double
        Get
            If m_YF_Model.現場.トルクの基準 <= 0 Then
                Return _m_Default_最大回転トルク
            Else
                Return m_YF_Model.現場.トルクの基準
            End If
        End Get
    End Property
    Public ReadOnly Property m_Default_最大圧入力 As Double = 9999
    Public ReadOnly Property m_Default_最大比抵抗 As Double = 9999

#End Region

#Region "子Form定義"
#End Region

#Region "Ribbon項目"
#End Region

#Region "データ"
    Dim m_FilePath As String = ""
    Dim m_SettingFileSaveFlag As Boolean = True '閉じる時に設定値を保存するフラグ
    Dim m_施工データ_Exist As Boolean = False
    Dim m_Stg As New Settings
    Dim m_NowLoading As Boolean = False '読み込み中のフラグ
#End Region

#Region "表示Data"
    Dim m_DisplayLists_深度 As New dat_DisplayLists
    Dim m_DisplayLists_標高 As New dat_DisplayLists

#End Region

#Region "3D座標"
    Dim m_Cmr As New Camera
    Dim m_Mousedown_Left As Boolean = False
    Dim m_Mousedown_Right As Boolean = False
    Dim m_Old_Point As Vector2 = Vector2.Zero
    Dim m_New_Point As Vector2 = Vector2.Zero
    Dim _m_RotateX As Double = 0
    Dim _m_RotateY As Double = 0
    ''' <summary>
    ''' The setter pulls values beyond one full turn back inside it. VB Mod keeps the dividend's
    ''' sign, so 7 rad becomes (7-2π) Mod 2π ≈ 0.717, and -7 becomes ≈ -0.717. Values within ±2π,
    ''' including exactly 2π, are stored unchanged.
    ''' </summary>
    Public Property m_RotateX As Double
        Get
            Return _m_RotateX
        End Get
        Set(value As Double)
            If value < -2 * Math.PI Then
                _m_RotateX = (value + 2 * Math.PI) Mod (2 * Math.PI)
            ElseIf 2 * Math.PI < value Then
                _m_RotateX = (value - 2 * Math.PI) Mod (2 * Math.PI)
            Else
                _m_RotateX = value
            End If
            ' The spin box shows the negated angle in degrees, so 0.717 rad displays as about
            ' -41.1.
            nud_回転角.Value = -_m_RotateX * 180 / Math.PI
        End Set
    End Property
    ''' <summary>
    ''' The vertical tilt is clamped rather than wrapped, so 2.0 is stored as π/2 ≈ 1.571. Unlike
    ''' the X rotation, this setter does not update any control.
    ''' </summary>
    Public Property m_RotateY As Double
        Get
            Return _m_RotateY
        End Get
        Set(value As Double)
            If value < -Math.PI / 2 Then
                _m_RotateY = -Math.PI / 2
            ElseIf Math.PI / 2 < value Then
                _m_RotateY = Math.PI / 2
            Else
                _m_RotateY = value
            End If
        End Set
    End Property
    Dim m_MoveX As Double = 0
    Dim m_MoveY As Double = 0
#End Region

    Dim m_Range_Start As Vector3 = Vector3.Zero
    Dim m_Range_End As Vector3 = Vector3.Zero

    Dim m_BackUp_nud_倍率_Value As Double = 0
    Dim m_BackUp_RotateX As Double = 0
    Dim m_BackUp_RotateY As Double = 0
    Dim m_BackUp_MoveX As Double = 0
    Dim m_BackUp_MoveY As Double = 0
    Dim m_BackUp_フリー回転 As Boolean = False
    Dim m_BackUp_横方向に回転 As Boolean = False
    Dim m_BackUp_縦方向に回転 As Boolean = False
    Dim m_BackUp_上下左右に移動 As Boolean = False


    Dim m_Drawing As Boolean = False
    Dim m_trk_倍率_Drag As Boolean = False

    Dim m_trk_回転角_Drag As Boolean = False

    Dim Me_Location_Old As System.Drawing.Point = New Point(0, 0)
    Dim scrollflg As Boolean = False

    Dim flg_trk_回転角_ValueChanged As Boolean = False

    Dim nud_回転角_MousePressed As Boolean = False
    Dim nud_回転角_BeforeValue As Double = 0

    ''' <summary>
    ''' Each increase of 2 in nud_倍率 halves the scale: 倍率 = 1 gives 2.15, 3 gives 1.075, and 5 gives
    ''' 0.5375.
    ''' </summary>
    Private ReadOnly Property ScreenScale As Double
        Get
            Return 2.15 / Math.Pow(2, (nud_倍率.Value - 1) / 2)
        End Get
    End Property

    ''' <summary>
    ''' Loading-dependent controls are disabled before the child forms are created. Several child
    ''' forms receive this form so they can read and change its state.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        SetEnabled_Loading(False)
        f_Colors = New frm_Colors(Me)
        f_DisplaySettings = New frm_DisplaySettings(Me)
        f_Loading = New frm_Loading()
        f_Splash = New frm_Splash()
        f_Version = New frm_Version()
        f_FileVersion = New frm_FileVersion()
        f_Starting = New frm_starting()
        f_KeyBoard = New frm_KeyBoard()
        f_Filter = New frm_Filter(Me)
        f_Item = New frm_Item(Me)
        AddHandler sht_杭一覧.ColumnHeaders.HeaderClick, AddressOf sht_杭一覧_HeaderClick
        ' The blank first entry comes before the theme names returned by C1ThemeController.
        RibbonComboBoxテーマ.Items.Add("")
        C1ThemeController.GetThemes().ToList().ForEach(Sub(theme As String)
                                                                                            RibbonComboBoxテーマ.Items.Add(theme)
                                                                                        End Sub)
    End Sub

    ''' <summary>
    ''' The settings folders are created before the user settings are loaded. The wait cursor and
    ''' m_NowLoading are set here but are not reset in this method.
    ''' </summary>
    Private Sub frm_main_Load(sender As Object, e As EventArgs) Handles Me.Load
        m_NowLoading = True
        m_FilePath = GetFileName()
        Settings.CreateSettingFolder()
        YFINDSettings.CreateSettingFolder()
        SettingFileOfUser_Load()
        Me.Cursor = Cursors.WaitCursor
        If Not String.IsNullOrWhiteSpace(m_FilePath) Then
            Log.Default.Info(String.Format("計画データを表示 FileName:{0}", m_FilePath))
            Try
                ' If this returns True, the file load is skipped entirely, yet the starting form
                ' is still closed and the method returns.
                If UpdateLatestVersion() Then
                    Exit Try
                End If
                CivilMode()
                f_Splash.Show()
                ' The two progress calls on each side of FileLoad mark the start and end of the
                ' file-read step inside the overall four-step progress.
                f_Splash.ProgressUpdate(0, 3, 4, 2)
                f_Splash.ProgressUpdate(0, 1, 1, 1)
                FileLoad(m_FilePath)
                f_Splash.ProgressUpdate(1, 1, 1, 1)
                f_Splash.ProgressUpdate(1, 3, 4, 2)
                MainFormLoading(m_FilePath)
            Catch ex As Exception
                MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
                Log.Default.Error(ex.ToLogString())
                ' The save-on-close flag is cleared before MyBase.Close raises Closing, which
                ' calls SettingFile_Save.
                m_SettingFileSaveFlag = False
                MyBase.Close()
            End Try
            ' Runs on the file path even though f_Starting is only shown on the IPC path.
            f_Starting.Close()
            Return
        End If
        ' Without a file argument, the form acts as an IPC server, and TaskInitialized is set only
        ' after Initialize_Ipc succeeds.
        f_Starting.Show()
        Log.Default.Info("Y-LINK連携 ipc server の初期化")
        Try
            Initialize_Ipc()
            m_obj_remote.TaskInitialized = True
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
            Log.Default.Fatal(String.Format("ipcの初期化失敗 ソフト終了 {0}", ex.ToLogString()))
            ' If IPC startup fails, the application ends without saving settings, in the same way
            ' as a failed file load.
            m_SettingFileSaveFlag = False
            MyBase.Close()
        End Try
    End Sub

    Private Sub frm_main_Closed(sender As Object, e As EventArgs) Handles Me.Closed
        ' Texture ids are deleted only when they were assigned, so closing before any drawing has
        ' happened makes no GL calls.
        If m_intTextureAtlas_Number.HasValue Then
            GL.DeleteTexture(m_intTextureAtlas_Number.Value)
        End If
        If m_intTextureAtlas_Depth.HasValue Then
            GL.DeleteTexture(m_intTextureAtlas_Depth.Value)
        End If
        Log.Default.Info("ソフト終了")
    End Sub

    ''' <summary>
    ''' Runs before Closed, so settings are saved while the form's controls still exist.
    ''' </summary>
    Private Sub frm_main_Closing(sender As Object, e As EventArgs) Handles Me.Closing
        SettingFile_Save()
    End Sub

    Private Sub RibbonToggleButtonyfindzファイル出力_Click(sender As Object, e As EventArgs) Handles RibbonToggleButtonyfindzファイル出力.Click
        ' An enabled update button means display settings are pending and have not been applied,
        ' so export is refused until the display is refreshed. Resetting Pressed makes the toggle
        ' behave like a push button.
        If btn_更新.Enabled Then
            MessageBox.Show("「設定値を反映」ボタンを押して、一旦表示を更新してください。", "警告", MessageBoxButtons.OK, MessageBoxIcon.Exclamation)
            RibbonToggleButtonyfindzファイル出力.Pressed = False
            Return
        End If
        Me.Cursor = Cursors.WaitCursor
        Dim sfd As New SaveFileDialog
        Try
            sfd.AddExtension = True
            If m_FilePath <> "" Then
                Dim fileName As String = m_FilePath
                Dim no As Integer = 2
                ' Numbered suffixes are tried from 2 upward until a free name is found. For
                ' example, if site.yfindz and site_2.yfindz both exist, site_3 is offered.
                While File.Exists(fileName)
                    fileName = Path.GetDirectoryName(m_FilePath) & "\" & Path.GetFileNameWithoutExtension(m_FilePath) & String.Format("_{0}", no) & Path.GetExtension(m_FilePath)
                    no += 1
                End While
                ' Only the bare name is set; AddExtension adds .yfindz from the filter.
                sfd.FileName = Path.GetFileNameWithoutExtension(fileName)
            Else
                ' The site name is appended only when it contains no characters that are invalid
                ' in file names; otherwise the name is the timestamp alone.
                Dim siteName As String = If(Get現場名(m_YF_Model.現場).Trim().IndexOfAny(Path.GetInvalidFileNameChars()) < 0, "_" & Get現場名(m_YF_Model.現場).Trim(), "")
                sfd.FileName = Format(Now, "yyyyMMddHHmmss") & siteName
            End If
            sfd.Filter = "Y-FIND形式|*.yfindz"
            Me.Cursor = Cursors.Default
            If sfd.ShowDialog() = DialogResult.OK Then
                ' Ribbon settings are saved first, then the current 設定 is deep-cloned so that the
                ' saved model holds its own snapshot rather than sharing the live object.
                SettingFile_Save_Ribbon()
                Dim sid As String = Get_SID()
                m_Save_YF_Model.設定 = DeepClone(Of YFINDSettings)(m_YF_Model.設定)
                ' An existing SID is kept, and Get_SID is used only when the cloned settings have
                ' none.
                m_Save_YF_Model.設定.SID = If(m_Save_YF_Model.設定.SID, sid)
                FileSave(sfd.FileName, m_Save_YF_Model)
                MessageBox.Show("保存しました。", "確認", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, "エラー", MessageBoxButtons.OK, MessageBoxIcon.Hand)
        Finally
            sfd.Dispose()
        End Try
        ' Reached after both success and a caught error, so the toggle never stays pressed.
        RibbonToggleButtonyfindzファイル出力.Pressed = False
    End Sub
End Class
