Imports System.Drawing.Drawing2D

''' <summary>
''' テンキーのキー。背景、グラデーションの枠、二重の装飾リング、文字を自前で描画する。
''' </summary>
Public Class KeyPanelButton : Inherits PanelButtonBase

    ''' <summary>マウスで押されている間True</summary>
    Private _pressed As Boolean = False

    ''' <summary>
    ''' The border and the two decorate rings are drawn from the outside in, and each ring is nested
    ''' inside the one before it. The first colour of each pair is the top-left end of its gradient
    ''' and the second is the bottom-right end.
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    Public Property BorderColor1 As Color = Color.Silver
    <System.ComponentModel.Category("拡張")>
    Public Property BorderColor2 As Color = Color.DimGray
    ''' <summary>
    ''' With the default width of 1, the border takes one pixel from each side before the decorate
    ''' rings are laid out.
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    Public Property BorderWidth As Single = 1
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate1Color1 As Color = Color.Gainsboro
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate1Color2 As Color = Color.Black
    ''' <summary>
    ''' A width of 0 makes _draw_ring return at once, so this ring draws nothing and takes no space
    ''' until it is given a positive width.
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate1Width As Single = 0
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate2Color1 As Color = Color.WhiteSmoke
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate2Color2 As Color = Color.LightGray
    <System.ComponentModel.Category("拡張")>
    Public Property Decorate2Width As Single = 0
    <System.ComponentModel.Category("拡張")>
    Public Property DefaultBackgroundColor As Color = Color.White
    <System.ComponentModel.Category("拡張")>
    Public Property PressedBackgroundColor As Color = Color.LightPink

    ''' <summary>マウスダウン時の処理</summary>
    Protected Overrides Sub OnMouseDown(mevent As MouseEventArgs)
        ' The flag is set before Invalidate, so the repaint this queues fills the background with
        ' PressedBackgroundColor.
        _pressed = True
        Invalidate()
        MyBase.OnMouseDown(mevent)
    End Sub

    ''' <summary>マウスアップ時の処理</summary>
    Protected Overrides Sub OnMouseUp(mevent As MouseEventArgs)
        ' Clearing the flag makes the next paint use DefaultBackgroundColor again.
        _pressed = False
        Invalidate()
        MyBase.OnMouseUp(mevent)
    End Sub

    ''' <summary>背景、枠、装飾リング、文字の順に描画</summary>
    Protected Overrides Sub OnPaint(pevent As PaintEventArgs)
        Dim g As Graphics = pevent.Graphics
        ' The rectangle starts as the whole client area, and each ring below shrinks it.
        Dim rect As New RectangleF(0, 0, Width, Height)
        Using back As New SolidBrush(If(_pressed, PressedBackgroundColor, DefaultBackgroundColor))
            g.FillRectangle(back, rect)
        End Using
        ' Each call returns the rectangle left inside the ring it drew, so the rings nest. For
        ' example, a 100x40 key with BorderWidth 1 and Decorate1Width 2 leaves (1,1) 98x38 after
        ' the border, then (3,3) 94x34 after Decorate1.
        rect = _draw_ring(g, rect, BorderWidth, BorderColor1, BorderColor2)
        rect = _draw_ring(g, rect, Decorate1Width, Decorate1Color1, Decorate1Color2)
        rect = _draw_ring(g, rect, Decorate2Width, Decorate2Color1, Decorate2Color2)
        ' The text is laid out in the innermost rectangle, so wider rings leave less room for the
        ' text.
        Using sf As StringFormat = _generate_string_format(), fore As New SolidBrush(ForeColor)
            g.DrawString(Text, Font, fore, rect, sf)
        End Using
    End Sub

    ''' <summary>rectの内側に幅widthのリングを左上color1から右下color2へのグラデーションで描き、その内側の矩形を返す</summary>
    Private Function _draw_ring(g As Graphics, rect As RectangleF, width As Single, color1 As Color, color2 As Color) As RectangleF
        ' A ring with no width is skipped, and so is any ring once earlier rings have used up the
        ' rectangle. The rectangle then passes through unchanged.
        If width <= 0 OrElse rect.Width <= 0 OrElse rect.Height <= 0 Then Return rect
        Using brush As New LinearGradientBrush(rect, color1, color2, LinearGradientMode.ForwardDiagonal), pen As New Pen(brush, width)
            ' A pen strokes centred on the line, so the rectangle is moved in by half the width
            ' and made one width smaller. For example, width 4 on (0,0) 100x40 draws at (2,2)
            ' 96x36, and the stroke exactly covers 0 to 100 by 0 to 40.
            g.DrawRectangle(pen, rect.X + width / 2, rect.Y + width / 2, rect.Width - width, rect.Height - width)
        End Using
        ' A negative inflate removes width from every side. For example, width 4 on (0,0) 100x40
        ' gives (4,4) 92x32.
        rect.Inflate(-width, -width)
        Return rect
    End Function

End Class
