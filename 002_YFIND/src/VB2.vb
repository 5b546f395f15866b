' Byte-oriented string helpers in the style of classic VB's LenB, LeftB and MidB, which measure
' and cut strings by their Shift JIS (code page 932) byte length: ASCII and half-width kana take
' one byte, and most Japanese characters take two. LeftB, RightB and MidB encode the whole string,
' copy a byte range and decode it back, so a cut falls on a byte boundary, not a character
' boundary. The class also pads to a byte width, normalizes small half-width kana and packs bytes
' or integers into code page 932 strings.
Imports System.Text

Friend Class VB2

    '/// 文字列の長さをバイトで返します。
    Public Shared Function LenB(ByVal str As String) As Integer
        ' Example: "ｱあa" counts 1 + 2 + 1 = 4 bytes.
        Return Encoding.GetEncoding(932).GetByteCount(str)
    End Function

    '/// 文字列変数の左から指定されたバイト数の文字列を取り出します。
    Public Shared Function LeftB(ByVal str As String, ByVal len As Integer) As String
        If str Is Nothing Then
            Return str
        End If

        ' Strings that already fit are returned unchanged. Example: LeftB("あいう", 4) copies the
        ' first 4 of 6 bytes and gives "あい".
        If LenB(str) <= len Then
            Return str
        End If

        Dim bs As Byte() = Encoding.GetEncoding(932).GetBytes(str)

        Dim ret As Byte() = New Byte(len - 1) {}
        Array.Copy(bs, 0, ret, 0, len)

        Return Encoding.GetEncoding(932).GetString(ret)
    End Function

    '/// 文字列変数の右から指定されたバイト数の文字列を取り出します。
    Public Shared Function RightB(ByVal str As String, ByVal len As Integer) As String
        If str Is Nothing Then
            Return str
        End If

        If LenB(str) <= len Then
            Return str
        End If

        Dim bs As Byte() = Encoding.GetEncoding(932).GetBytes(str)

        Dim ret As Byte() = New Byte(len - 1) {}
        ' Copies the last len bytes. Example: RightB("abあ", 3) takes the last 3 of 4 bytes and
        ' gives "bあ".
        Array.Copy(bs, bs.Length - len, ret, 0, len)

        Return Encoding.GetEncoding(932).GetString(ret)
    End Function

    '/// 文字列変数の指定されたバイト目から指定されたバイト数の文字列を取り出します。
    Public Shared Function MidB(ByVal str As String, ByVal start As Integer, ByVal len As Integer) As String
        If str Is Nothing Then
            Return str
        End If

        ' start is 1-based, and len is clamped to the bytes left from start. Example: with 10
        ' bytes, MidB(str, 8, 5) copies 3 bytes, at indexes 7 to 9.
        If len > LenB(str) - start + 1 Then
            len = LenB(str) - start + 1
        End If

        ' A start past the end makes len zero or negative, and an empty string is returned.
        If len <= 0 Then
            Return Encoding.GetEncoding(932).GetString(Encoding.GetEncoding(932).GetBytes(""))
        End If

        Dim bs As Byte() = Encoding.GetEncoding(932).GetBytes(str)

        Dim ret As Byte() = New Byte(len - 1) {}
        Array.Copy(bs, start - 1, ret, 0, len)

        Return Encoding.GetEncoding(932).GetString(ret)
    End Function


    '/// 文字列の指定した文字列が開始する位置（バイト）を取得します。
    Public Shared Function InStrB(ByVal str As String, ByVal ss As String) As String
        ' InStr is 1-based, so the prefix runs through the first character of the match, and its
        ' byte count is returned as a string. Example: InStrB("あb", "b") takes the prefix "あb" and
        ' gives "3"; no match gives InStr 0, an empty prefix and "0".
        Dim ll As Integer = InStr(str, ss)
        Dim sstr = str.Substring(0, ll)

        Return CStr(Encoding.GetEncoding(932).GetByteCount(sstr))
    End Function


    ''' <summary>
    ''' 指定バイト数になるよう右側をスペースで埋める
    ''' </summary>
    ''' <param name="str">対象の文字列</param>
    ''' <param name="num">目的の長さ(バイト数)</param>
    ''' <returns>スペースを右に詰めたもの</returns>
    Public Shared Function MyPadRight(ByVal str As String, ByVal num As Integer) As String
        Dim byteLen As Integer = LenB(str)

        ' Example: MyPadRight("あa", 5) counts 3 bytes and adds two spaces; a string longer than
        ' num is cut with LeftB instead of padded.
        If byteLen > num Then
            Return LeftB(str, num)
        End If

        Return str & Space(num - byteLen)
    End Function
    ''' <summary>
    ''' カナ小文字変換
    ''' </summary>
    ''' <param name="str"></param>
    ''' <returns></returns>
    Public Shared Function KanaS2D(ByVal str As String) As String
        ' Maps each small half-width kana to its full-size half-width form, for example ｧ to ｱ, ｬ
        ' to ﾔ and ｯ to ﾂ; other text passes through unchanged.
        Dim sRtn As String = str
        sRtn = sRtn.Replace("ｧ", "ｱ")
        sRtn = sRtn.Replace("ｨ", "ｲ")
        sRtn = sRtn.Replace("ｩ", "ｳ")
        sRtn = sRtn.Replace("ｪ", "ｴ")
        sRtn = sRtn.Replace("ｫ", "ｵ")
        sRtn = sRtn.Replace("ｬ", "ﾔ")
        sRtn = sRtn.Replace("ｭ", "ﾕ")
        sRtn = sRtn.Replace("ｮ", "ﾖ")
        sRtn = sRtn.Replace("ｯ", "ﾂ")

        Return sRtn
    End Function

    Public Shared Function MkB(ByVal value As Byte) As String
        ' Turns one byte into a string by decoding it as code page 932.
        Dim bs As Byte() = New Byte(0) {}
        bs(0) = value

        Return Encoding.GetEncoding(932).GetString(bs)
    End Function

    Public Shared Function MkL(ByVal value As UInteger) As String
        Dim bs As Byte() = New Byte(3) {}

        ' Splits value into four bytes, lowest first: &H01020304 gives bytes 04, 03, 02, 01, which
        ' are then decoded as code page 932.
        bs(0) = CByte(255 And value)
        bs(1) = CByte((65280 And value) >> 8)
        bs(2) = CByte((16711680 And value) >> 16)
        bs(3) = CByte((4278190080 And value) >> 24)

        Return Encoding.GetEncoding(932).GetString(bs)
    End Function


End Class
