Partial Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

    'メモ: 以下のプロシージャは Windows フォーム デザイナーで必要です。
    'Windows フォーム デザイナーを使用して変更できます。  
    'コード エディターを使って変更しないでください。
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frm_main))
        Me.lbl_最大値2 = New System.Windows.Forms.Label()
        Me.lbl_最小値2 = New System.Windows.Forms.Label()
        Me.btn_更新 = New System.Windows.Forms.Button()
        Me.lbl_不合格 = New System.Windows.Forms.Label()
        Me.btn_最小値2_Up = New System.Windows.Forms.Button()
        Me.btn_最小値2_Down = New System.Windows.Forms.Button()
        Me.btn_最大値2_Up = New System.Windows.Forms.Button()
        Me.btn_最大値2_Down = New System.Windows.Forms.Button()
        Me.lbl_空掘 = New System.Windows.Forms.Label()
        Me.cbo_項目1 = New System.Windows.Forms.ComboBox()
        Me.cbo_項目2 = New System.Windows.Forms.ComboBox()
        Me.btn_選択 = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.btn_中間値設定 = New System.Windows.Forms.Button()
        Me.trk_回転角 = New System.Windows.Forms.TrackBar()
        Me.pnl_glc_3D = New System.Windows.Forms.Panel()
        Me.pnl_回転角 = New System.Windows.Forms.Panel()
        Me.pic_Right = New System.Windows.Forms.PictureBox()
        Me.pic_Left = New System.Windows.Forms.PictureBox()
        Me.pnl_倍率 = New System.Windows.Forms.Panel()
        Me.trk_倍率 = New System.Windows.Forms.TrackBar()
        Me.pic_Plus = New System.Windows.Forms.PictureBox()
        Me.pic_Minus = New System.Windows.Forms.PictureBox()
        Me.pnl_main = New System.Windows.Forms.Panel()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.nud_倍率 = New System.Windows.Forms.NumericUpDown()
        Me.nud_回転角 = New System.Windows.Forms.NumericUpDown()
        Me.glc_3D = New OpenTK.GLControl()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.ctn_Docking = New System.Windows.Forms.SplitContainer()
        Me.pnl_Docking = New System.Windows.Forms.Panel()
        Me.tlp_杭一覧_項目 = New System.Windows.Forms.TableLayoutPanel()
        Me.pnl_項目_Docking = New System.Windows.Forms.Panel()
        Me.doc_項目 = New C1.Win.C1Command.C1CommandDock()
        Me.tab_項目 = New C1.Win.C1Command.C1DockingTab()
        Me.tpg_項目 = New C1.Win.C1Command.C1DockingTabPage()
        Me.pnl_項目_main = New System.Windows.Forms.Panel()
        Me.pnl_sht_項目1 = New System.Windows.Forms.Panel()
        Me.sht_項目1 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.pic_sht_項目1 = New System.Windows.Forms.PictureBox()
        Me.lbl_項目1 = New System.Windows.Forms.Label()
        Me.pic_一般管理 = New System.Windows.Forms.PictureBox()
        Me.pnl_項目_sub = New System.Windows.Forms.Panel()
        Me.txt_最小値2 = New System.Windows.Forms.TextBox()
        Me.txt_最大値2 = New System.Windows.Forms.TextBox()
        Me.lbl_項目2 = New System.Windows.Forms.Label()
        Me.pic_不合格 = New System.Windows.Forms.PictureBox()
        Me.lbl_一般管理 = New System.Windows.Forms.Label()
        Me.pic_空掘 = New System.Windows.Forms.PictureBox()
        Me.lbl_計画杭 = New System.Windows.Forms.Label()
        Me.pic_計画杭 = New System.Windows.Forms.PictureBox()
        Me.pnl_杭一覧_Docking = New System.Windows.Forms.Panel()
        Me.doc_杭一覧 = New C1.Win.C1Command.C1CommandDock()
        Me.tab_杭一覧 = New C1.Win.C1Command.C1DockingTab()
        Me.tpg_杭一覧 = New C1.Win.C1Command.C1DockingTabPage()
        Me.pnl_杭一覧_main = New System.Windows.Forms.Panel()
        Me.pnl_sht_杭一覧 = New System.Windows.Forms.Panel()
        Me.sht_杭一覧 = New GrapeCity.Win.ElTabelleSheet.Sheet()
        Me.cms_杭一覧 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.btn_コピー = New System.Windows.Forms.ToolStripMenuItem()
        Me.pic_sht_杭一覧 = New System.Windows.Forms.PictureBox()
        Me.pnl_杭一覧_sub = New System.Windows.Forms.Panel()
        Me.btn_クリア = New System.Windows.Forms.Button()
        Me.btn_項目 = New System.Windows.Forms.Button()
        Me.btn_絞込 = New System.Windows.Forms.Button()
        Me.pic_tlp_杭一覧_項目 = New System.Windows.Forms.PictureBox()
        Me.C1StatusBar1 = New C1.Win.Ribbon.C1StatusBar()
        Me.RibbonLabel計画本数 = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonSeparator6 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonLabel施工済み本数 = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonSeparator7 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonLabel施工期間 = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonSeparator8 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButtonファイル情報 = New C1.Win.Ribbon.RibbonButton()
        Me.tmr_倍率_回転角 = New System.Windows.Forms.Timer(Me.components)
        Me.C1Ribbon_Main = New C1.Win.Ribbon.C1Ribbon()
        Me.RibbonApplicationMenu1 = New C1.Win.Ribbon.RibbonApplicationMenu()
        Me.RibbonBottomToolBar1 = New C1.Win.Ribbon.RibbonBottomToolBar()
        Me.RibbonConfigToolBar1 = New C1.Win.Ribbon.RibbonConfigToolBar()
        Me.RibbonQat1 = New C1.Win.Ribbon.RibbonQat()
        Me.RibbonTabホーム = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup出来形 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonComboBox表示対象 = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonButton表示対象_計画のみ2D = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton表示対象_計画のみ3D = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton表示対象_計画実績 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton表示対象_実績のみ = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup高さ方向 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonComboBoxZ軸の設定 = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonButton標高表示 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton深度表示 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup視点操作 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonToggleButtonフリー回転 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonToggleButton横方向に回転 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonToggleButton縦方向に回転 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonToggleButton上下左右に移動 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonButton初期位置に移動 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButton水平方向に切替 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroupアプリ = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonComboBoxテーマ = New C1.Win.Ribbon.RibbonComboBox()
        Me.RibbonGroup終了 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton終了 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTab表示 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup10 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonCheckBox区分を表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox杭番を表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonSeparator1 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonCheckBox空堀部表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox合否表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox計画深度部表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonSeparator3 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonLabel区分杭番サイズ = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonTrackBar号棟杭番サイズ = New C1.Win.Ribbon.RibbonTrackBar()
        Me.RibbonSeparator2 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonCheckBox1m毎に深度を表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonLabel深度標高サイズ = New C1.Win.Ribbon.RibbonLabel()
        Me.RibbonTrackBar深度サイズ = New C1.Win.Ribbon.RibbonTrackBar()
        Me.RibbonSeparator4 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonCheckBox方位記号を表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonSeparator5 = New C1.Win.Ribbon.RibbonSeparator()
        Me.RibbonButton杭表示詳細設定 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonその他色設定 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonGroup1 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonCheckBoxワイヤーフレーム = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonGroup9 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonCheckBox立体表示 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonCheckBox鏡面反射 = New C1.Win.Ribbon.RibbonCheckBox()
        Me.RibbonTab共有 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup2 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonToggleButtonyfindzファイル出力 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonGroup8 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonToggleButton印刷 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonGroup11 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonToggleButton画像ファイル出力 = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonGroup12 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonToggleButtonクリップボードコピー = New C1.Win.Ribbon.RibbonToggleButton()
        Me.RibbonTab開発者用 = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup5 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton杭情報確認 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTabヘルプ = New C1.Win.Ribbon.RibbonTab()
        Me.RibbonGroup7 = New C1.Win.Ribbon.RibbonGroup()
        Me.RibbonButton操作説明書を開く = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonButtonバージョン情報 = New C1.Win.Ribbon.RibbonButton()
        Me.RibbonTopToolBar1 = New C1.Win.Ribbon.RibbonTopToolBar()
        Me.C1ThemeController1 = New C1.Win.C1Themes.C1ThemeController()
        Me.tmr_Invalidate = New System.Windows.Forms.Timer(Me.components)
        Me.dcm_main = New C1.Win.C1Command.C1DockingManager(Me.components)
        Me.imgList_選択 = New System.Windows.Forms.ImageList(Me.components)
        CType(Me.trk_回転角, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_glc_3D.SuspendLayout()
        Me.pnl_回転角.SuspendLayout()
        CType(Me.pic_Right, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Left, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_倍率.SuspendLayout()
        CType(Me.trk_倍率, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Plus, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_Minus, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_main.SuspendLayout()
        CType(Me.nud_倍率, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.nud_回転角, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        CType(Me.ctn_Docking, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.ctn_Docking.Panel1.SuspendLayout()
        Me.ctn_Docking.Panel2.SuspendLayout()
        Me.ctn_Docking.SuspendLayout()
        Me.pnl_Docking.SuspendLayout()
        Me.tlp_杭一覧_項目.SuspendLayout()
        Me.pnl_項目_Docking.SuspendLayout()
        CType(Me.doc_項目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.doc_項目.SuspendLayout()
        CType(Me.tab_項目, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_項目.SuspendLayout()
        Me.tpg_項目.SuspendLayout()
        Me.pnl_項目_main.SuspendLayout()
        Me.pnl_sht_項目1.SuspendLayout()
        CType(Me.sht_項目1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_sht_項目1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_一般管理, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_項目_sub.SuspendLayout()
        CType(Me.pic_不合格, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_空掘, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.pic_計画杭, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_杭一覧_Docking.SuspendLayout()
        CType(Me.doc_杭一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.doc_杭一覧.SuspendLayout()
        CType(Me.tab_杭一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.tab_杭一覧.SuspendLayout()
        Me.tpg_杭一覧.SuspendLayout()
        Me.pnl_杭一覧_main.SuspendLayout()
        Me.pnl_sht_杭一覧.SuspendLayout()
        CType(Me.sht_杭一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.cms_杭一覧.SuspendLayout()
        CType(Me.pic_sht_杭一覧, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.pnl_杭一覧_sub.SuspendLayout()
        CType(Me.pic_tlp_杭一覧_項目, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1Ribbon_Main, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.dcm_main, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'lbl_最大値2
        '
        Me.lbl_最大値2.AutoSize = True
        Me.lbl_最大値2.BackColor = System.Drawing.Color.White
        Me.lbl_最大値2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_最大値2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_最大値2.Location = New System.Drawing.Point(49, 89)
        Me.lbl_最大値2.Name = "lbl_最大値2"
        Me.lbl_最大値2.Size = New System.Drawing.Size(37, 18)
        Me.lbl_最大値2.TabIndex = 36
        Me.lbl_最大値2.Text = "上限"
        Me.C1ThemeController1.SetTheme(Me.lbl_最大値2, "(default)")
        '
        'lbl_最小値2
        '
        Me.lbl_最小値2.AutoSize = True
        Me.lbl_最小値2.BackColor = System.Drawing.Color.White
        Me.lbl_最小値2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_最小値2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_最小値2.Location = New System.Drawing.Point(49, 51)
        Me.lbl_最小値2.Name = "lbl_最小値2"
        Me.lbl_最小値2.Size = New System.Drawing.Size(37, 18)
        Me.lbl_最小値2.TabIndex = 37
        Me.lbl_最小値2.Text = "下限"
        Me.C1ThemeController1.SetTheme(Me.lbl_最小値2, "(default)")
        '
        'btn_更新
        '
        Me.btn_更新.BackColor = System.Drawing.Color.Transparent
        Me.btn_更新.Enabled = False
        Me.btn_更新.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_更新.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_更新.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_更新.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_更新.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_更新.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_更新.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_更新.Image = CType(resources.GetObject("btn_更新.Image"), System.Drawing.Image)
        Me.btn_更新.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_更新.Location = New System.Drawing.Point(60, 457)
        Me.btn_更新.Name = "btn_更新"
        Me.btn_更新.Size = New System.Drawing.Size(131, 28)
        Me.btn_更新.TabIndex = 41
        Me.btn_更新.Text = "設定値を反映"
        Me.btn_更新.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.btn_更新, "(default)")
        Me.ToolTip1.SetToolTip(Me.btn_更新, "項目の上限値・下限値の変更を適用します。")
        Me.btn_更新.UseVisualStyleBackColor = True
        '
        'lbl_不合格
        '
        Me.lbl_不合格.AutoSize = True
        Me.lbl_不合格.BackColor = System.Drawing.Color.White
        Me.lbl_不合格.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_不合格.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_不合格.Location = New System.Drawing.Point(49, 254)
        Me.lbl_不合格.Name = "lbl_不合格"
        Me.lbl_不合格.Size = New System.Drawing.Size(44, 18)
        Me.lbl_不合格.TabIndex = 67
        Me.lbl_不合格.Text = "不合格"
        Me.C1ThemeController1.SetTheme(Me.lbl_不合格, "(default)")
        '
        'btn_最小値2_Up
        '
        Me.btn_最小値2_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_最小値2_Up.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_最小値2_Up.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_最小値2_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_最小値2_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_最小値2_Up.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_最小値2_Up.Image = My.Resources.Resources.up
        Me.btn_最小値2_Up.Location = New System.Drawing.Point(182, 49)
        Me.btn_最小値2_Up.Name = "btn_最小値2_Up"
        Me.btn_最小値2_Up.Size = New System.Drawing.Size(37, 24)
        Me.btn_最小値2_Up.TabIndex = 65
        Me.C1ThemeController1.SetTheme(Me.btn_最小値2_Up, "(default)")
        Me.btn_最小値2_Up.UseVisualStyleBackColor = True
        '
        'btn_最小値2_Down
        '
        Me.btn_最小値2_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_最小値2_Down.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_最小値2_Down.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_最小値2_Down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_最小値2_Down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_最小値2_Down.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_最小値2_Down.Image = My.Resources.Resources.down
        Me.btn_最小値2_Down.Location = New System.Drawing.Point(149, 49)
        Me.btn_最小値2_Down.Name = "btn_最小値2_Down"
        Me.btn_最小値2_Down.Size = New System.Drawing.Size(37, 24)
        Me.btn_最小値2_Down.TabIndex = 64
        Me.C1ThemeController1.SetTheme(Me.btn_最小値2_Down, "(default)")
        Me.btn_最小値2_Down.UseVisualStyleBackColor = True
        '
        'btn_最大値2_Up
        '
        Me.btn_最大値2_Up.BackColor = System.Drawing.Color.Transparent
        Me.btn_最大値2_Up.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_最大値2_Up.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_最大値2_Up.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_最大値2_Up.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_最大値2_Up.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_最大値2_Up.Image = My.Resources.Resources.up
        Me.btn_最大値2_Up.Location = New System.Drawing.Point(182, 87)
        Me.btn_最大値2_Up.Name = "btn_最大値2_Up"
        Me.btn_最大値2_Up.Size = New System.Drawing.Size(37, 24)
        Me.btn_最大値2_Up.TabIndex = 63
        Me.C1ThemeController1.SetTheme(Me.btn_最大値2_Up, "(default)")
        Me.btn_最大値2_Up.UseVisualStyleBackColor = True
        '
        'btn_最大値2_Down
        '
        Me.btn_最大値2_Down.BackColor = System.Drawing.Color.Transparent
        Me.btn_最大値2_Down.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_最大値2_Down.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_最大値2_Down.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_最大値2_Down.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_最大値2_Down.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_最大値2_Down.Image = My.Resources.Resources.down
        Me.btn_最大値2_Down.Location = New System.Drawing.Point(149, 87)
        Me.btn_最大値2_Down.Name = "btn_最大値2_Down"
        Me.btn_最大値2_Down.Size = New System.Drawing.Size(37, 24)
        Me.btn_最大値2_Down.TabIndex = 62
        Me.C1ThemeController1.SetTheme(Me.btn_最大値2_Down, "(default)")
        Me.btn_最大値2_Down.UseVisualStyleBackColor = True
        '
        'lbl_空掘
        '
        Me.lbl_空掘.AutoSize = True
        Me.lbl_空掘.BackColor = System.Drawing.Color.White
        Me.lbl_空掘.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_空掘.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_空掘.Location = New System.Drawing.Point(49, 229)
        Me.lbl_空掘.Name = "lbl_空掘"
        Me.lbl_空掘.Size = New System.Drawing.Size(37, 18)
        Me.lbl_空掘.TabIndex = 51
        Me.lbl_空掘.Text = "空掘"
        Me.C1ThemeController1.SetTheme(Me.lbl_空掘, "(default)")
        '
        'cbo_項目1
        '
        Me.cbo_項目1.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_項目1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo_項目1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cbo_項目1.FormattingEnabled = True
        Me.cbo_項目1.ItemHeight = 20
        Me.cbo_項目1.Location = New System.Drawing.Point(56, 5)
        Me.cbo_項目1.Name = "cbo_項目1"
        Me.cbo_項目1.Size = New System.Drawing.Size(177, 28)
        Me.cbo_項目1.TabIndex = 52
        Me.C1ThemeController1.SetTheme(Me.cbo_項目1, "(default)")
        Me.ToolTip1.SetToolTip(Me.cbo_項目1, "表示する項目を選択します。")
        '
        'cbo_項目2
        '
        Me.cbo_項目2.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cbo_項目2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.cbo_項目2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.cbo_項目2.FormattingEnabled = True
        Me.cbo_項目2.ItemHeight = 20
        Me.cbo_項目2.Location = New System.Drawing.Point(57, 9)
        Me.cbo_項目2.Name = "cbo_項目2"
        Me.cbo_項目2.Size = New System.Drawing.Size(163, 28)
        Me.cbo_項目2.TabIndex = 53
        Me.C1ThemeController1.SetTheme(Me.cbo_項目2, "(default)")
        Me.ToolTip1.SetToolTip(Me.cbo_項目2, "表示する項目を選択します。")
        '
        'btn_選択
        '
        Me.btn_選択.BackColor = System.Drawing.Color.Transparent
        Me.btn_選択.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_選択.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_選択.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_選択.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_選択.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_選択.Font = New System.Drawing.Font("メイリオ", 9.0!)
        Me.btn_選択.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_選択.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_選択.Location = New System.Drawing.Point(3, 2)
        Me.btn_選択.Name = "btn_選択"
        Me.btn_選択.Size = New System.Drawing.Size(71, 26)
        Me.btn_選択.TabIndex = 50
        Me.btn_選択.Text = "杭絞込"
        Me.btn_選択.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.btn_選択, "(default)")
        Me.ToolTip1.SetToolTip(Me.btn_選択, "ドラッグで範囲を指定して、その内側にある杭のみ表示します。")
        Me.btn_選択.UseVisualStyleBackColor = True
        '
        'btn_中間値設定
        '
        Me.btn_中間値設定.BackColor = System.Drawing.Color.Transparent
        Me.btn_中間値設定.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_中間値設定.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_中間値設定.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_中間値設定.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.btn_中間値設定.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_中間値設定.Image = CType(resources.GetObject("btn_中間値設定.Image"), System.Drawing.Image)
        Me.btn_中間値設定.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_中間値設定.Location = New System.Drawing.Point(136, 226)
        Me.btn_中間値設定.Name = "btn_中間値設定"
        Me.btn_中間値設定.Size = New System.Drawing.Size(97, 28)
        Me.btn_中間値設定.TabIndex = 186
        Me.btn_中間値設定.Text = "中間値補間"
        Me.btn_中間値設定.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.btn_中間値設定, "(default)")
        Me.ToolTip1.SetToolTip(Me.btn_中間値設定, "下限値・上限値から中間値を自動設定します。")
        Me.btn_中間値設定.UseVisualStyleBackColor = True
        '
        'trk_回転角
        '
        Me.trk_回転角.AutoSize = False
        Me.trk_回転角.BackColor = System.Drawing.Color.White
        Me.trk_回転角.Cursor = System.Windows.Forms.Cursors.Default
        Me.trk_回転角.LargeChange = 0
        Me.trk_回転角.Location = New System.Drawing.Point(25, -9)
        Me.trk_回転角.Maximum = 36000
        Me.trk_回転角.Minimum = -36000
        Me.trk_回転角.Name = "trk_回転角"
        Me.trk_回転角.Size = New System.Drawing.Size(248, 44)
        Me.trk_回転角.TabIndex = 56
        Me.C1ThemeController1.SetTheme(Me.trk_回転角, "(default)")
        Me.trk_回転角.TickStyle = System.Windows.Forms.TickStyle.Both
        '
        'pnl_glc_3D
        '
        Me.pnl_glc_3D.BackColor = System.Drawing.Color.White
        Me.pnl_glc_3D.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_glc_3D.Controls.Add(Me.pnl_回転角)
        Me.pnl_glc_3D.Controls.Add(Me.pnl_倍率)
        Me.pnl_glc_3D.Controls.Add(Me.pnl_main)
        Me.pnl_glc_3D.Controls.Add(Me.glc_3D)
        Me.pnl_glc_3D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_glc_3D.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_glc_3D.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_glc_3D.Location = New System.Drawing.Point(0, 0)
        Me.pnl_glc_3D.Name = "pnl_glc_3D"
        Me.pnl_glc_3D.Size = New System.Drawing.Size(890, 597)
        Me.pnl_glc_3D.TabIndex = 4
        Me.C1ThemeController1.SetTheme(Me.pnl_glc_3D, "(default)")
        '
        'pnl_回転角
        '
        Me.pnl_回転角.BackColor = System.Drawing.Color.White
        Me.pnl_回転角.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_回転角.Controls.Add(Me.trk_回転角)
        Me.pnl_回転角.Controls.Add(Me.pic_Right)
        Me.pnl_回転角.Controls.Add(Me.pic_Left)
        Me.pnl_回転角.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_回転角.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_回転角.Location = New System.Drawing.Point(80, 55)
        Me.pnl_回転角.Name = "pnl_回転角"
        Me.pnl_回転角.Size = New System.Drawing.Size(300, 25)
        Me.pnl_回転角.TabIndex = 63
        Me.C1ThemeController1.SetTheme(Me.pnl_回転角, "(default)")
        Me.pnl_回転角.Visible = False
        '
        'pic_Right
        '
        Me.pic_Right.BackColor = System.Drawing.Color.White
        Me.pic_Right.BackgroundImage = CType(resources.GetObject("pic_Right.BackgroundImage"), System.Drawing.Image)
        Me.pic_Right.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_Right.Dock = System.Windows.Forms.DockStyle.Right
        Me.pic_Right.Location = New System.Drawing.Point(275, 0)
        Me.pic_Right.Name = "pic_Right"
        Me.pic_Right.Size = New System.Drawing.Size(23, 23)
        Me.pic_Right.TabIndex = 67
        Me.pic_Right.TabStop = False
        '
        'pic_Left
        '
        Me.pic_Left.BackColor = System.Drawing.Color.White
        Me.pic_Left.BackgroundImage = CType(resources.GetObject("pic_Left.BackgroundImage"), System.Drawing.Image)
        Me.pic_Left.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_Left.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Left.Location = New System.Drawing.Point(0, 0)
        Me.pic_Left.Name = "pic_Left"
        Me.pic_Left.Size = New System.Drawing.Size(23, 23)
        Me.pic_Left.TabIndex = 66
        Me.pic_Left.TabStop = False
        '
        'pnl_倍率
        '
        Me.pnl_倍率.BackColor = System.Drawing.Color.White
        Me.pnl_倍率.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_倍率.Controls.Add(Me.trk_倍率)
        Me.pnl_倍率.Controls.Add(Me.pic_Plus)
        Me.pnl_倍率.Controls.Add(Me.pic_Minus)
        Me.pnl_倍率.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_倍率.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_倍率.Location = New System.Drawing.Point(2, 55)
        Me.pnl_倍率.Name = "pnl_倍率"
        Me.pnl_倍率.Size = New System.Drawing.Size(300, 25)
        Me.pnl_倍率.TabIndex = 62
        Me.C1ThemeController1.SetTheme(Me.pnl_倍率, "(default)")
        Me.pnl_倍率.Visible = False
        '
        'trk_倍率
        '
        Me.trk_倍率.AutoSize = False
        Me.trk_倍率.BackColor = System.Drawing.Color.White
        Me.trk_倍率.LargeChange = 0
        Me.trk_倍率.Location = New System.Drawing.Point(25, -9)
        Me.trk_倍率.Maximum = 10000
        Me.trk_倍率.Minimum = 100
        Me.trk_倍率.Name = "trk_倍率"
        Me.trk_倍率.Size = New System.Drawing.Size(248, 44)
        Me.trk_倍率.TabIndex = 46
        Me.C1ThemeController1.SetTheme(Me.trk_倍率, "(default)")
        Me.trk_倍率.TickStyle = System.Windows.Forms.TickStyle.Both
        Me.trk_倍率.Value = 100
        '
        'pic_Plus
        '
        Me.pic_Plus.BackColor = System.Drawing.Color.White
        Me.pic_Plus.BackgroundImage = CType(resources.GetObject("pic_Plus.BackgroundImage"), System.Drawing.Image)
        Me.pic_Plus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_Plus.Dock = System.Windows.Forms.DockStyle.Right
        Me.pic_Plus.Location = New System.Drawing.Point(275, 0)
        Me.pic_Plus.Name = "pic_Plus"
        Me.pic_Plus.Size = New System.Drawing.Size(23, 23)
        Me.pic_Plus.TabIndex = 65
        Me.pic_Plus.TabStop = False
        '
        'pic_Minus
        '
        Me.pic_Minus.BackColor = System.Drawing.Color.White
        Me.pic_Minus.BackgroundImage = CType(resources.GetObject("pic_Minus.BackgroundImage"), System.Drawing.Image)
        Me.pic_Minus.BackgroundImageLayout = System.Windows.Forms.ImageLayout.Stretch
        Me.pic_Minus.Dock = System.Windows.Forms.DockStyle.Left
        Me.pic_Minus.Location = New System.Drawing.Point(0, 0)
        Me.pic_Minus.Name = "pic_Minus"
        Me.pic_Minus.Size = New System.Drawing.Size(23, 23)
        Me.pic_Minus.TabIndex = 64
        Me.pic_Minus.TabStop = False
        '
        'pnl_main
        '
        Me.pnl_main.BackColor = System.Drawing.Color.White
        Me.pnl_main.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pnl_main.Controls.Add(Me.Label13)
        Me.pnl_main.Controls.Add(Me.Label11)
        Me.pnl_main.Controls.Add(Me.nud_倍率)
        Me.pnl_main.Controls.Add(Me.nud_回転角)
        Me.pnl_main.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_main.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_main.Location = New System.Drawing.Point(71, 0)
        Me.pnl_main.Name = "pnl_main"
        Me.pnl_main.Size = New System.Drawing.Size(157, 58)
        Me.pnl_main.TabIndex = 60
        Me.C1ThemeController1.SetTheme(Me.pnl_main, "(default)")
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.BackColor = System.Drawing.Color.White
        Me.Label13.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label13.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label13.Location = New System.Drawing.Point(78, 9)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(44, 18)
        Me.Label13.TabIndex = 60
        Me.Label13.Text = "回転角"
        Me.C1ThemeController1.SetTheme(Me.Label13, "(default)")
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.BackColor = System.Drawing.Color.White
        Me.Label11.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Label11.Location = New System.Drawing.Point(0, 9)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(37, 18)
        Me.Label11.TabIndex = 59
        Me.Label11.Text = "倍率"
        Me.C1ThemeController1.SetTheme(Me.Label11, "(default)")
        '
        'nud_倍率
        '
        Me.nud_倍率.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.nud_倍率.Location = New System.Drawing.Point(3, 30)
        Me.nud_倍率.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.nud_倍率.Name = "nud_倍率"
        Me.nud_倍率.Size = New System.Drawing.Size(72, 25)
        Me.nud_倍率.TabIndex = 57
        Me.nud_倍率.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.C1ThemeController1.SetTheme(Me.nud_倍率, "(default)")
        Me.nud_倍率.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'nud_回転角
        '
        Me.nud_回転角.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.nud_回転角.Location = New System.Drawing.Point(81, 30)
        Me.nud_回転角.Maximum = New Decimal(New Integer() {360, 0, 0, 0})
        Me.nud_回転角.Minimum = New Decimal(New Integer() {360, 0, 0, -2147483648})
        Me.nud_回転角.Name = "nud_回転角"
        Me.nud_回転角.Size = New System.Drawing.Size(72, 25)
        Me.nud_回転角.TabIndex = 58
        Me.nud_回転角.TextAlign = System.Windows.Forms.HorizontalAlignment.Left
        Me.C1ThemeController1.SetTheme(Me.nud_回転角, "(default)")
        '
        'glc_3D
        '
        Me.glc_3D.BackColor = System.Drawing.Color.White
        Me.glc_3D.Dock = System.Windows.Forms.DockStyle.Fill
        Me.glc_3D.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.glc_3D.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.glc_3D.Location = New System.Drawing.Point(0, 0)
        Me.glc_3D.Margin = New System.Windows.Forms.Padding(3, 0, 3, 0)
        Me.glc_3D.Name = "glc_3D"
        Me.glc_3D.Size = New System.Drawing.Size(888, 595)
        Me.glc_3D.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.glc_3D, "(default)")
        Me.glc_3D.VSync = False
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.Color.White
        Me.Panel1.Controls.Add(Me.ctn_Docking)
        Me.Panel1.Controls.Add(Me.C1StatusBar1)
        Me.Panel1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.Panel1.Location = New System.Drawing.Point(0, 161)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(1269, 619)
        Me.Panel1.TabIndex = 6
        Me.C1ThemeController1.SetTheme(Me.Panel1, "(default)")
        '
        'ctn_Docking
        '
        Me.ctn_Docking.BackColor = System.Drawing.Color.White
        Me.ctn_Docking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ctn_Docking.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.ctn_Docking.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctn_Docking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.ctn_Docking.Location = New System.Drawing.Point(0, 0)
        Me.ctn_Docking.Name = "ctn_Docking"
        '
        'ctn_Docking.Panel1
        '
        Me.ctn_Docking.Panel1.AutoScroll = True
        Me.ctn_Docking.Panel1.BackColor = System.Drawing.Color.White
        Me.ctn_Docking.Panel1.Controls.Add(Me.pnl_Docking)
        Me.ctn_Docking.Panel1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctn_Docking.Panel1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1ThemeController1.SetTheme(Me.ctn_Docking.Panel1, "(default)")
        '
        'ctn_Docking.Panel2
        '
        Me.ctn_Docking.Panel2.BackColor = System.Drawing.Color.White
        Me.ctn_Docking.Panel2.Controls.Add(Me.pnl_glc_3D)
        Me.ctn_Docking.Panel2.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.ctn_Docking.Panel2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.C1ThemeController1.SetTheme(Me.ctn_Docking.Panel2, "(default)")
        Me.ctn_Docking.Size = New System.Drawing.Size(1269, 597)
        Me.ctn_Docking.SplitterDistance = 375
        Me.ctn_Docking.TabIndex = 7
        Me.C1ThemeController1.SetTheme(Me.ctn_Docking, "(default)")
        '
        'pnl_Docking
        '
        Me.pnl_Docking.BackColor = System.Drawing.Color.White
        Me.pnl_Docking.Controls.Add(Me.tlp_杭一覧_項目)
        Me.pnl_Docking.Controls.Add(Me.pic_tlp_杭一覧_項目)
        Me.pnl_Docking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_Docking.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_Docking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_Docking.Location = New System.Drawing.Point(0, 0)
        Me.pnl_Docking.Name = "pnl_Docking"
        Me.pnl_Docking.Size = New System.Drawing.Size(375, 597)
        Me.pnl_Docking.TabIndex = 6
        Me.C1ThemeController1.SetTheme(Me.pnl_Docking, "(default)")
        '
        'tlp_杭一覧_項目
        '
        Me.tlp_杭一覧_項目.BackColor = System.Drawing.Color.White
        Me.tlp_杭一覧_項目.ColumnCount = 1
        Me.tlp_杭一覧_項目.ColumnStyles.Add(New System.Windows.Forms.ColumnStyle(System.Windows.Forms.SizeType.Percent, 100.0!))
        Me.tlp_杭一覧_項目.Controls.Add(Me.pnl_項目_Docking, 0, 1)
        Me.tlp_杭一覧_項目.Controls.Add(Me.pnl_杭一覧_Docking, 0, 0)
        Me.tlp_杭一覧_項目.Dock = System.Windows.Forms.DockStyle.Fill
        Me.tlp_杭一覧_項目.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.tlp_杭一覧_項目.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.tlp_杭一覧_項目.Location = New System.Drawing.Point(0, 0)
        Me.tlp_杭一覧_項目.Name = "tlp_杭一覧_項目"
        Me.tlp_杭一覧_項目.RowCount = 2
        Me.tlp_杭一覧_項目.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_杭一覧_項目.RowStyles.Add(New System.Windows.Forms.RowStyle(System.Windows.Forms.SizeType.Percent, 50.0!))
        Me.tlp_杭一覧_項目.Size = New System.Drawing.Size(375, 597)
        Me.tlp_杭一覧_項目.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.tlp_杭一覧_項目, "(default)")
        '
        'pnl_項目_Docking
        '
        Me.pnl_項目_Docking.BackColor = System.Drawing.Color.White
        Me.pnl_項目_Docking.Controls.Add(Me.doc_項目)
        Me.pnl_項目_Docking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_項目_Docking.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_項目_Docking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_項目_Docking.Location = New System.Drawing.Point(3, 301)
        Me.pnl_項目_Docking.Name = "pnl_項目_Docking"
        Me.pnl_項目_Docking.Size = New System.Drawing.Size(369, 293)
        Me.pnl_項目_Docking.TabIndex = 1
        Me.C1ThemeController1.SetTheme(Me.pnl_項目_Docking, "(default)")
        '
        'doc_項目
        '
        Me.doc_項目.AllowDrop = True
        Me.doc_項目.AutoDockBottom = False
        Me.doc_項目.AutoDockLeft = False
        Me.doc_項目.AutoDockRight = False
        Me.doc_項目.AutoDockTop = False
        Me.doc_項目.AutoSize = False
        Me.doc_項目.BackColor = System.Drawing.Color.White
        Me.doc_項目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.doc_項目.Controls.Add(Me.tab_項目)
        Me.doc_項目.Dock = System.Windows.Forms.DockStyle.Fill
        Me.doc_項目.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.doc_項目.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.doc_項目.Id = 3
        Me.doc_項目.Location = New System.Drawing.Point(0, 0)
        Me.doc_項目.Name = "doc_項目"
        Me.doc_項目.Size = New System.Drawing.Size(369, 293)
        Me.C1ThemeController1.SetTheme(Me.doc_項目, "(default)")
        '
        'tab_項目
        '
        Me.tab_項目.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tab_項目.BackColor = System.Drawing.Color.White
        Me.tab_項目.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab_項目.CanMoveTabs = True
        Me.tab_項目.Controls.Add(Me.tpg_項目)
        Me.tab_項目.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.tab_項目.HotTrack = True
        Me.tab_項目.Location = New System.Drawing.Point(0, 0)
        Me.tab_項目.Name = "tab_項目"
        Me.tab_項目.ShowCaption = True
        Me.tab_項目.ShowTabs = False
        Me.tab_項目.Size = New System.Drawing.Size(367, 291)
        Me.tab_項目.TabIndex = 64
        Me.tab_項目.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.Squeeze
        Me.tab_項目.TabsShowFocusCues = False
        Me.tab_項目.TabsSpacing = 2
        Me.tab_項目.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1ThemeController1.SetTheme(Me.tab_項目, "(default)")
        '
        'tpg_項目
        '
        Me.tpg_項目.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tpg_項目.BackColor = System.Drawing.Color.White
        Me.tpg_項目.CaptionText = "施工データの可視化設定"
        Me.tpg_項目.CaptionVisible = True
        Me.tpg_項目.Controls.Add(Me.pnl_項目_main)
        Me.tpg_項目.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold)
        Me.tpg_項目.Location = New System.Drawing.Point(1, 1)
        Me.tpg_項目.Name = "tpg_項目"
        Me.tpg_項目.Size = New System.Drawing.Size(365, 289)
        Me.tpg_項目.TabIndex = 0
        Me.tpg_項目.Text = " "
        '
        'pnl_項目_main
        '
        Me.pnl_項目_main.AutoScroll = True
        Me.pnl_項目_main.BackColor = System.Drawing.Color.White
        Me.pnl_項目_main.Controls.Add(Me.pnl_sht_項目1)
        Me.pnl_項目_main.Controls.Add(Me.btn_更新)
        Me.pnl_項目_main.Controls.Add(Me.lbl_項目1)
        Me.pnl_項目_main.Controls.Add(Me.pic_一般管理)
        Me.pnl_項目_main.Controls.Add(Me.pnl_項目_sub)
        Me.pnl_項目_main.Controls.Add(Me.btn_中間値設定)
        Me.pnl_項目_main.Controls.Add(Me.cbo_項目1)
        Me.pnl_項目_main.Controls.Add(Me.pic_不合格)
        Me.pnl_項目_main.Controls.Add(Me.lbl_一般管理)
        Me.pnl_項目_main.Controls.Add(Me.lbl_不合格)
        Me.pnl_項目_main.Controls.Add(Me.pic_空掘)
        Me.pnl_項目_main.Controls.Add(Me.lbl_計画杭)
        Me.pnl_項目_main.Controls.Add(Me.pic_計画杭)
        Me.pnl_項目_main.Controls.Add(Me.lbl_空掘)
        Me.pnl_項目_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_項目_main.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_項目_main.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_項目_main.Location = New System.Drawing.Point(0, 27)
        Me.pnl_項目_main.Name = "pnl_項目_main"
        Me.pnl_項目_main.Size = New System.Drawing.Size(365, 262)
        Me.pnl_項目_main.TabIndex = 64
        Me.C1ThemeController1.SetTheme(Me.pnl_項目_main, "(default)")
        '
        'pnl_sht_項目1
        '
        Me.pnl_sht_項目1.BackColor = System.Drawing.Color.White
        Me.pnl_sht_項目1.Controls.Add(Me.sht_項目1)
        Me.pnl_sht_項目1.Controls.Add(Me.pic_sht_項目1)
        Me.pnl_sht_項目1.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_sht_項目1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_sht_項目1.Location = New System.Drawing.Point(6, 38)
        Me.pnl_sht_項目1.Name = "pnl_sht_項目1"
        Me.pnl_sht_項目1.Size = New System.Drawing.Size(225, 179)
        Me.pnl_sht_項目1.TabIndex = 191
        Me.C1ThemeController1.SetTheme(Me.pnl_sht_項目1, "(default)")
        '
        'sht_項目1
        '
        Me.sht_項目1.AutoSizeMode = System.Windows.Forms.AutoSizeMode.GrowAndShrink
        Me.sht_項目1.Data = CType(resources.GetObject("sht_項目1.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_項目1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_項目1.Location = New System.Drawing.Point(0, 0)
        Me.sht_項目1.Name = "sht_項目1"
        Me.sht_項目1.Size = New System.Drawing.Size(225, 179)
        Me.sht_項目1.TabIndex = 184
        '
        'pic_sht_項目1
        '
        Me.pic_sht_項目1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_sht_項目1.Location = New System.Drawing.Point(0, 0)
        Me.pic_sht_項目1.Name = "pic_sht_項目1"
        Me.pic_sht_項目1.Size = New System.Drawing.Size(225, 179)
        Me.pic_sht_項目1.TabIndex = 0
        Me.pic_sht_項目1.TabStop = False
        '
        'lbl_項目1
        '
        Me.lbl_項目1.AutoSize = True
        Me.lbl_項目1.BackColor = System.Drawing.Color.White
        Me.lbl_項目1.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_項目1.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_項目1.Location = New System.Drawing.Point(-1, 9)
        Me.lbl_項目1.Name = "lbl_項目1"
        Me.lbl_項目1.Size = New System.Drawing.Size(57, 20)
        Me.lbl_項目1.TabIndex = 92
        Me.lbl_項目1.Text = "第1項目"
        Me.C1ThemeController1.SetTheme(Me.lbl_項目1, "(default)")
        '
        'pic_一般管理
        '
        Me.pic_一般管理.BackColor = System.Drawing.Color.White
        Me.pic_一般管理.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_一般管理.Location = New System.Drawing.Point(8, 279)
        Me.pic_一般管理.Name = "pic_一般管理"
        Me.pic_一般管理.Size = New System.Drawing.Size(40, 25)
        Me.pic_一般管理.TabIndex = 190
        Me.pic_一般管理.TabStop = False
        '
        'pnl_項目_sub
        '
        Me.pnl_項目_sub.BackColor = System.Drawing.Color.White
        Me.pnl_項目_sub.Controls.Add(Me.cbo_項目2)
        Me.pnl_項目_sub.Controls.Add(Me.txt_最小値2)
        Me.pnl_項目_sub.Controls.Add(Me.txt_最大値2)
        Me.pnl_項目_sub.Controls.Add(Me.lbl_項目2)
        Me.pnl_項目_sub.Controls.Add(Me.btn_最大値2_Down)
        Me.pnl_項目_sub.Controls.Add(Me.btn_最大値2_Up)
        Me.pnl_項目_sub.Controls.Add(Me.btn_最小値2_Down)
        Me.pnl_項目_sub.Controls.Add(Me.lbl_最小値2)
        Me.pnl_項目_sub.Controls.Add(Me.btn_最小値2_Up)
        Me.pnl_項目_sub.Controls.Add(Me.lbl_最大値2)
        Me.pnl_項目_sub.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_項目_sub.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_項目_sub.Location = New System.Drawing.Point(3, 335)
        Me.pnl_項目_sub.Name = "pnl_項目_sub"
        Me.pnl_項目_sub.Size = New System.Drawing.Size(231, 116)
        Me.pnl_項目_sub.TabIndex = 185
        Me.C1ThemeController1.SetTheme(Me.pnl_項目_sub, "(default)")
        '
        'txt_最小値2
        '
        Me.txt_最小値2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_最小値2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txt_最小値2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_最小値2.Location = New System.Drawing.Point(112, 48)
        Me.txt_最小値2.MaxLength = 4
        Me.txt_最小値2.Name = "txt_最小値2"
        Me.txt_最小値2.ShortcutsEnabled = False
        Me.txt_最小値2.Size = New System.Drawing.Size(35, 25)
        Me.txt_最小値2.TabIndex = 57
        Me.txt_最小値2.Text = "9999"
        Me.txt_最小値2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1ThemeController1.SetTheme(Me.txt_最小値2, "(default)")
        '
        'txt_最大値2
        '
        Me.txt_最大値2.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.txt_最大値2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.txt_最大値2.ImeMode = System.Windows.Forms.ImeMode.Disable
        Me.txt_最大値2.Location = New System.Drawing.Point(112, 86)
        Me.txt_最大値2.MaxLength = 4
        Me.txt_最大値2.Name = "txt_最大値2"
        Me.txt_最大値2.ShortcutsEnabled = False
        Me.txt_最大値2.Size = New System.Drawing.Size(35, 25)
        Me.txt_最大値2.TabIndex = 56
        Me.txt_最大値2.Text = "9999"
        Me.txt_最大値2.TextAlign = System.Windows.Forms.HorizontalAlignment.Right
        Me.C1ThemeController1.SetTheme(Me.txt_最大値2, "(default)")
        '
        'lbl_項目2
        '
        Me.lbl_項目2.AutoSize = True
        Me.lbl_項目2.BackColor = System.Drawing.Color.White
        Me.lbl_項目2.Font = New System.Drawing.Font("メイリオ", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_項目2.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_項目2.Location = New System.Drawing.Point(0, 12)
        Me.lbl_項目2.Name = "lbl_項目2"
        Me.lbl_項目2.Size = New System.Drawing.Size(57, 20)
        Me.lbl_項目2.TabIndex = 93
        Me.lbl_項目2.Text = "第2項目"
        Me.C1ThemeController1.SetTheme(Me.lbl_項目2, "(default)")
        '
        'pic_不合格
        '
        Me.pic_不合格.BackColor = System.Drawing.Color.White
        Me.pic_不合格.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_不合格.Location = New System.Drawing.Point(8, 254)
        Me.pic_不合格.Name = "pic_不合格"
        Me.pic_不合格.Size = New System.Drawing.Size(40, 25)
        Me.pic_不合格.TabIndex = 102
        Me.pic_不合格.TabStop = False
        '
        'lbl_一般管理
        '
        Me.lbl_一般管理.AutoSize = True
        Me.lbl_一般管理.BackColor = System.Drawing.Color.White
        Me.lbl_一般管理.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_一般管理.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_一般管理.Location = New System.Drawing.Point(49, 279)
        Me.lbl_一般管理.Name = "lbl_一般管理"
        Me.lbl_一般管理.Size = New System.Drawing.Size(56, 18)
        Me.lbl_一般管理.TabIndex = 189
        Me.lbl_一般管理.Text = "一般管理"
        Me.C1ThemeController1.SetTheme(Me.lbl_一般管理, "(default)")
        '
        'pic_空掘
        '
        Me.pic_空掘.BackColor = System.Drawing.Color.White
        Me.pic_空掘.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_空掘.Location = New System.Drawing.Point(8, 229)
        Me.pic_空掘.Name = "pic_空掘"
        Me.pic_空掘.Size = New System.Drawing.Size(40, 25)
        Me.pic_空掘.TabIndex = 101
        Me.pic_空掘.TabStop = False
        '
        'lbl_計画杭
        '
        Me.lbl_計画杭.AutoSize = True
        Me.lbl_計画杭.BackColor = System.Drawing.Color.White
        Me.lbl_計画杭.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.lbl_計画杭.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.lbl_計画杭.Location = New System.Drawing.Point(49, 304)
        Me.lbl_計画杭.Name = "lbl_計画杭"
        Me.lbl_計画杭.Size = New System.Drawing.Size(44, 18)
        Me.lbl_計画杭.TabIndex = 187
        Me.lbl_計画杭.Text = "計画杭"
        Me.C1ThemeController1.SetTheme(Me.lbl_計画杭, "(default)")
        '
        'pic_計画杭
        '
        Me.pic_計画杭.BackColor = System.Drawing.Color.White
        Me.pic_計画杭.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.pic_計画杭.Location = New System.Drawing.Point(8, 304)
        Me.pic_計画杭.Name = "pic_計画杭"
        Me.pic_計画杭.Size = New System.Drawing.Size(40, 25)
        Me.pic_計画杭.TabIndex = 188
        Me.pic_計画杭.TabStop = False
        '
        'pnl_杭一覧_Docking
        '
        Me.pnl_杭一覧_Docking.BackColor = System.Drawing.Color.White
        Me.pnl_杭一覧_Docking.Controls.Add(Me.doc_杭一覧)
        Me.pnl_杭一覧_Docking.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_杭一覧_Docking.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_杭一覧_Docking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_杭一覧_Docking.Location = New System.Drawing.Point(3, 3)
        Me.pnl_杭一覧_Docking.Name = "pnl_杭一覧_Docking"
        Me.pnl_杭一覧_Docking.Size = New System.Drawing.Size(369, 292)
        Me.pnl_杭一覧_Docking.TabIndex = 0
        Me.C1ThemeController1.SetTheme(Me.pnl_杭一覧_Docking, "(default)")
        '
        'doc_杭一覧
        '
        Me.doc_杭一覧.AllowDrop = True
        Me.doc_杭一覧.AutoDockBottom = False
        Me.doc_杭一覧.AutoDockLeft = False
        Me.doc_杭一覧.AutoDockRight = False
        Me.doc_杭一覧.AutoDockTop = False
        Me.doc_杭一覧.AutoSize = False
        Me.doc_杭一覧.BackColor = System.Drawing.Color.White
        Me.doc_杭一覧.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.doc_杭一覧.Controls.Add(Me.tab_杭一覧)
        Me.doc_杭一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.doc_杭一覧.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.doc_杭一覧.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.doc_杭一覧.Id = 1
        Me.doc_杭一覧.Location = New System.Drawing.Point(0, 0)
        Me.doc_杭一覧.Name = "doc_杭一覧"
        Me.doc_杭一覧.Size = New System.Drawing.Size(369, 292)
        Me.C1ThemeController1.SetTheme(Me.doc_杭一覧, "(default)")
        '
        'tab_杭一覧
        '
        Me.tab_杭一覧.Alignment = System.Windows.Forms.TabAlignment.Bottom
        Me.tab_杭一覧.BackColor = System.Drawing.Color.White
        Me.tab_杭一覧.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.tab_杭一覧.CanMoveTabs = True
        Me.tab_杭一覧.Controls.Add(Me.tpg_杭一覧)
        Me.tab_杭一覧.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.tab_杭一覧.HotTrack = True
        Me.tab_杭一覧.Location = New System.Drawing.Point(0, 0)
        Me.tab_杭一覧.Name = "tab_杭一覧"
        Me.tab_杭一覧.Padding = New System.Drawing.Point(0, 0)
        Me.tab_杭一覧.ShowCaption = True
        Me.tab_杭一覧.ShowTabs = False
        Me.tab_杭一覧.Size = New System.Drawing.Size(367, 290)
        Me.tab_杭一覧.TabIndex = 0
        Me.tab_杭一覧.TabSizeMode = C1.Win.C1Command.TabSizeModeEnum.Squeeze
        Me.tab_杭一覧.TabsShowFocusCues = False
        Me.tab_杭一覧.TabsSpacing = 2
        Me.tab_杭一覧.TabStyle = C1.Win.C1Command.TabStyleEnum.Office2007
        Me.C1ThemeController1.SetTheme(Me.tab_杭一覧, "(default)")
        '
        'tpg_杭一覧
        '
        Me.tpg_杭一覧.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.tpg_杭一覧.BackColor = System.Drawing.Color.White
        Me.tpg_杭一覧.CaptionText = "杭一覧"
        Me.tpg_杭一覧.CaptionVisible = True
        Me.tpg_杭一覧.Controls.Add(Me.pnl_杭一覧_main)
        Me.tpg_杭一覧.Font = New System.Drawing.Font("メイリオ", 11.25!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.tpg_杭一覧.Location = New System.Drawing.Point(1, 1)
        Me.tpg_杭一覧.Name = "tpg_杭一覧"
        Me.tpg_杭一覧.Size = New System.Drawing.Size(365, 288)
        Me.tpg_杭一覧.TabIndex = 0
        '
        'pnl_杭一覧_main
        '
        Me.pnl_杭一覧_main.BackColor = System.Drawing.Color.White
        Me.pnl_杭一覧_main.Controls.Add(Me.pnl_sht_杭一覧)
        Me.pnl_杭一覧_main.Controls.Add(Me.pnl_杭一覧_sub)
        Me.pnl_杭一覧_main.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_杭一覧_main.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_杭一覧_main.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_杭一覧_main.Location = New System.Drawing.Point(0, 27)
        Me.pnl_杭一覧_main.Name = "pnl_杭一覧_main"
        Me.pnl_杭一覧_main.Size = New System.Drawing.Size(365, 261)
        Me.pnl_杭一覧_main.TabIndex = 3
        Me.C1ThemeController1.SetTheme(Me.pnl_杭一覧_main, "(default)")
        '
        'pnl_sht_杭一覧
        '
        Me.pnl_sht_杭一覧.BackColor = System.Drawing.Color.White
        Me.pnl_sht_杭一覧.Controls.Add(Me.sht_杭一覧)
        Me.pnl_sht_杭一覧.Controls.Add(Me.pic_sht_杭一覧)
        Me.pnl_sht_杭一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pnl_sht_杭一覧.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_sht_杭一覧.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_sht_杭一覧.Location = New System.Drawing.Point(0, 31)
        Me.pnl_sht_杭一覧.Name = "pnl_sht_杭一覧"
        Me.pnl_sht_杭一覧.Size = New System.Drawing.Size(365, 230)
        Me.pnl_sht_杭一覧.TabIndex = 4
        Me.C1ThemeController1.SetTheme(Me.pnl_sht_杭一覧, "(default)")
        '
        'sht_杭一覧
        '
        Me.sht_杭一覧.ContextMenuStrip = Me.cms_杭一覧
        Me.sht_杭一覧.Data = CType(resources.GetObject("sht_杭一覧.Data"), GrapeCity.Win.ElTabelleSheet.SheetData)
        Me.sht_杭一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.sht_杭一覧.Location = New System.Drawing.Point(0, 0)
        Me.sht_杭一覧.Name = "sht_杭一覧"
        Me.sht_杭一覧.Size = New System.Drawing.Size(365, 230)
        Me.sht_杭一覧.TabIndex = 1
        '
        'cms_杭一覧
        '
        Me.cms_杭一覧.BackColor = System.Drawing.Color.White
        Me.cms_杭一覧.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.btn_コピー})
        Me.cms_杭一覧.Name = "cms_杭一覧"
        Me.cms_杭一覧.Size = New System.Drawing.Size(100, 26)
        Me.C1ThemeController1.SetTheme(Me.cms_杭一覧, "(default)")
        '
        'btn_コピー
        '
        Me.btn_コピー.Image = CType(resources.GetObject("btn_コピー.Image"), System.Drawing.Image)
        Me.btn_コピー.Name = "btn_コピー"
        Me.btn_コピー.Size = New System.Drawing.Size(99, 22)
        Me.btn_コピー.Text = "コピー"
        '
        'pic_sht_杭一覧
        '
        Me.pic_sht_杭一覧.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_sht_杭一覧.Location = New System.Drawing.Point(0, 0)
        Me.pic_sht_杭一覧.Name = "pic_sht_杭一覧"
        Me.pic_sht_杭一覧.Size = New System.Drawing.Size(365, 230)
        Me.pic_sht_杭一覧.TabIndex = 2
        Me.pic_sht_杭一覧.TabStop = False
        '
        'pnl_杭一覧_sub
        '
        Me.pnl_杭一覧_sub.BackColor = System.Drawing.Color.White
        Me.pnl_杭一覧_sub.Controls.Add(Me.btn_クリア)
        Me.pnl_杭一覧_sub.Controls.Add(Me.btn_項目)
        Me.pnl_杭一覧_sub.Controls.Add(Me.btn_絞込)
        Me.pnl_杭一覧_sub.Controls.Add(Me.btn_選択)
        Me.pnl_杭一覧_sub.Dock = System.Windows.Forms.DockStyle.Top
        Me.pnl_杭一覧_sub.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.pnl_杭一覧_sub.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.pnl_杭一覧_sub.Location = New System.Drawing.Point(0, 0)
        Me.pnl_杭一覧_sub.Name = "pnl_杭一覧_sub"
        Me.pnl_杭一覧_sub.Size = New System.Drawing.Size(365, 31)
        Me.pnl_杭一覧_sub.TabIndex = 3
        Me.C1ThemeController1.SetTheme(Me.pnl_杭一覧_sub, "(default)")
        '
        'btn_クリア
        '
        Me.btn_クリア.BackColor = System.Drawing.Color.Transparent
        Me.btn_クリア.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_クリア.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_クリア.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_クリア.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_クリア.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_クリア.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_クリア.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_クリア.Image = CType(resources.GetObject("btn_クリア.Image"), System.Drawing.Image)
        Me.btn_クリア.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_クリア.Location = New System.Drawing.Point(169, 2)
        Me.btn_クリア.Name = "btn_クリア"
        Me.btn_クリア.Size = New System.Drawing.Size(83, 26)
        Me.btn_クリア.TabIndex = 51
        Me.btn_クリア.Text = "全て表示"
        Me.btn_クリア.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.btn_クリア, "(default)")
        Me.btn_クリア.UseVisualStyleBackColor = True
        '
        'btn_項目
        '
        Me.btn_項目.Anchor = CType((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.btn_項目.BackColor = System.Drawing.Color.Transparent
        Me.btn_項目.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_項目.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_項目.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_項目.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_項目.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_項目.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_項目.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_項目.Image = CType(resources.GetObject("btn_項目.Image"), System.Drawing.Image)
        Me.btn_項目.ImageAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.btn_項目.Location = New System.Drawing.Point(339, 2)
        Me.btn_項目.Name = "btn_項目"
        Me.btn_項目.Size = New System.Drawing.Size(23, 26)
        Me.btn_項目.TabIndex = 5
        Me.C1ThemeController1.SetTheme(Me.btn_項目, "(default)")
        Me.btn_項目.UseVisualStyleBackColor = True
        '
        'btn_絞込
        '
        Me.btn_絞込.BackColor = System.Drawing.Color.Transparent
        Me.btn_絞込.FlatAppearance.BorderColor = System.Drawing.Color.FromArgb(CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer), CType(CType(171, Byte), Integer))
        Me.btn_絞込.FlatAppearance.CheckedBackColor = System.Drawing.Color.FromArgb(CType(CType(146, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.btn_絞込.FlatAppearance.MouseDownBackColor = System.Drawing.Color.FromArgb(CType(CType(177, Byte), Integer), CType(CType(214, Byte), Integer), CType(CType(240, Byte), Integer))
        Me.btn_絞込.FlatAppearance.MouseOverBackColor = System.Drawing.Color.FromArgb(CType(CType(205, Byte), Integer), CType(CType(230, Byte), Integer), CType(CType(245, Byte), Integer))
        Me.btn_絞込.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.btn_絞込.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        Me.btn_絞込.ForeColor = System.Drawing.Color.FromArgb(CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer), CType(CType(68, Byte), Integer))
        Me.btn_絞込.Image = CType(resources.GetObject("btn_絞込.Image"), System.Drawing.Image)
        Me.btn_絞込.ImageAlign = System.Drawing.ContentAlignment.MiddleLeft
        Me.btn_絞込.Location = New System.Drawing.Point(80, 2)
        Me.btn_絞込.Name = "btn_絞込"
        Me.btn_絞込.Size = New System.Drawing.Size(83, 26)
        Me.btn_絞込.TabIndex = 4
        Me.btn_絞込.Text = "施工期間"
        Me.btn_絞込.TextAlign = System.Drawing.ContentAlignment.MiddleRight
        Me.C1ThemeController1.SetTheme(Me.btn_絞込, "(default)")
        Me.btn_絞込.UseVisualStyleBackColor = True
        '
        'pic_tlp_杭一覧_項目
        '
        Me.pic_tlp_杭一覧_項目.Dock = System.Windows.Forms.DockStyle.Fill
        Me.pic_tlp_杭一覧_項目.Location = New System.Drawing.Point(0, 0)
        Me.pic_tlp_杭一覧_項目.Name = "pic_tlp_杭一覧_項目"
        Me.pic_tlp_杭一覧_項目.Size = New System.Drawing.Size(375, 597)
        Me.pic_tlp_杭一覧_項目.TabIndex = 6
        Me.pic_tlp_杭一覧_項目.TabStop = False
        '
        'C1StatusBar1
        '
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonLabel計画本数)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator6)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonLabel施工済み本数)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator7)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonLabel施工期間)
        Me.C1StatusBar1.LeftPaneItems.Add(Me.RibbonSeparator8)
        Me.C1StatusBar1.Location = New System.Drawing.Point(0, 597)
        Me.C1StatusBar1.Name = "C1StatusBar1"
        Me.C1StatusBar1.RightPaneItems.Add(Me.RibbonButtonファイル情報)
        Me.C1StatusBar1.Size = New System.Drawing.Size(1269, 22)
        Me.C1ThemeController1.SetTheme(Me.C1StatusBar1, "(default)")
        Me.C1StatusBar1.ToolTipSettings.BackColor = System.Drawing.Color.White
        Me.C1StatusBar1.ToolTipSettings.BackgroundGradient = C1.Win.Ribbon.ToolTipGradient.None
        Me.C1StatusBar1.ToolTipSettings.Border = True
        Me.C1StatusBar1.ToolTipSettings.BorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.C1StatusBar1.ToolTipSettings.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.C1StatusBar1.ToolTipSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.C1StatusBar1.ToolTipSettings.InitialDelay = 900
        Me.C1StatusBar1.ToolTipSettings.ReshowDelay = 180
        Me.C1StatusBar1.ToolTipSettings.Shadow = False
        '
        'RibbonLabel計画本数
        '
        Me.RibbonLabel計画本数.Name = "RibbonLabel計画本数"
        Me.RibbonLabel計画本数.Text = "計画本数"
        '
        'RibbonSeparator6
        '
        Me.RibbonSeparator6.Name = "RibbonSeparator6"
        '
        'RibbonLabel施工済み本数
        '
        Me.RibbonLabel施工済み本数.Name = "RibbonLabel施工済み本数"
        Me.RibbonLabel施工済み本数.Text = "施工済み本数"
        '
        'RibbonSeparator7
        '
        Me.RibbonSeparator7.Name = "RibbonSeparator7"
        '
        'RibbonLabel施工期間
        '
        Me.RibbonLabel施工期間.Name = "RibbonLabel施工期間"
        Me.RibbonLabel施工期間.Text = "施工期間"
        '
        'RibbonSeparator8
        '
        Me.RibbonSeparator8.Name = "RibbonSeparator8"
        '
        'RibbonButtonファイル情報
        '
        Me.RibbonButtonファイル情報.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(256, 256), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonファイル情報.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonファイル情報.Name = "RibbonButtonファイル情報"
        Me.RibbonButtonファイル情報.Text = "ファイル情報"
        '
        'tmr_倍率_回転角
        '
        Me.tmr_倍率_回転角.Enabled = True
        '
        'C1Ribbon_Main
        '
        Me.C1Ribbon_Main.ApplicationMenuHolder = Me.RibbonApplicationMenu1
        Me.C1Ribbon_Main.BottomToolBarHolder = Me.RibbonBottomToolBar1
        Me.C1Ribbon_Main.ConfigToolBarHolder = Me.RibbonConfigToolBar1
        Me.C1Ribbon_Main.Location = New System.Drawing.Point(0, 0)
        Me.C1Ribbon_Main.MoreButton.ToolTip = Nothing
        Me.C1Ribbon_Main.Name = "C1Ribbon_Main"
        Me.C1Ribbon_Main.QatHolder = Me.RibbonQat1
        Me.C1Ribbon_Main.Size = New System.Drawing.Size(1269, 161)
        Me.C1Ribbon_Main.Tabs.Add(Me.RibbonTabホーム)
        Me.C1Ribbon_Main.Tabs.Add(Me.RibbonTab表示)
        Me.C1Ribbon_Main.Tabs.Add(Me.RibbonTab共有)
        Me.C1Ribbon_Main.Tabs.Add(Me.RibbonTab開発者用)
        Me.C1Ribbon_Main.Tabs.Add(Me.RibbonTabヘルプ)
        Me.C1ThemeController1.SetTheme(Me.C1Ribbon_Main, "(default)")
        Me.C1Ribbon_Main.ToolTipSettings.BackColor = System.Drawing.Color.White
        Me.C1Ribbon_Main.ToolTipSettings.BackgroundGradient = C1.Win.Ribbon.ToolTipGradient.None
        Me.C1Ribbon_Main.ToolTipSettings.Border = True
        Me.C1Ribbon_Main.ToolTipSettings.BorderColor = System.Drawing.Color.FromArgb(CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer), CType(CType(190, Byte), Integer))
        Me.C1Ribbon_Main.ToolTipSettings.Font = New System.Drawing.Font("Segoe UI", 9.75!)
        Me.C1Ribbon_Main.ToolTipSettings.ForeColor = System.Drawing.Color.FromArgb(CType(CType(93, Byte), Integer), CType(CType(93, Byte), Integer), CType(CType(93, Byte), Integer))
        Me.C1Ribbon_Main.ToolTipSettings.InitialDelay = 900
        Me.C1Ribbon_Main.ToolTipSettings.ReshowDelay = 180
        Me.C1Ribbon_Main.ToolTipSettings.Shadow = False
        Me.C1Ribbon_Main.TopToolBarHolder = Me.RibbonTopToolBar1
        '
        'RibbonApplicationMenu1
        '
        Me.RibbonApplicationMenu1.Name = "RibbonApplicationMenu1"
        Me.RibbonApplicationMenu1.Visible = False
        '
        'RibbonBottomToolBar1
        '
        Me.RibbonBottomToolBar1.Name = "RibbonBottomToolBar1"
        '
        'RibbonConfigToolBar1
        '
        Me.RibbonConfigToolBar1.Name = "RibbonConfigToolBar1"
        '
        'RibbonQat1
        '
        Me.RibbonQat1.Name = "RibbonQat1"
        '
        'RibbonTabホーム
        '
        Me.RibbonTabホーム.Groups.Add(Me.RibbonGroup出来形)
        Me.RibbonTabホーム.Groups.Add(Me.RibbonGroup高さ方向)
        Me.RibbonTabホーム.Groups.Add(Me.RibbonGroup視点操作)
        Me.RibbonTabホーム.Groups.Add(Me.RibbonGroupアプリ)
        Me.RibbonTabホーム.Groups.Add(Me.RibbonGroup終了)
        Me.RibbonTabホーム.Name = "RibbonTabホーム"
        Me.RibbonTabホーム.Text = "ホーム"
        '
        'RibbonGroup出来形
        '
        Me.RibbonGroup出来形.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup出来形.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup出来形.Items.Add(Me.RibbonComboBox表示対象)
        Me.RibbonGroup出来形.Name = "RibbonGroup出来形"
        Me.RibbonGroup出来形.Text = "出来形"
        '
        'RibbonComboBox表示対象
        '
        Me.RibbonComboBox表示対象.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RibbonComboBox表示対象.Items.Add(Me.RibbonButton表示対象_計画のみ2D)
        Me.RibbonComboBox表示対象.Items.Add(Me.RibbonButton表示対象_計画のみ3D)
        Me.RibbonComboBox表示対象.Items.Add(Me.RibbonButton表示対象_計画実績)
        Me.RibbonComboBox表示対象.Items.Add(Me.RibbonButton表示対象_実績のみ)
        Me.RibbonComboBox表示対象.Label = "表示対象"
        Me.RibbonComboBox表示対象.Name = "RibbonComboBox表示対象"
        Me.RibbonComboBox表示対象.TextAreaWidth = 130
        '
        'RibbonButton表示対象_計画のみ2D
        '
        Me.RibbonButton表示対象_計画のみ2D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton表示対象_計画のみ2D.IconSet"), System.Drawing.Image)))
        Me.RibbonButton表示対象_計画のみ2D.Name = "RibbonButton表示対象_計画のみ2D"
        Me.RibbonButton表示対象_計画のみ2D.Text = "計画のみ表示(2D)"
        '
        'RibbonButton表示対象_計画のみ3D
        '
        Me.RibbonButton表示対象_計画のみ3D.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton表示対象_計画のみ3D.IconSet"), System.Drawing.Image)))
        Me.RibbonButton表示対象_計画のみ3D.Name = "RibbonButton表示対象_計画のみ3D"
        Me.RibbonButton表示対象_計画のみ3D.Text = "計画のみ表示(3D)"
        '
        'RibbonButton表示対象_計画実績
        '
        Me.RibbonButton表示対象_計画実績.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton表示対象_計画実績.IconSet"), System.Drawing.Image)))
        Me.RibbonButton表示対象_計画実績.Name = "RibbonButton表示対象_計画実績"
        Me.RibbonButton表示対象_計画実績.Text = "計画＋実績表示"
        '
        'RibbonButton表示対象_実績のみ
        '
        Me.RibbonButton表示対象_実績のみ.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton表示対象_実績のみ.IconSet"), System.Drawing.Image)))
        Me.RibbonButton表示対象_実績のみ.Name = "RibbonButton表示対象_実績のみ"
        Me.RibbonButton表示対象_実績のみ.Text = "実績のみ表示"
        '
        'RibbonGroup高さ方向
        '
        Me.RibbonGroup高さ方向.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup高さ方向.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup高さ方向.Items.Add(Me.RibbonComboBoxZ軸の設定)
        Me.RibbonGroup高さ方向.Name = "RibbonGroup高さ方向"
        Me.RibbonGroup高さ方向.Text = "高さ(Z軸)方向"
        '
        'RibbonComboBoxZ軸の設定
        '
        Me.RibbonComboBoxZ軸の設定.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RibbonComboBoxZ軸の設定.Items.Add(Me.RibbonButton標高表示)
        Me.RibbonComboBoxZ軸の設定.Items.Add(Me.RibbonButton深度表示)
        Me.RibbonComboBoxZ軸の設定.Label = "Z軸の設定"
        Me.RibbonComboBoxZ軸の設定.Name = "RibbonComboBoxZ軸の設定"
        Me.RibbonComboBoxZ軸の設定.TextAreaWidth = 60
        '
        'RibbonButton標高表示
        '
        Me.RibbonButton標高表示.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton標高表示.IconSet"), System.Drawing.Image)))
        Me.RibbonButton標高表示.Name = "RibbonButton標高表示"
        Me.RibbonButton標高表示.Text = "標高表示"
        '
        'RibbonButton深度表示
        '
        Me.RibbonButton深度表示.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton深度表示.IconSet"), System.Drawing.Image)))
        Me.RibbonButton深度表示.Name = "RibbonButton深度表示"
        Me.RibbonButton深度表示.Text = "深度表示"
        '
        'RibbonGroup視点操作
        '
        Me.RibbonGroup視点操作.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(2771, 2771), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup視点操作.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonToggleButtonフリー回転)
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonToggleButton横方向に回転)
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonToggleButton縦方向に回転)
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonToggleButton上下左右に移動)
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonButton初期位置に移動)
        Me.RibbonGroup視点操作.Items.Add(Me.RibbonButton水平方向に切替)
        Me.RibbonGroup視点操作.Name = "RibbonGroup視点操作"
        Me.RibbonGroup視点操作.Text = "視点操作"
        '
        'RibbonToggleButtonフリー回転
        '
        Me.RibbonToggleButtonフリー回転.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(2771, 2771), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonフリー回転.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButtonフリー回転.Name = "RibbonToggleButtonフリー回転"
        Me.RibbonToggleButtonフリー回転.Text = "フリー回転"
        Me.RibbonToggleButtonフリー回転.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonToggleButton横方向に回転
        '
        Me.RibbonToggleButton横方向に回転.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(2771, 2771), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButton横方向に回転.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButton横方向に回転.Name = "RibbonToggleButton横方向に回転"
        Me.RibbonToggleButton横方向に回転.Text = "横方向に回転"
        Me.RibbonToggleButton横方向に回転.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonToggleButton縦方向に回転
        '
        Me.RibbonToggleButton縦方向に回転.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(2771, 2771), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButton縦方向に回転.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButton縦方向に回転.Name = "RibbonToggleButton縦方向に回転"
        Me.RibbonToggleButton縦方向に回転.Text = "縦方向に回転"
        Me.RibbonToggleButton縦方向に回転.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonToggleButton上下左右に移動
        '
        Me.RibbonToggleButton上下左右に移動.IconSet.Add(New C1.Framework.C1BitmapIcon("AutoFit", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 8))
        Me.RibbonToggleButton上下左右に移動.Name = "RibbonToggleButton上下左右に移動"
        Me.RibbonToggleButton上下左右に移動.Text = "上下左右に移動"
        Me.RibbonToggleButton上下左右に移動.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonButton初期位置に移動
        '
        Me.RibbonButton初期位置に移動.IconSet.Add(New C1.Framework.C1BitmapIcon("Revert", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 241))
        Me.RibbonButton初期位置に移動.Name = "RibbonButton初期位置に移動"
        Me.RibbonButton初期位置に移動.Text = "初期位置に移動"
        Me.RibbonButton初期位置に移動.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonButton水平方向に切替
        '
        Me.RibbonButton水平方向に切替.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(512, 512), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButton水平方向に切替.IconSet"), System.Drawing.Image)))
        Me.RibbonButton水平方向に切替.Name = "RibbonButton水平方向に切替"
        Me.RibbonButton水平方向に切替.Text = "水平方向に切替"
        Me.RibbonButton水平方向に切替.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonGroupアプリ
        '
        Me.RibbonGroupアプリ.IconSet.Add(New C1.Framework.C1BitmapIcon("Themes", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 462))
        Me.RibbonGroupアプリ.Items.Add(Me.RibbonComboBoxテーマ)
        Me.RibbonGroupアプリ.Name = "RibbonGroupアプリ"
        Me.RibbonGroupアプリ.Text = "外観"
        '
        'RibbonComboBoxテーマ
        '
        Me.RibbonComboBoxテーマ.DropDownStyle = C1.Win.Ribbon.RibbonComboBoxStyle.DropDownList
        Me.RibbonComboBoxテーマ.Label = "テーマ"
        Me.RibbonComboBoxテーマ.Name = "RibbonComboBoxテーマ"
        Me.RibbonComboBoxテーマ.TextAreaWidth = 120
        '
        'RibbonGroup終了
        '
        Me.RibbonGroup終了.Items.Add(Me.RibbonButton終了)
        Me.RibbonGroup終了.Name = "RibbonGroup終了"
        Me.RibbonGroup終了.Text = "終了"
        Me.RibbonGroup終了.Visible = False
        '
        'RibbonButton終了
        '
        Me.RibbonButton終了.IconSet.Add(New C1.Framework.C1BitmapIcon("DefaultImage", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "DefaultImage", -1))
        Me.RibbonButton終了.IconSet.Add(New C1.Framework.C1BitmapIcon("Cancel2", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 25))
        Me.RibbonButton終了.Name = "RibbonButton終了"
        Me.RibbonButton終了.Text = "閉じる"
        Me.RibbonButton終了.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonTab表示
        '
        Me.RibbonTab表示.Groups.Add(Me.RibbonGroup10)
        Me.RibbonTab表示.Groups.Add(Me.RibbonGroup1)
        Me.RibbonTab表示.Groups.Add(Me.RibbonGroup9)
        Me.RibbonTab表示.Name = "RibbonTab表示"
        Me.RibbonTab表示.Text = "表示"
        '
        'RibbonGroup10
        '
        Me.RibbonGroup10.IconSet.Add(New C1.Framework.C1BitmapIcon("Colors", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 80))
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox区分を表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox杭番を表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator1)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox空堀部表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox合否表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox計画深度部表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator3)
        Me.RibbonGroup10.Items.Add(Me.RibbonLabel区分杭番サイズ)
        Me.RibbonGroup10.Items.Add(Me.RibbonTrackBar号棟杭番サイズ)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator2)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox1m毎に深度を表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonLabel深度標高サイズ)
        Me.RibbonGroup10.Items.Add(Me.RibbonTrackBar深度サイズ)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator4)
        Me.RibbonGroup10.Items.Add(Me.RibbonCheckBox方位記号を表示)
        Me.RibbonGroup10.Items.Add(Me.RibbonSeparator5)
        Me.RibbonGroup10.Items.Add(Me.RibbonButton杭表示詳細設定)
        Me.RibbonGroup10.Items.Add(Me.RibbonButtonその他色設定)
        Me.RibbonGroup10.Name = "RibbonGroup10"
        Me.RibbonGroup10.Text = "表示"
        '
        'RibbonCheckBox区分を表示
        '
        Me.RibbonCheckBox区分を表示.Name = "RibbonCheckBox区分を表示"
        Me.RibbonCheckBox区分を表示.Text = "区分を表示"
        '
        'RibbonCheckBox杭番を表示
        '
        Me.RibbonCheckBox杭番を表示.Name = "RibbonCheckBox杭番を表示"
        Me.RibbonCheckBox杭番を表示.Text = "杭番を表示"
        '
        'RibbonSeparator1
        '
        Me.RibbonSeparator1.Name = "RibbonSeparator1"
        '
        'RibbonCheckBox空堀部表示
        '
        Me.RibbonCheckBox空堀部表示.Name = "RibbonCheckBox空堀部表示"
        Me.RibbonCheckBox空堀部表示.Text = "空堀部表示"
        '
        'RibbonCheckBox合否表示
        '
        Me.RibbonCheckBox合否表示.Name = "RibbonCheckBox合否表示"
        Me.RibbonCheckBox合否表示.Text = "合否表示"
        '
        'RibbonCheckBox計画深度部表示
        '
        Me.RibbonCheckBox計画深度部表示.Name = "RibbonCheckBox計画深度部表示"
        Me.RibbonCheckBox計画深度部表示.Text = "設計深度部を表示"
        '
        'RibbonSeparator3
        '
        Me.RibbonSeparator3.Name = "RibbonSeparator3"
        '
        'RibbonLabel区分杭番サイズ
        '
        Me.RibbonLabel区分杭番サイズ.Name = "RibbonLabel区分杭番サイズ"
        Me.RibbonLabel区分杭番サイズ.Text = "区分・杭番サイズ"
        '
        'RibbonTrackBar号棟杭番サイズ
        '
        Me.RibbonTrackBar号棟杭番サイズ.Maximum = 120
        Me.RibbonTrackBar号棟杭番サイズ.Minimum = -120
        Me.RibbonTrackBar号棟杭番サイズ.Name = "RibbonTrackBar号棟杭番サイズ"
        '
        'RibbonSeparator2
        '
        Me.RibbonSeparator2.Name = "RibbonSeparator2"
        '
        'RibbonCheckBox1m毎に深度を表示
        '
        Me.RibbonCheckBox1m毎に深度を表示.Name = "RibbonCheckBox1m毎に深度を表示"
        Me.RibbonCheckBox1m毎に深度を表示.Text = "1m毎に深度を表示"
        '
        'RibbonLabel深度標高サイズ
        '
        Me.RibbonLabel深度標高サイズ.Name = "RibbonLabel深度標高サイズ"
        Me.RibbonLabel深度標高サイズ.Text = "深度・標高サイズ"
        '
        'RibbonTrackBar深度サイズ
        '
        Me.RibbonTrackBar深度サイズ.Maximum = 120
        Me.RibbonTrackBar深度サイズ.Minimum = -120
        Me.RibbonTrackBar深度サイズ.Name = "RibbonTrackBar深度サイズ"
        '
        'RibbonSeparator4
        '
        Me.RibbonSeparator4.Name = "RibbonSeparator4"
        '
        'RibbonCheckBox方位記号を表示
        '
        Me.RibbonCheckBox方位記号を表示.Name = "RibbonCheckBox方位記号を表示"
        Me.RibbonCheckBox方位記号を表示.Text = "方位記号を表示"
        '
        'RibbonSeparator5
        '
        Me.RibbonSeparator5.Name = "RibbonSeparator5"
        '
        'RibbonButton杭表示詳細設定
        '
        Me.RibbonButton杭表示詳細設定.IconSet.Add(New C1.Framework.C1BitmapIcon("ColorGallery1", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 77))
        Me.RibbonButton杭表示詳細設定.Name = "RibbonButton杭表示詳細設定"
        Me.RibbonButton杭表示詳細設定.Text = "杭表示詳細設定"
        '
        'RibbonButtonその他色設定
        '
        Me.RibbonButtonその他色設定.IconSet.Add(New C1.Framework.C1BitmapIcon("Colors", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 80))
        Me.RibbonButtonその他色設定.Name = "RibbonButtonその他色設定"
        Me.RibbonButtonその他色設定.Text = "その他色設定"
        '
        'RibbonGroup1
        '
        Me.RibbonGroup1.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup1.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup1.Items.Add(Me.RibbonCheckBoxワイヤーフレーム)
        Me.RibbonGroup1.Name = "RibbonGroup1"
        Me.RibbonGroup1.Text = "計画データレンダリング"
        '
        'RibbonCheckBoxワイヤーフレーム
        '
        Me.RibbonCheckBoxワイヤーフレーム.Name = "RibbonCheckBoxワイヤーフレーム"
        Me.RibbonCheckBoxワイヤーフレーム.Text = "ワイヤフレーム"
        '
        'RibbonGroup9
        '
        Me.RibbonGroup9.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup9.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup9.Items.Add(Me.RibbonCheckBox立体表示)
        Me.RibbonGroup9.Items.Add(Me.RibbonCheckBox鏡面反射)
        Me.RibbonGroup9.Name = "RibbonGroup9"
        Me.RibbonGroup9.Text = "実績データレンダリング"
        '
        'RibbonCheckBox立体表示
        '
        Me.RibbonCheckBox立体表示.Name = "RibbonCheckBox立体表示"
        Me.RibbonCheckBox立体表示.Text = "立体表示"
        '
        'RibbonCheckBox鏡面反射
        '
        Me.RibbonCheckBox鏡面反射.Name = "RibbonCheckBox鏡面反射"
        Me.RibbonCheckBox鏡面反射.Text = "鏡面反射"
        '
        'RibbonTab共有
        '
        Me.RibbonTab共有.Groups.Add(Me.RibbonGroup2)
        Me.RibbonTab共有.Groups.Add(Me.RibbonGroup8)
        Me.RibbonTab共有.Groups.Add(Me.RibbonGroup11)
        Me.RibbonTab共有.Groups.Add(Me.RibbonGroup12)
        Me.RibbonTab共有.Name = "RibbonTab共有"
        Me.RibbonTab共有.Text = "共有"
        '
        'RibbonGroup2
        '
        Me.RibbonGroup2.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonGroup2.IconSet"), System.Drawing.Image)))
        Me.RibbonGroup2.Items.Add(Me.RibbonToggleButtonyfindzファイル出力)
        Me.RibbonGroup2.Name = "RibbonGroup2"
        Me.RibbonGroup2.Text = "yfindzファイル"
        '
        'RibbonToggleButtonyfindzファイル出力
        '
        Me.RibbonToggleButtonyfindzファイル出力.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonToggleButtonyfindzファイル出力.IconSet"), System.Drawing.Image)))
        Me.RibbonToggleButtonyfindzファイル出力.Name = "RibbonToggleButtonyfindzファイル出力"
        Me.RibbonToggleButtonyfindzファイル出力.Text = "出力"
        Me.RibbonToggleButtonyfindzファイル出力.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonGroup8
        '
        Me.RibbonGroup8.Items.Add(Me.RibbonToggleButton印刷)
        Me.RibbonGroup8.Name = "RibbonGroup8"
        Me.RibbonGroup8.Text = "プリンター"
        '
        'RibbonToggleButton印刷
        '
        Me.RibbonToggleButton印刷.IconSet.Add(New C1.Framework.C1BitmapIcon("Print", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 322))
        Me.RibbonToggleButton印刷.Name = "RibbonToggleButton印刷"
        Me.RibbonToggleButton印刷.Text = "印刷"
        Me.RibbonToggleButton印刷.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonGroup11
        '
        Me.RibbonGroup11.Items.Add(Me.RibbonToggleButton画像ファイル出力)
        Me.RibbonGroup11.Name = "RibbonGroup11"
        Me.RibbonGroup11.Text = "画像ファイル"
        '
        'RibbonToggleButton画像ファイル出力
        '
        Me.RibbonToggleButton画像ファイル出力.IconSet.Add(New C1.Framework.C1BitmapIcon("InsertCaption", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 227))
        Me.RibbonToggleButton画像ファイル出力.Name = "RibbonToggleButton画像ファイル出力"
        Me.RibbonToggleButton画像ファイル出力.Text = "出力"
        Me.RibbonToggleButton画像ファイル出力.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonGroup12
        '
        Me.RibbonGroup12.Items.Add(Me.RibbonToggleButtonクリップボードコピー)
        Me.RibbonGroup12.Name = "RibbonGroup12"
        Me.RibbonGroup12.Text = "クリップボード"
        '
        'RibbonToggleButtonクリップボードコピー
        '
        Me.RibbonToggleButtonクリップボードコピー.IconSet.Add(New C1.Framework.C1BitmapIcon("CrossReference", New System.Drawing.Size(16, 16), System.Drawing.Color.Transparent, "Preset_SmallImages", 100))
        Me.RibbonToggleButtonクリップボードコピー.Name = "RibbonToggleButtonクリップボードコピー"
        Me.RibbonToggleButtonクリップボードコピー.Text = "コピー"
        Me.RibbonToggleButtonクリップボードコピー.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonTab開発者用
        '
        Me.RibbonTab開発者用.Groups.Add(Me.RibbonGroup5)
        Me.RibbonTab開発者用.Name = "RibbonTab開発者用"
        Me.RibbonTab開発者用.Text = "開発者用"
        Me.RibbonTab開発者用.Visible = False
        '
        'RibbonGroup5
        '
        Me.RibbonGroup5.Items.Add(Me.RibbonButton杭情報確認)
        Me.RibbonGroup5.Name = "RibbonGroup5"
        Me.RibbonGroup5.Text = "デバッグ"
        '
        'RibbonButton杭情報確認
        '
        Me.RibbonButton杭情報確認.IconSet.Add(New C1.Framework.C1BitmapIcon("ProtectSheet", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 218))
        Me.RibbonButton杭情報確認.Name = "RibbonButton杭情報確認"
        Me.RibbonButton杭情報確認.Text = "杭情報確認"
        Me.RibbonButton杭情報確認.TextImageRelation = C1.Win.Ribbon.TextImageRelation.ImageAboveText
        '
        'RibbonTabヘルプ
        '
        Me.RibbonTabヘルプ.Groups.Add(Me.RibbonGroup7)
        Me.RibbonTabヘルプ.Name = "RibbonTabヘルプ"
        Me.RibbonTabヘルプ.Text = "ヘルプ"
        '
        'RibbonGroup7
        '
        Me.RibbonGroup7.IconSet.Add(New C1.Framework.C1BitmapIcon("Help1", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 132))
        Me.RibbonGroup7.Items.Add(Me.RibbonButton操作説明書を開く)
        Me.RibbonGroup7.Items.Add(Me.RibbonButtonバージョン情報)
        Me.RibbonGroup7.Name = "RibbonGroup7"
        Me.RibbonGroup7.Text = "ヘルプ"
        '
        'RibbonButton操作説明書を開く
        '
        Me.RibbonButton操作説明書を開く.IconSet.Add(New C1.Framework.C1BitmapIcon("Help1", New System.Drawing.Size(37, 37), System.Drawing.Color.Transparent, "Preset_LargeImages", 132))
        Me.RibbonButton操作説明書を開く.Name = "RibbonButton操作説明書を開く"
        Me.RibbonButton操作説明書を開く.Text = "操作説明書を開く(&H)"
        Me.RibbonButton操作説明書を開く.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonButtonバージョン情報
        '
        Me.RibbonButtonバージョン情報.IconSet.Add(New C1.Framework.C1BitmapIcon(Nothing, New System.Drawing.Size(49, 49), System.Drawing.Color.Transparent, CType(resources.GetObject("RibbonButtonバージョン情報.IconSet"), System.Drawing.Image)))
        Me.RibbonButtonバージョン情報.Name = "RibbonButtonバージョン情報"
        Me.RibbonButtonバージョン情報.Text = "バージョン情報"
        Me.RibbonButtonバージョン情報.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage
        '
        'RibbonTopToolBar1
        '
        Me.RibbonTopToolBar1.Name = "RibbonTopToolBar1"
        '
        'C1ThemeController1
        '
        Me.C1ThemeController1.Theme = "Office2016White"
        '
        'tmr_Invalidate
        '
        Me.tmr_Invalidate.Interval = 1
        '
        'dcm_main
        '
        Me.dcm_main.ParentContainer = Me
        '
        'imgList_選択
        '
        Me.imgList_選択.ImageStream = CType(resources.GetObject("imgList_選択.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.imgList_選択.TransparentColor = System.Drawing.Color.Transparent
        Me.imgList_選択.Images.SetKeyName(0, "plan2d.ico")
        Me.imgList_選択.Images.SetKeyName(1, "plan3d.ico")
        Me.imgList_選択.Images.SetKeyName(2, "exe_plan.ico")
        Me.imgList_選択.Images.SetKeyName(3, "exe.ico")
        Me.imgList_選択.Images.SetKeyName(4, "delete.ico")
        '
        'frm_main
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.None
        Me.AutoSize = True
        Me.BackgroundColor = System.Drawing.Color.Gray
        Me.ClientSize = New System.Drawing.Size(1269, 780)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.C1Ribbon_Main)
        Me.Font = New System.Drawing.Font("メイリオ", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(128, Byte))
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.IsMdiContainer = True
        Me.Margin = New System.Windows.Forms.Padding(3, 4, 3, 4)
        Me.Name = "frm_main"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Tag = "1277, 788"
        Me.Text = "Y-FIND"
        Me.C1ThemeController1.SetTheme(Me, "(default)")
        CType(Me.trk_回転角, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_glc_3D.ResumeLayout(False)
        Me.pnl_回転角.ResumeLayout(False)
        CType(Me.pic_Right, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Left, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_倍率.ResumeLayout(False)
        CType(Me.trk_倍率, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Plus, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_Minus, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_main.ResumeLayout(False)
        Me.pnl_main.PerformLayout()
        CType(Me.nud_倍率, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.nud_回転角, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.ctn_Docking.Panel1.ResumeLayout(False)
        Me.ctn_Docking.Panel2.ResumeLayout(False)
        CType(Me.ctn_Docking, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ctn_Docking.ResumeLayout(False)
        Me.pnl_Docking.ResumeLayout(False)
        Me.tlp_杭一覧_項目.ResumeLayout(False)
        Me.pnl_項目_Docking.ResumeLayout(False)
        CType(Me.doc_項目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.doc_項目.ResumeLayout(False)
        CType(Me.tab_項目, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_項目.ResumeLayout(False)
        Me.tpg_項目.ResumeLayout(False)
        Me.pnl_項目_main.ResumeLayout(False)
        Me.pnl_項目_main.PerformLayout()
        Me.pnl_sht_項目1.ResumeLayout(False)
        CType(Me.sht_項目1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_sht_項目1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_一般管理, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_項目_sub.ResumeLayout(False)
        Me.pnl_項目_sub.PerformLayout()
        CType(Me.pic_不合格, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_空掘, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.pic_計画杭, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_杭一覧_Docking.ResumeLayout(False)
        CType(Me.doc_杭一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.doc_杭一覧.ResumeLayout(False)
        CType(Me.tab_杭一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.tab_杭一覧.ResumeLayout(False)
        Me.tpg_杭一覧.ResumeLayout(False)
        Me.pnl_杭一覧_main.ResumeLayout(False)
        Me.pnl_sht_杭一覧.ResumeLayout(False)
        CType(Me.sht_杭一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.cms_杭一覧.ResumeLayout(False)
        CType(Me.pic_sht_杭一覧, System.ComponentModel.ISupportInitialize).EndInit()
        Me.pnl_杭一覧_sub.ResumeLayout(False)
        CType(Me.pic_tlp_杭一覧_項目, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1StatusBar1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1Ribbon_Main, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.C1ThemeController1, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.dcm_main, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

    Friend WithEvents btn_更新 As Button
    Friend WithEvents lbl_最小値2 As Label
    Friend WithEvents lbl_最大値2 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents btn_選択 As Button
    Friend WithEvents lbl_空掘 As Label
    Friend WithEvents cbo_項目1 As ComboBox
    Friend WithEvents txt_最小値2 As TextBox
    Friend WithEvents txt_最大値2 As TextBox
    Friend WithEvents pnl_glc_3D As Panel
    Friend WithEvents glc_3D As OpenTK.GLControl
    Friend WithEvents btn_最小値2_Up As Button
    Friend WithEvents btn_最小値2_Down As Button
    Friend WithEvents btn_最大値2_Up As Button
    Friend WithEvents btn_最大値2_Down As Button
    Friend WithEvents trk_倍率 As TrackBar
    Friend WithEvents Panel1 As Panel
    Friend WithEvents lbl_不合格 As Label
    Friend WithEvents trk_回転角 As TrackBar
    Friend WithEvents nud_回転角 As NumericUpDown
    Friend WithEvents nud_倍率 As NumericUpDown
    Friend WithEvents Label11 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents pnl_main As Panel
    Friend WithEvents cbo_項目2 As ComboBox
    Friend WithEvents tmr_倍率_回転角 As Timer
    Friend WithEvents pnl_倍率 As Panel
    Friend WithEvents pnl_回転角 As Panel
    Friend WithEvents pic_Plus As PictureBox
    Friend WithEvents pic_Minus As PictureBox
    Friend WithEvents pic_Right As PictureBox
    Friend WithEvents pic_Left As PictureBox
    Friend WithEvents C1Ribbon_Main As C1.Win.Ribbon.C1Ribbon
    Friend WithEvents RibbonApplicationMenu1 As C1.Win.Ribbon.RibbonApplicationMenu
    Friend WithEvents RibbonBottomToolBar1 As C1.Win.Ribbon.RibbonBottomToolBar
    Friend WithEvents RibbonConfigToolBar1 As C1.Win.Ribbon.RibbonConfigToolBar
    Friend WithEvents RibbonQat1 As C1.Win.Ribbon.RibbonQat
    Friend WithEvents RibbonTabホーム As C1.Win.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup出来形 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonTopToolBar1 As C1.Win.Ribbon.RibbonTopToolBar
    Friend WithEvents RibbonGroup高さ方向 As C1.Win.Ribbon.RibbonGroup

    Friend WithEvents RibbonGroup視点操作 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonTab開発者用 As C1.Win.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup5 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton杭情報確認 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents C1ThemeController1 As C1.Win.C1Themes.C1ThemeController
    Friend WithEvents RibbonGroupアプリ As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton終了 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonComboBoxZ軸の設定 As C1.Win.Ribbon.RibbonComboBox
    Friend WithEvents RibbonComboBox表示対象 As C1.Win.Ribbon.RibbonComboBox
    Friend WithEvents RibbonButton表示対象_計画のみ2D As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton表示対象_計画のみ3D As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton表示対象_計画実績 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton表示対象_実績のみ As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonToggleButton横方向に回転 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButton縦方向に回転 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButton上下左右に移動 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonGroup8 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonTabヘルプ As C1.Win.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup7 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton初期位置に移動 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonTab表示 As C1.Win.Ribbon.RibbonTab
    Friend WithEvents RibbonGroup9 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonGroup10 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonButton操作説明書を開く As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonバージョン情報 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton標高表示 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton深度表示 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonCheckBox区分を表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBox杭番を表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparator2 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonCheckBox方位記号を表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparator3 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonTrackBar号棟杭番サイズ As C1.Win.Ribbon.RibbonTrackBar
    Friend WithEvents RibbonCheckBox1m毎に深度を表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonSeparator4 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonTrackBar深度サイズ As C1.Win.Ribbon.RibbonTrackBar
    Friend WithEvents RibbonSeparator5 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButton杭表示詳細設定 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButtonその他色設定 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonGroup11 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonGroup12 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonTab共有 As C1.Win.Ribbon.RibbonTab
    Friend WithEvents RibbonCheckBox鏡面反射 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBox空堀部表示 As C1.Win.Ribbon.RibbonCheckBox

    Friend WithEvents RibbonComboBoxテーマ As C1.Win.Ribbon.RibbonComboBox
    Friend WithEvents C1StatusBar1 As C1.Win.Ribbon.C1StatusBar
    Friend WithEvents ctn_Docking As System.Windows.Forms.SplitContainer
    Friend WithEvents RibbonLabel計画本数 As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonSeparator6 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonLabel施工期間 As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel施工済み本数 As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonSeparator7 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonGroup1 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonCheckBoxワイヤーフレーム As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents RibbonCheckBox立体表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents lbl_項目2 As System.Windows.Forms.Label
    Friend WithEvents lbl_項目1 As System.Windows.Forms.Label
    Friend WithEvents RibbonSeparator1 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonCheckBox合否表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents pic_不合格 As System.Windows.Forms.PictureBox
    Friend WithEvents pic_空掘 As System.Windows.Forms.PictureBox
    Friend WithEvents sht_項目1 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents pnl_項目_sub As System.Windows.Forms.Panel
    Friend WithEvents RibbonToggleButtonフリー回転 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents tmr_Invalidate As System.Windows.Forms.Timer
    Friend WithEvents btn_中間値設定 As System.Windows.Forms.Button
    Friend WithEvents pic_計画杭 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_計画杭 As System.Windows.Forms.Label
    Friend WithEvents RibbonLabel区分杭番サイズ As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonLabel深度標高サイズ As C1.Win.Ribbon.RibbonLabel
    Friend WithEvents RibbonSeparator8 As C1.Win.Ribbon.RibbonSeparator
    Friend WithEvents RibbonButtonファイル情報 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonButton水平方向に切替 As C1.Win.Ribbon.RibbonButton
    Friend WithEvents RibbonGroup2 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents RibbonToggleButtonyfindzファイル出力 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButton印刷 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButton画像ファイル出力 As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonToggleButtonクリップボードコピー As C1.Win.Ribbon.RibbonToggleButton
    Friend WithEvents RibbonGroup終了 As C1.Win.Ribbon.RibbonGroup
    Friend WithEvents pic_一般管理 As System.Windows.Forms.PictureBox
    Friend WithEvents lbl_一般管理 As System.Windows.Forms.Label
    Friend WithEvents doc_杭一覧 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents tab_杭一覧 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tpg_杭一覧 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents dcm_main As C1.Win.C1Command.C1DockingManager
    Friend WithEvents sht_杭一覧 As GrapeCity.Win.ElTabelleSheet.Sheet
    Friend WithEvents btn_絞込 As System.Windows.Forms.Button
End Class
