' Declares enumerations of named positions for sheets, a selection list and displayable items;
' each is unassigned, so members count up from zero in order of declaration.
Imports C1.Win.C1Ribbon
Imports Microsoft.Win32
Imports System.Drawing.Printing
Imports System.Runtime.CompilerServices
Imports System.Xml.XPath

Public Enum sht_Info_Col
    開始深度
    終了深度
    項目_値
    項目_達成率
    項目_RGB
    項目_色
End Enum
Public Enum sht_Pile_Col
    号棟
    杭番
    実績改良長
    着底トルク
    確認
End Enum
Public Enum sht_設定_Col
    色
    項目
    値
    減少
    増加
    挿入
    削除
End Enum
Public Enum sht_項目1_Col
    色
    項目
    値
    減少
    増加
End Enum
Public Enum 選択_Index
    計画のみ2D
    計画のみ3D
    計画実績
    実績のみ
    中止
End Enum
Public Enum 表示項目
    流量
    羽根切回数
    フィード速度
    瞬時流量
    回転数
    回転トルク
    圧入力
    比抵抗
End Enum
''' <summary>
''' Twenty-two members, so the last one, 着底トルクkNm, has the value 21.
''' </summary>
Public Enum sht_杭一覧_Col
    表示
    実績データ表示
    改良体番号_区分
    改良体番号_杭番
    日付
    施工済
    設計値_Xm
    設計値_Ym
    設計値_改良体天端深度Hm
    設計値_深度m
    施工実績_杭径mm
    施工実績_Xm
    施工実績_Ym
    施工実績_改良体天端深度Hm
    施工実績_改良長m
    施工実績_深度m
    規格値_ΔXm
    規格値_ΔYm
    基準高_ΔHcm
    設計深度_ΔLcm
    合否判定
    着底トルクkNm
End Enum
