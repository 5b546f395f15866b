Partial Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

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
End Class
