' Loads and saves site models as gzip-compressed UTF-8 JSON, shifts the loaded piles so their plan
' coordinates are centred on the origin, and fills the ribbon summary and the pile list grid from
' them. FileLoad decompresses and deserializes, then LoadYFINDData keeps a deep copy in
' m_Save_YF_Model before shifting the X/Y values of m_YF_Model. Initialize_Setting must run after
' that, because it reads both copies row by row and derives the view sizes from the loaded piles.
' FileSave writes through FileSaveMain, going through a temporary file for some paths. Get_SID
' looks up the current user's SID through WMI.
Imports System.IO
Imports System.ComponentModel
Imports System.Text

Imports YFIND_Model
Imports C1.Win.C1Command
Imports Newtonsoft.Json
Imports System.Management
Imports System.IO.Compression

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

    'Viewに表示するYFINDモデルインスタンス

    '保存用のYFINDモデルインスタンス

    'Xの最小値

    'Xの最大値

    'Yの最大値

    'Zの最大値

    'Zの最小値

    'Diameterの最大値

    '杭名の最大文字数

    '視点の目標までの距離

    'Progress用の杭名リスト

    '設定ファイル保存フラグ

#Region "Function"

    ''' <summary>
    ''' Returns the actual Z when it is set, otherwise the target Z, so piles without a recorded
    ''' result still get a usable height.
    ''' </summary>
    Public Function Get誘導実績Z(pile As YFIND_Model.Pile) As Double
        Return If(pile.誘導実績Z, Get誘導目標Z(pile))
    End Function

    ''' <summary>
    ''' A pile with no overall judgement counts as passed.
    ''' </summary>
    Public Function Get合否判定(pile As YFIND_Model.Pile) As YFIND_Model.Pile.合否判定
        Return If(pile.合否判定_総合, YFIND_Model.Pile.合否判定.合格)
    End Function

    ''' <summary>
    ''' A pile counts as constructed only when its construction data list exists and holds at least
    ''' one record.
    ''' </summary>
    Public Function Get施工済み(pile As YFIND_Model.Pile) As Boolean
        Return pile.施工データ IsNot Nothing AndAlso pile.施工データ.Count > 0
    End Function

    ''' <summary>
    ''' Returns the same instance it was given, which is now m_YF_Model with shifted coordinates.
    ''' </summary>
    Private Function LoadYFINDData(YFINDData As YFIND_Model.YFIND) As Object
        Dim YList As IEnumerable(Of Double)
        Dim XList As IEnumerable(Of Double)
        Dim CenterY As Double
        Dim CenterX As Double

        ' With no piles the message is raised before the model is taken, so a shown site stays
        ' drawn and the caller's Catch shows the message, clears the save flag and closes the form.
        If YFINDData.杭 Is Nothing OrElse YFINDData.杭.Count = 0 Then
            Throw New Exception("杭が存在しません。")
        Else
            m_YF_Model = YFINDData
            ' The clone is taken before the shift, so m_Save_YF_Model keeps the file's original
            ' coordinates; the grid shows those and FileSave can write them back unchanged.
            m_Save_YF_Model = DeepClone(m_YF_Model)
            ' Target and actual values both count toward the bounding box. For example, target Y
            ' values 10 and 50 with an actual value of 52 give a centre of (10 + 52) / 2 = 31.
            YList = m_YF_Model.杭.SelectMany(Function(pile) {CDbl(pile.誘導目標Y), Get誘導実績Y(pile)})
            XList = m_YF_Model.杭.SelectMany(Function(pile) {CDbl(pile.誘導目標X), Get誘導実績X(pile)})

            '中心座標
            CenterY = (YList.Min + YList.Max) / 2
            CenterX = (XList.Min + XList.Max) / 2

            '中心座標を原点へ移動
            For Each pile As YFIND_Model.Pile In m_YF_Model.杭
                pile.誘導目標Y -= CenterY
                pile.誘導目標X -= CenterX
                ' Actual coordinates are nullable and are shifted only when present, so missing
                ' results stay Nothing instead of turning into -Center.
                If pile.誘導実績Y IsNot Nothing Then
                    pile.誘導実績Y -= CenterY
                End If
                If pile.誘導実績X IsNot Nothing Then
                    pile.誘導実績X -= CenterX
                End If
            Next
        End If

        Return YFINDData
    End Function

    Private Function Get_SID() As String
        Dim UserName As String = Environment.UserName
        Dim DomainName As String = Environment.UserDomainName
        Dim strSQL As String = ""

        ' WMI query text. Backslashes and single quotes in the user and domain names are escaped
        ' so that they cannot end the quoted literal early.
        strSQL &= " Select * FROM Win32_UserAccount " & vbCrLf
        strSQL &= String.Format(" WHERE Name = '{0}' AND Domain = '{1}' ",
                                UserName.Replace("\", "\\").Replace("'", "\'"),
                                DomainName.Replace("\", "\\").Replace("'", "\'"))

        ' Both the searcher and the result collection are disposed, even when the loop returns
        ' early.
        Using searcher As New ManagementObjectSearcher("root\CIMV2", strSQL), accounts As ManagementObjectCollection = searcher.Get()
            For Each mo As ManagementObject In accounts
                ' Returns the SID of the first matching account; when there is none, the method
                ' falls through to Nothing.
                Return CStr(mo.Properties("SID").Value)
            Next
        End Using

        Return Nothing
    End Function

#End Region

#Region "File"

    Private Sub FileLoad(filePath As String)
        ' The extension check ignores case; any other extension makes the call do nothing, with no
        ' message.
        If Path.GetExtension(filePath).ToLower = ".yfindz" Then
            Dim bytes As New List(Of Byte)
            ' A VB array bound of 4096 gives 4097 elements; only the first 4096 are filled on each
            ' read.
            Dim buffer(4096) As Byte
            Dim readSize As Integer
            Dim json As String

            Using fs As New FileStream(filePath, FileMode.Open, FileAccess.Read)
                Using gz As New GZipStream(fs, CompressionMode.Decompress)
                    ' Read can return fewer bytes than requested, so the loop stops only on 0,
                    ' which marks the end of the decompressed stream.
                    Do
                        readSize = gz.Read(buffer, 0, 4096)
                        If readSize > 0 Then
                            For i As Integer = 0 To readSize - 1
                                bytes.Add(buffer(i))
                            Next
                        End If
                    Loop While readSize > 0
                End Using
            End Using

            ' The decompressed bytes are decoded as UTF-8 to match FileSaveMain. Any exception
            ' from deserializing or from LoadYFINDData goes up to the caller.
            json = Encoding.UTF8.GetString(bytes.ToArray)
            LoadYFINDData(JsonConvert.DeserializeObject(Of YFIND_Model.YFIND)(json))
        End If
    End Sub

    Private Sub FileSave(filePath As String, YF_Model As YFIND_Model.YFIND)
        If Not String.IsNullOrWhiteSpace(filePath) AndAlso Path.GetExtension(filePath).ToLower = ".yfindz" Then
            ' Paths for which VB2.LeftB returns "c" are written in place. All other paths are
            ' written to a local temporary file first and then copied over the target with
            ' overwrite enabled.
            If VB2.LeftB(filePath, 1).ToLower = "c" Then
                FileSaveMain(filePath, YF_Model)
            Else
                '一時ファイルに保存してからコピー
                Dim tempFile As String = Path.GetTempFileName()
                FileSaveMain(tempFile, YF_Model)
                Try
                    ' If the copy fails, the error is logged and shown, and Delete is skipped, so
                    ' the temporary file stays behind.
                    File.Copy(tempFile, filePath, True)
                    File.Delete(tempFile)
                Catch ex As Exception
                    Log.Default.Error(ex)
                    MessageBox.Show(ex.Message)
                End Try
            End If
        End If
    End Sub

    Private Sub FileSaveMain(filePath As String, YF_Model As YFIND_Model.YFIND)
        ' Whatever is passed in is serialized, so the caller decides whether the centred model or
        ' the saved copy is written.
        Dim json As String = JsonConvert.SerializeObject(YF_Model)
        Dim buffer(4096) As Byte
        Dim readSize As Integer

        ' FileMode.Create truncates an existing file. The Using blocks close the GZipStream before
        ' the FileStream, which lets the gzip trailer be written before the file closes.
        Using fs As New FileStream(filePath, FileMode.Create, FileAccess.Write)
            Using gz As New GZipStream(fs, CompressionMode.Compress)
                Using ms As New MemoryStream(Encoding.UTF8.GetBytes(json))
                    Do
                        readSize = ms.Read(buffer, 0, 4096)
                        If readSize > 0 Then
                            gz.Write(buffer, 0, readSize)
                        End If
                    Loop While readSize > 0
                End Using
            End Using
        End Using
    End Sub

#End Region

#Region "Procedure"

    ''' <summary>
    ''' Expects m_YF_Model and m_Save_YF_Model to be loaded and to hold their piles in the same
    ''' order. A failure in the ribbon summary is swallowed, but later steps still assume the pile
    ''' list is not Nothing.
    ''' </summary>
    Private Sub Initialize_Setting()

        '形状データのロード後に実行するメソッド！

        Text = "Y-FIND  現場名：" & Get現場名(m_YF_Model.現場)

        Dim dblYList As List(Of Double)

        If m_YF_Model.杭.Count > 0 Then
            Try
                '杭の計画本数
                Dim intPlannedPileCount As Integer = m_YF_Model.杭.Count

                '杭の施工数
                Dim intSekoPileCount As Integer = m_YF_Model.杭.Where(Function(pile) Get施工済み(pile)).Count

                '総施工期間
                Dim 施工日時 As IEnumerable(Of String) = m_YF_Model.杭.
                    Where(Function(pile) Get施工済み(pile)).
                    SelectMany(Function(pile) pile.施工データ.Select(Function(result) result.日時))

                RibbonLabel計画本数.Text = String.Format("計画本数：{0}", intPlannedPileCount.ToString)
                RibbonLabel施工済み本数.Text = String.Format("施工済み本数：{0}", intSekoPileCount.ToString)
                ' The period is the smallest and largest date string, compared as text, so it
                ' matches the real time order only when every string uses the same sortable
                ' format.
                RibbonLabel施工期間.Text = "施工期間：" & If(施工日時.Count > 0, 施工日時.Min & "～" & 施工日時.Max, "")

            Catch ex As Exception

            End Try

        End If

        '杭の径の最大値

        m_MaxDiameter = m_YF_Model.杭.
            Select(Function(pile) Math.Max(pile.杭径, Get実績_杭径(pile)) / 1000).
            Append(1.0).Max

        '杭名の文字数の最大値
        m_MaxPileTextLength = m_YF_Model.杭.
            Select(Function(x) VB2.LenB(Get号棟(x) & " " & Get杭番(x))).
            Append(1).Max

        '表示倍率の設定後に実行
        Set_XY座標(False)

        ' The larger plan span plus 1.5 diameters. For example, an X span of 40, a Y span of 30
        ' and a diameter of 1.2 give 40 + 1.8 = 41.8.
        Me.m_HorVerPlaneMaxSize = Math.Max(Me.m_Max_X - Me.m_Min_X, Me.m_Max_Y - Me.m_Min_Y) + Me.m_MaxDiameter * 1.5
        dblYList = Get_HeightList()
        ' Takes the first and last entries of the height list as the Z bounds, rounded outward to
        ' whole values.
        Me.m_Min_Z = Math.Floor(Val(dblYList.First))
        Me.m_Max_Z = Math.Ceiling(Val(dblYList.Last))
        '視点の目標までの距離
        Me.m_EyeTargetDistance = Math.Pow(Math.Pow(Me.m_Max_X - Me.m_Min_X + Me.m_MaxDiameter * 1.5, 2) + Math.Pow(Me.m_Max_Y - Me.m_Min_Y + Me.m_MaxDiameter * 1.5, 2) + Math.Pow(2 * (Me.m_Max_Z - Me.m_Min_Z), 2), 1 / 2)

        'ホイール倍率の最大値
        Dim intMaxWheelMagnification As Integer = CInt(Math.Max(3, Math.Floor(Math.Log(2.15 * m_HorVerPlaneMaxSize / m_MaxDiameter, 2) * 2 + 1)))

        nud_倍率.Maximum = intMaxWheelMagnification
        trk_倍率.Maximum = intMaxWheelMagnification * 100

        'コントロールの初期化
        Me.sht_杭一覧.Redraw = False
        Me.sht_杭一覧.MaxRows = Me.m_YF_Model.杭.Count

        ' The row index pairs each pile with the saved pile at the same index in m_Save_YF_Model
        ' and with m_PileDatas.
        For Each item In Me.m_YF_Model.杭.Select(Function(pile, Row) New With {pile, Row})
            Dim 施工済み As Boolean = Get施工済み(item.pile)

            '施工済みなら施工データの最大深度
            Dim 実績_深度 As Double? = If(施工済み, item.pile.施工データ.Select(Function(x) CType(x.深度, Decimal?)).Max, Nothing)

            Dim Save_Pile As YFIND_Model.Pile = Me.m_Save_YF_Model.杭(item.Row)


            '0列目(チェックボックス)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.表示, item.Row).Value = 0
            ' Writing 0 first makes the final 1 a change from 0, whatever the cell held before.
            Me.sht_杭一覧.Item(sht_杭一覧_Col.表示, item.Row).Value = 1

            '1列目(チェックボックス)
            If 施工済み Then
                Me.sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, item.Row).Value = 0
                Me.sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, item.Row).Value = 1
            Else
                ' Piles that have not been constructed get a locked, empty text cell instead of a
                ' checkbox, so results cannot be shown for them.
                Me.sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, item.Row).Editor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor()
                Me.sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, item.Row).Text = ""
                Me.sht_杭一覧.Item(sht_杭一覧_Col.実績データ表示, item.Row).Lock = True
            End If

            '2列目(番号)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.改良体番号_区分, item.Row).Text = Get号棟(item.pile)


            '3列目(杭名)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.改良体番号_杭番, item.Row).Text = Get杭番(item.pile)

            '4列目(施工日時)
            If 施工済み Then
                Dim dt As Date
                ' Shows the earliest record's date. If that string does not parse, the cell is
                ' left blank.
                If DateTime.TryParse(item.pile.施工データ.Select(Function(x) x.日時).Min, dt) Then
                    Me.sht_杭一覧.Item(sht_杭一覧_Col.日付, item.Row).Text = dt.ToString("yyyy/MM/dd(ddd)")
                End If
            End If


            '5列目(施工済み)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.施工済, item.Row).Value = If(施工済み, 1, 0)

            '6列目(誘導目標)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.設計値_Xm, item.Row).Value = Save_Pile.誘導目標X


            '7列目(誘導目標)
            Me.sht_杭一覧.Item(sht_杭一覧_Col.設計値_Ym, item.Row).Value = Save_Pile.誘導目標Y

            '8列目(空掘長(計画))
            Me.sht_杭一覧.Item(sht_杭一覧_Col.設計値_改良体天端深度Hm, item.Row).Value = item.pile.空堀長

            '9列目(最終深度(計画))
            Me.sht_杭一覧.Item(sht_杭一覧_Col.設計値_深度m, item.Row).Value = item.pile.空堀長 + item.pile.改良長

            '10列目(杭径(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_杭径mm, item.Row, item.pile.実績_杭径)

            '11列目(誘導地点X(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_Xm, item.Row, Save_Pile.誘導実績X)
            ''12列目(誘導地点Y(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_Ym, item.Row, Save_Pile.誘導実績Y)
            ''13列目(空掘長(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_改良体天端深度Hm, item.Row, item.pile.実績_空堀長)
            ''14列目(改良長(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_改良長m, item.Row, item.pile.実績_改良長)
            ''15列目(施工深度(実績))
            Set杭一覧_項目(sht_杭一覧_Col.施工実績_深度m, item.Row, 実績_深度)

            ''施工実績 - 誘導目標XY
            Set杭一覧_項目(sht_杭一覧_Col.規格値_ΔXm, item.Row, Save_Pile.誘導目標X, Save_Pile.誘導実績X, 1000, True)
            Set杭一覧_項目(sht_杭一覧_Col.規格値_ΔYm, item.Row, Save_Pile.誘導目標Y, Save_Pile.誘導実績Y, 1000, True)
            ''18列目(空堀長(実績-計画))
            Set杭一覧_項目(sht_杭一覧_Col.基準高_ΔHcm, item.Row, item.pile.空堀長, item.pile.実績_空堀長, 100, False)

            ''19列目(最終深度(実績-計画))
            Set杭一覧_項目(sht_杭一覧_Col.設計深度_ΔLcm, item.Row, item.pile.空堀長, item.pile.改良長, 実績_深度, 100)

            ''20列目(合否判定)
            Set杭一覧_項目(sht_杭一覧_Col.合否判定, item.Row, item.pile.合否判定_総合.ToString.Replace("不合格", "×").Replace("合格", "○"))

            Dim ExecDatas As String(,) = m_PileDatas(item.Row)


            '21列目(着底トルク)
            Dim 着底トルク As IEnumerable(Of Decimal?) = Enumerable.Range(ExecDatas.GetLength(1) - 50, 50).Where(Function(idx) idx >= 0).Select(Function(idx) GetTorque(ExecDatas, idx))
            Set杭一覧_項目(sht_杭一覧_Col.着底トルクkNm, item.Row, If(item.pile.着底トルク, If(着底トルク.Count > 0, 着底トルク.Max, Nothing)))
        Next

        Dim intFixedColsWidthAll As Integer = 0
        ' The visible width before auto-sizing is subtracted here and added back after it, leaving
        ' the net change in width.
        intFixedColsWidthAll = intFixedColsWidthAll - Enumerable.Range(0, Me.sht_杭一覧.MaxColumns).Where(Function(Col) Not Me.sht_杭一覧.Columns(Col).Hidden).Sum(Function(Col) Me.sht_杭一覧.Columns(Col).Width)

        For intCol As Integer = sht_杭一覧_Col.改良体番号_区分 To sht_杭一覧_Col.着底トルクkNm

            '列の広さを自動で最適化
            '切り詰めが発生しない幅
            Me.sht_杭一覧.Columns(intCol).Width = 1000
            ' MaxContentWidth is read after the width is set to 1000, and 5 is added as a margin.
            Me.sht_杭一覧.Columns(intCol).Width = Me.sht_杭一覧.Columns(intCol).MaxContentWidth + 5

        Next

        intFixedColsWidthAll = intFixedColsWidthAll + Enumerable.Range(0, Me.sht_杭一覧.MaxColumns).Where(Function(Col) Not Me.sht_杭一覧.Columns(Col).Hidden).Sum(Function(Col) Me.sht_杭一覧.Columns(Col).Width)

        'シートの行が存在する場合、シート反映
        If Me.sht_杭一覧.MaxRows > 0 Then
            'スプレッドを編集無効
            Me.sht_杭一覧.Protect = True

            'チェックボックス以外を編集無効にする
            Me.sht_杭一覧.CellRange = New GrapeCity.Win.ElTabelleSheet.Range(sht_杭一覧_Col.改良体番号_区分, 0, sht_杭一覧_Col.着底トルクkNm, Me.sht_杭一覧.MaxRows - 1)
            Me.sht_杭一覧.CellLock = True
        End If


        ' The panel is widened when the columns grew but never narrowed when they shrank.
        If intFixedColsWidthAll > 0 Then
            Me.tlp_杭一覧_項目.Width += intFixedColsWidthAll
        End If

        'Redraw有効
        Me.sht_杭一覧.Redraw = True
    End Sub

    Private Sub Set杭一覧_項目(Col As Integer, Row As Integer, Value As String)
        ' In VB, an empty string compares equal to Nothing, so "" also takes the blank branch.
        If Value <> Nothing Then
            Me.sht_杭一覧.Item(Col, Row).Value = Value
        Else
            ' A missing value turns the cell into an empty text cell instead of leaving its old
            ' content.
            Me.sht_杭一覧.Item(Col, Row).Editor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor()
            Me.sht_杭一覧.Item(Col, Row).Text = ""
        End If
    End Sub

    Private Sub Set杭一覧_項目(Col As Integer, Row As Integer, Value As Double?)
        If Value IsNot Nothing Then
            Me.sht_杭一覧.Item(Col, Row).Value = Value
        Else
            Me.sht_杭一覧.Item(Col, Row).Editor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor()
            Me.sht_杭一覧.Item(Col, Row).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes (Value2 − Value1) × Value3, made absolute when requested. The cell is blank if any
    ''' input is missing.
    ''' </summary>
    Private Sub Set杭一覧_項目(Col As Integer, Row As Integer, Value1 As Double?, Value2 As Double?, Value3 As Double?, absolute As Boolean)
        If Value1 IsNot Nothing AndAlso Value2 IsNot Nothing AndAlso Value3 IsNot Nothing Then
            Dim Value As Double = (Value2 - Value1) * Value3
            Me.sht_杭一覧.Item(Col, Row).Value = If(absolute, (Value ^ 2) ^ (1 / 2), Value)    '絶対値
        Else
            Me.sht_杭一覧.Item(Col, Row).Editor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor()
            Me.sht_杭一覧.Item(Col, Row).Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Writes (Value3 − (Value1 + Value2)) × Value4. The cell is blank if any input is missing.
    ''' </summary>
    Private Sub Set杭一覧_項目(Col As Integer, Row As Integer, Value1 As Double?, Value2 As Double?, Value3 As Double?, Value4 As Double?)
        If Value1 IsNot Nothing AndAlso Value2 IsNot Nothing AndAlso Value3 IsNot Nothing AndAlso Value4 IsNot Nothing Then
            Me.sht_杭一覧.Item(Col, Row).Value = (Value3 - (Value1 + Value2)) * Value4
        Else
            Me.sht_杭一覧.Item(Col, Row).Editor = New GrapeCity.Win.ElTabelleSheet.Editors.TextEditor()
            Me.sht_杭一覧.Item(Col, Row).Text = ""
        End If
    End Sub

#End Region


End Class
