Namespace Global.YFIND_Model

    ''' <summary>
    ''' .yfindz ファイルの中身(gzip 圧縮した JSON)。送信側から .NET Remoting でも渡されるため Serializable。
    ''' JSON の名前はメンバー名そのまま。
    ''' </summary>
    <Serializable>
    Public Class YFIND
        ''' <summary>
        ''' Any of these fields is left as Nothing when the JSON being read lacks that key.
        ''' </summary>
        Public メタデータ As メタデータ
        Public 現場 As 現場
        Public 杭 As List(Of Pile)
        ''' <summary>表示設定。ファイルに無ければ Nothing。</summary>
        Public 設定 As YFINDSettings
    End Class

    <Serializable>
    Public Class メタデータ
        Public アプリケーション名 As String
        Public アプリケーションバージョン As String
        ''' <summary>"2.0" との文字列比較で古い形式を判定する。</summary>
        Public フォーマットバージョン As String
        ''' <summary>
        ''' The date is kept as text and shown as it is in the file information dialog.
        ''' </summary>
        Public 出力日時 As String
    End Class

    <Serializable>
    Public Class 現場
        Public 現場名 As String
        ''' <summary>各項目の上限値の既定。0 以下は未設定。</summary>
        Public 流量の基準 As Decimal
        Public 羽根切回数の基準 As Decimal
        Public トルクの基準 As Decimal
    End Class

    <Serializable>
    Public Class Pile

        ''' <summary>
        ''' 合格と Pass、不合格と Fail は同じ値。ToString は宣言順に並べた値を二分探索して名前を選ぶため、
        ''' この 4 つの並びでは 1 が 2 番目(合格)、2 が 3 番目(不合格)になる。杭一覧はこの名前を ○ × に置き換える。
        ''' 0 は判定なし(描画で Nothing を渡す)。
        ''' </summary>
        Public Enum 合否判定
            Pass = 1
            合格 = 1
            不合格 = 2
            Fail = 2
        End Enum

        ''' <summary>深度ごとの施工記録。計測項目は 表示項目 と同じ名前。</summary>
        <Serializable>
        Public Class 施工記録
            ''' <summary>
            ''' The time is kept as text. The construction-period filter skips any entry that IsDate
            ''' rejects.
            ''' </summary>
            Public 日時 As String
            Public 深度 As Decimal
            Public 流量 As Decimal
            Public 羽根切回数 As Decimal
            Public フィード速度 As Decimal
            Public 瞬時流量 As Decimal
            Public 回転数 As Decimal
            Public 回転トルク As Decimal
            Public 圧入力 As Decimal
            Public 比抵抗 As Decimal
        End Class

        Public 号棟 As String
        Public 杭番 As String
        ''' <summary>座標・標高(m)。実績は計測していなければ Nothing。</summary>
        Public 誘導目標X As Decimal
        Public 誘導目標Y As Decimal
        ''' <summary>
        ''' The planned X and Y are always present, but the planned elevation may be Nothing.
        ''' </summary>
        Public 誘導目標Z As Decimal?
        Public 誘導実績X As Decimal?
        Public 誘導実績Y As Decimal?
        Public 誘導実績Z As Decimal?
        ''' <summary>杭径(mm)、長さ(m)。</summary>
        Public 杭径 As Decimal
        Public 空堀長 As Decimal
        Public 改良長 As Decimal
        ''' <summary>
        ''' The actual values are Nothing when not measured, while the planned values above them
        ''' default to 0.
        ''' </summary>
        Public 実績_杭径 As Decimal?
        Public 実績_空堀長 As Decimal?
        Public 実績_改良長 As Decimal?
        ''' <summary>JSON では名前(合格 / 不合格)で読み書きする。</summary>
        <Newtonsoft.Json.JsonConverter(GetType(Newtonsoft.Json.Converters.StringEnumConverter))>
        Public 合否判定_総合 As 合否判定?
        ''' <summary>着底トルク(kN・m)。Nothing なら施工データの最後から求める。</summary>
        Public 着底トルク As Decimal?
        ''' <summary>施工していなければ Nothing か空。</summary>
        Public 施工データ As List(Of 施工記録)
    End Class

End Namespace
