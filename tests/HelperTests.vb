Imports YFIND

''' <summary>The helpers the jobs rest on.</summary>
Public Class HelperTests

    ''' <summary>Before any test method is compiled: Mono may run Settings' Shared initialisers then.</summary>
    Public Sub New()
        UseTempHome()
    End Sub

    <Fact>
    Public Sub VB2_ByteFunctionsCountShiftJisBytes()
        ' Bytes are counted as Shift-JIS does: A, ｱ and B take one each and あ takes two, so the
        ' total is 5.
        Assert.Equal(5, VB2.LenB("AあｱB"))
        Assert.Equal("Aあ", VB2.LeftB("AあB", 3))
        Assert.Equal("AあB", VB2.LeftB("AあB", 10))
        Assert.Null(VB2.LeftB(Nothing, 1))
        Assert.Equal("あB", VB2.RightB("AあB", 3))
        ' Byte positions start at 1, so byte 2 begins あ, and 3 bytes cover あ and B.
        Assert.Equal("あB", VB2.MidB("AあBい", 2, 3))
        Assert.Equal("C", VB2.MidB("ABC", 3, 5))
        Assert.Equal("", VB2.MidB("ABC", 5, 1))
        ' The position comes back as a string, counted in bytes: A is 1, あ is 2 and 3, and B is 4.
        Assert.Equal("4", VB2.InStrB("AあB", "B"))
        Assert.Equal("0", VB2.InStrB("ABC", "Z"))
        ' Padding is to a byte width: あ fills 2 of the 5 bytes, which leaves 3 spaces.
        Assert.Equal("あ   ", VB2.MyPadRight("あ", 5))
        Assert.Equal("あい", VB2.MyPadRight("あいう", 4))
        Assert.Equal("ｱｲｳｴｵﾔﾕﾖﾂｶ", VB2.KanaS2D("ｧｨｩｪｫｬｭｮｯｶ"))
        ' The four bytes come out lowest first, so &H44 gives the leading D.
        Assert.Equal("DCBA", VB2.MkL(&H41424344UI))
    End Sub

    <Fact>
    Public Sub TEXTCodec_RoundTripsAndRejectsForeignText()
        Dim secret = TEXTCodec.EncryptString("杭データ 123")
        Assert.NotEqual("杭データ 123", secret)
        Assert.Equal("杭データ 123", TEXTCodec.DecryptString(secret))
        Assert.ThrowsAny(Of Exception)(Function() TEXTCodec.DecryptString("not base64!"))
        Assert.ThrowsAny(Of Exception)(Function() TEXTCodec.DecryptString(Convert.ToBase64String(New Byte(15) {})))
    End Sub

End Class
