' Stores application settings as XML in one fixed file under the user's local application data
' folder, with XmlSerializer writing and reading an instance's public fields. CreateSettingFolder
' has to run before the first Save, because StreamWriter does not create a missing folder, and
' Load expects the file to exist already.
Imports System.IO
Imports System.Text
Imports System.Xml.Serialization

Public Class Settings

    Private Shared ReadOnly Property SettingFolder As String = Environment.GetFolderPath(Environment.SpecialFolder.LocalApplicationData) + "\Y-FIND\Settings\"
    Private Shared ReadOnly Property SettingFilePath As String = SettingFolder + "Setting.xml"

    ''' <summary>
    ''' 杭情報を確認ダイアログボックスを表示する
    ''' </summary>
    Public 杭情報確認 As Boolean

    ''' <summary>
    ''' 適用テーマ
    ''' </summary>
    Public Theme As String = ""

    ''' <summary>
    ''' テストサーバーからダウンロードする
    ''' </summary>
    Public DownLoadFromTestServer As Boolean

    ''' <summary>
    ''' XmlSerializer writes and reads public fields like these, the list of strings included.
    ''' </summary>
    Public C1Ribbon_Main_Minimized As Boolean
    Public C1Ribbon_Main_QAT_BelowRibbon As Boolean
    Public C1Ribbon_Main_QAT_Items As List(Of String)


    ''' <summary>
    ''' 設定ファイルを読み込みます
    ''' </summary>
    Public Shared Function Load() As Settings
        Dim instance As Settings = Nothing
        Dim xs = New XmlSerializer(GetType(Settings))
        ' Using UTF-8 without a byte order mark matches what Save writes.
        Using sr As StreamReader = New StreamReader(SettingFilePath, New UTF8Encoding(False))
            instance = CType(xs.Deserialize(sr), Settings)
        End Using
        Return instance
    End Function

    ''' <summary>
    ''' 設定を保存する
    ''' </summary>
    Public Shared Sub Save(stg As Settings)
        Dim xs = New XmlSerializer(GetType(Settings))
        ' False replaces any existing file instead of appending to it.
        Using sw As StreamWriter = New StreamWriter(SettingFilePath, False, New UTF8Encoding(False))
            xs.Serialize(sw, stg)
        End Using
    End Sub

    Public Shared Sub CreateSettingFolder()
        'ファイル保存場所作成
        If Not Directory.Exists(SettingFolder) Then
            Directory.CreateDirectory(SettingFolder)
        End If
    End Sub


End Class
