Partial Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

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
