' Stand-in for OpenTK's GLControl (assembly OpenTK.GLControl), which no registry serves for OpenTK 2.0.
' Under Mono on X11: an OpenTK GraphicsContext made on the control's own X11 window.
Imports System.Reflection
Imports OpenTK.Graphics
Imports OpenTK.Platform

''' <summary>
''' OpenGLで描画するコントロール。ハンドル作成時にそのX11ウィンドウへGraphicsContextを作る。
''' </summary>
Public Class GLControl : Inherits UserControl

    Private _context As GraphicsContext
    Private _windowInfo As IWindowInfo
    Private _vsync As Boolean

    Public Sub New()
        ' 背景はGLの描画で覆うので、WinFormsには塗らせない
        SetStyle(ControlStyles.Opaque Or ControlStyles.UserPaint Or ControlStyles.AllPaintingInWmPaint Or ControlStyles.ResizeRedraw, True)
        DoubleBuffered = False
    End Sub

    ''' <summary>垂直同期（コンテキストができる前に設定された値はその作成時に効かせる）</summary>
    Public Property VSync As Boolean
        Get
            Return _vsync
        End Get
        Set(value As Boolean)
            _vsync = value
            If _context IsNot Nothing Then
                MakeCurrent()
                _context.SwapInterval = If(value, 1, 0)
            End If
        End Set
    End Property

    ''' <summary>
    ''' Until the handle exists _context is Nothing, so this and SwapBuffers throw here, unlike
    ''' OpenTK's GLControl, which creates the handle first.
    ''' </summary>
    Public Sub MakeCurrent()
        _context.MakeCurrent(_windowInfo)
    End Sub

    Public Sub SwapBuffers()
        _context.SwapBuffers()
    End Sub

    Protected Overrides Sub OnHandleCreated(e As EventArgs)
        ' MonoのX11ドライバが開いているディスプレイ、スクリーン、ルートウィンドウを使う
        Dim x11 = Type.GetType("System.Windows.Forms.XplatUIX11, System.Windows.Forms", True)
        Dim flags = BindingFlags.Static Or BindingFlags.NonPublic Or BindingFlags.Public
        Dim display = CType(x11.GetField("DisplayHandle", flags).GetValue(Nothing), IntPtr)
        Dim screen = CInt(x11.GetField("ScreenNo", flags).GetValue(Nothing))
        Dim root = CType(x11.GetField("RootWindow", flags).GetValue(Nothing), IntPtr)

        Toolkit.Init(New ToolkitOptions With {.Backend = PlatformBackend.PreferX11})
        _windowInfo = Utilities.CreateX11WindowInfo(display, screen, Handle, root, IntPtr.Zero)
        ' The pixel format is fixed at 32-bit colour and a 24-bit depth buffer, whereas OpenTK's
        ' GLControl takes its GraphicsMode as a constructor argument.
        _context = New GraphicsContext(New GraphicsMode(New ColorFormat(32), 24), _windowInfo)
        _context.MakeCurrent(_windowInfo)
        _context.LoadAll()
        _context.SwapInterval = If(_vsync, 1, 0)
        MyBase.OnHandleCreated(e)
    End Sub

    Protected Overrides Sub OnHandleDestroyed(e As EventArgs)
        If _context IsNot Nothing Then
            _context.Dispose()
            _context = Nothing
        End If
        _windowInfo = Nothing
        MyBase.OnHandleDestroyed(e)
    End Sub

    Protected Overrides Sub OnResize(e As EventArgs)
        ' Mesaの描画バッファは入れ替え(Swap)の後にウィンドウの大きさを読み直すので、ここで一度入れ替えておく
        ' (次の描画はResizeRedrawで新しい大きさのバッファに行われる)
        If _context IsNot Nothing Then _context.Update(_windowInfo) : MakeCurrent() : SwapBuffers()
        MyBase.OnResize(e)
    End Sub

    Protected Overrides Sub OnPaintBackground(e As PaintEventArgs)
    End Sub

End Class
