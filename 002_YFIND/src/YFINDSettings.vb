Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Namespace Global.YFIND_Model

    ''' <summary>
    ''' 現場ごとの表示設定。.yfindz に入り、閉じる時に現場ごとのファイルにも保存される。
    ''' XmlSerializer と JSON はどちらも公開フィールドを名前で書く。
    ''' </summary>
    <Serializable>
    Public Class YFINDSettings

        ''' <summary>
        ''' Settings.vb のフォルダの隣。ファイル名を連結するため \ で終わる。
        ''' </summary>
        Private Shared ReadOnly Property SettingFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Y-FIND\DataSettings\"

        ''' <summary>閾値と色の組。</summary>
        <Serializable>
        Public Class Data
            ''' <summary>
            ''' This is the threshold of one row, and PileColor is the colour used for that row.
            ''' </summary>
            Public ItemValue As Decimal
            ''' <summary>ARGB</summary>
            Public PileColor As Integer

            ''' <summary>
            ''' XmlSerializer needs a public parameterless constructor to create each Data before it
            ''' fills the fields.
            ''' </summary>
            Public Sub New()
            End Sub

            Public Sub New(itemValue As Decimal, pileColor As Integer)
                Me.ItemValue = itemValue
                Me.PileColor = pileColor
            End Sub
        End Class

        ''' <summary>
        ''' The field names are the element names in the XML and the JSON. Renaming a field leaves
        ''' its value in existing files unread, and the field keeps its default.
        ''' </summary>
        Public chk_方位記号描画 As Boolean
        Public chk_号棟描画 As Boolean
        Public chk_杭番描画 As Boolean
        Public chk_空掘部分描画 As Boolean
        Public chk_合否判定描画 As Boolean
        Public chk_ワイヤーフレーム描画 As Boolean
        Public chk_水平面描画 As Boolean
        Public chk_立体表示 As Boolean
        Public chk_鏡面反射 As Boolean
        Public chk_計画未達 As Boolean
        Public chk_縞非表示 As Boolean
        Public trk_号棟杭番サイズ As Integer
        Public trk_深度サイズ As Integer

        ''' <summary>表示項目ごとの閾値の表(下限値から上限値の順)。</summary>
        Public DataJaggedArray As Data()()
        ''' <summary>色に使う表示項目と縞に使う表示項目。</summary>
        Public 表示項目切替_色 As Integer
        Public 表示項目切替_縞 As Integer

        ''' <summary>ARGB。0 は未設定。</summary>
        Public EmpColor As Integer
        Public FailColor As Integer
        Public GeneAdminColor As Integer
        Public PlanColor As Integer
        Public ClearColor As Integer
        Public NumberColor As Integer
        Public PlaneColor2 As Integer
        Public PlaneColor3 As Integer
        Public DepthColor As Integer

        ''' <summary>設定を書いた利用者の SID。</summary>
        Public SID As String

        ''' <summary>現場名のファイル名に使えない文字を _ にしたもの。</summary>
        Private Shared Function SettingFilePath(model As YFIND) As String
            ' A model with no 現場, or with no 現場名, gives an empty name, so the file becomes just
            ' ".xml" in the folder.
            Dim name As String = If(model.現場?.現場名, "")
            ' GetInvalidFileNameChars depends on the platform, so \ and / are added to keep every
            ' site name inside SettingFolder. For example, "A棟/B" becomes "A棟_B.xml".
            For Each c In Path.GetInvalidFileNameChars().Concat({"\"c, "/"c})
                name = name.Replace(c, "_"c)
            Next
            Return SettingFolder + name + ".xml"
        End Function

        ''' <summary>
        ''' その現場の保存済み設定。無ければ Nothing。
        ''' </summary>
        Public Shared Function Load(model As YFIND) As YFINDSettings
            Dim filePath = SettingFilePath(model)
            ' The method returns Nothing, not default settings, so the caller decides what to use
            ' when no file exists.
            If Not File.Exists(filePath) Then Return Nothing
            Dim xs = New XmlSerializer(GetType(YFINDSettings))
            ' Files are read as UTF-8 without a byte order mark, the same encoding Save writes.
            Using sr As StreamReader = New StreamReader(filePath, New UTF8Encoding(False))
                ' A malformed file makes Deserialize throw, and the exception passes to the
                ' caller.
                Return CType(xs.Deserialize(sr), YFINDSettings)
            End Using
        End Function

        ''' <summary>
        ''' モデルの設定をその現場のファイルに上書きする。先に CreateSettingFolder を呼ぶこと。
        ''' </summary>
        Public Shared Sub Save(model As YFIND)
            Dim xs = New XmlSerializer(GetType(YFINDSettings))
            ' False overwrites any earlier file. If the folder is missing, the StreamWriter cannot
            ' open the path, which is why CreateSettingFolder must run first.
            Using sw As StreamWriter = New StreamWriter(SettingFilePath(model), False, New UTF8Encoding(False))
                xs.Serialize(sw, model.設定)
            End Using
        End Sub

        Public Shared Sub CreateSettingFolder()
            'ファイル保存場所作成
            If Not Directory.Exists(SettingFolder) Then
                ' CreateDirectory also creates any missing parent folder, so one call makes both
                ' Y-FIND and DataSettings.
                Directory.CreateDirectory(SettingFolder)
            End If
        End Sub

    End Class

End Namespace
