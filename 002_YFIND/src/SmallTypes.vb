''' <summary>
''' MakeCylinder の帯: 深度1 上端 Z、深度2 下端 Z、項目1 色、項目2 色を塗る割合。
''' </summary>
Public Class DepthBand(Of T1, T2, T3, T4)
    Public 深度1 As T1
    Public 深度2 As T2
    Public 項目1 As T3
    Public 項目2 As T4

    Public Sub New(深度1 As T1, 深度2 As T2, 項目1 As T3, 項目2 As T4)
        Me.深度1 = 深度1
        Me.深度2 = 深度2
        Me.項目1 = 項目1
        Me.項目2 = 項目2
    End Sub
End Class

''' <summary>
''' コントロールと、その画像を代わりに見せる PictureBox の組。
''' </summary>
Public Class ControlPicturePair(Of T1, T2)
    Public ctrl As T1
    Public picBox As T2

    Public Sub New(ctrl As T1, picBox As T2)
        Me.ctrl = ctrl
        Me.picBox = picBox
    End Sub
End Class
