' Holds the shared state of the main ribbon form. This includes references to its child forms, two
' YFIND model instances, X/Y/Z extents, per-mode pile data and per-degree depths, texture atlas
' handles, the remote object, and the docking panels, buttons and picture boxes of its side panes.
' Only declarations appear here, with no logic.
Imports C1.Win.Ribbon
Imports OpenTK
Imports YFIND.Remote

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

#Region "フォーム(子)"
    ''' <summary>
    ''' Each child form field holds Nothing until a form instance is assigned to it.
    ''' </summary>
    Public f_Colors As frm_Colors
    Public f_DisplaySettings As frm_DisplaySettings
    Public f_Loading As frm_Loading
    Public f_Splash As frm_Splash
    Public f_Version As frm_Version
    Public f_FileVersion As frm_FileVersion
    Public f_Starting As frm_starting
    Public f_KeyBoard As frm_KeyBoard
    Public f_PileInfo As frm_PileInfo
    Public f_Filter As frm_Filter
    Public f_Item As frm_Item
#End Region

#Region "フィールド"
    Public m_YF_Model As YFIND_Model.YFIND '保存時使用
    ''' <summary>
    ''' A separate field from m_YF_Model, so two model instances can be held at the same time.
    ''' </summary>
    Public m_Save_YF_Model As YFIND_Model.YFIND
    ''' <summary>
    ''' The X and Y extents are Public, while the Z extents below are Private to this class.
    ''' </summary>
    Public m_Min_X As Double
    Public m_Min_Y As Double
    Public m_Max_X As Double
    Public m_Max_Y As Double
    Private m_Max_Z As Double
    Private m_Min_Z As Double
    Private m_MaxDiameter As Double
    Private m_MaxPileTextLength As Integer
    Private m_HorVerPlaneMaxSize As Double '前面・側面ビューの最大サイズ(南北、東西の大きい方を設定)
    Public m_EyeTargetDistance As Double
    ''' <summary>
    ''' The outer array is indexed by mode, and each element is a two-dimensional string array, so
    ''' one value is read as m_PileDatas(mode)(i, j).
    ''' </summary>
    Public m_PileDatas()(,) As String '各Modeでの全データ
    Public m_MaxDepths() As Double '各Degreeでの最大深度

    Private m_位置_深度() As dat_位置
    Private m_位置_標高() As dat_位置
    Private m_DisplayListIndexArray As Integer()

    ''' <summary>
    ''' Nullable, so HasValue stays False until a number is stored, which separates an unset atlas
    ''' from one stored as zero.
    ''' </summary>
    Private m_intTextureAtlas_Number As Nullable(Of Integer)
    Private m_intTextureAtlas_Depth As Nullable(Of Integer)
    Private m_strTextureAtlas_Number As String
    Private m_strTextureAtlas_Depth As String
    ''' <summary>
    ''' Declared without a size, it stays Nothing until an array is assigned.
    ''' </summary>
    Private m_BackUp_Values As Integer()
    Private m_BackUp_選択_Image As Image

#End Region


#Region "変数宣言"
    Private m_obj_remote As RemoteObjectYFIND
    Public m_e_ylink As RemoteObjectYFIND.OpenEventArgs
    Private bmp As System.Drawing.Bitmap
#End Region

#Region "色変更・追加用変数"
    Private m_杭一覧_Size As Size
    Private m_項目_Size As Size
#End Region

    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Compile-time constants, so these vertex counts cannot change at run time.
    ''' </summary>
    Private Const ro_TotalVertex_Line As Integer = 4
    Private Const ro_TotalVertex_Polygon As Integer = 32

    Friend WithEvents btn_項目 As Button
    Friend WithEvents doc_項目 As C1.Win.C1Command.C1CommandDock
    Friend WithEvents tab_項目 As C1.Win.C1Command.C1DockingTab
    Friend WithEvents tpg_項目 As C1.Win.C1Command.C1DockingTabPage
    Friend WithEvents pnl_項目_main As Panel

    Friend WithEvents pnl_杭一覧_main As Panel
    Friend WithEvents btn_項目_クリア As Button
    Friend WithEvents RibbonCheckBox計画深度部表示 As C1.Win.Ribbon.RibbonCheckBox
    Friend WithEvents tlp_杭一覧_項目 As TableLayoutPanel
    Friend WithEvents pnl_杭一覧_sub As Panel
    Friend WithEvents btn_クリア As Button
    Friend WithEvents cms_杭一覧 As ContextMenuStrip
    Friend WithEvents btn_コピー As ToolStripMenuItem
    Friend WithEvents imgList_選択 As ImageList
    Friend WithEvents pnl_項目_Docking As Panel
    Friend WithEvents pnl_杭一覧_Docking As Panel
    Friend WithEvents pnl_Docking As Panel
    Friend WithEvents pic_tlp_杭一覧_項目 As PictureBox
    Friend WithEvents pnl_sht_杭一覧 As Panel
    Friend WithEvents pic_sht_杭一覧 As PictureBox
    Friend WithEvents pnl_sht_項目1 As Panel
    Friend WithEvents pic_sht_項目1 As PictureBox

End Class
