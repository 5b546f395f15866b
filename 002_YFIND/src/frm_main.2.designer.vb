Partial Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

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
End Class
