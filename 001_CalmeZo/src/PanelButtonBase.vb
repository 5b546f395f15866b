' A button base class that can raise a DelayOnClick event while a mouse button is held, and can
' build a StringFormat from TextAlign for drawing text. When the feature is enabled, a mouse down
' starts a System.Threading.Timer. The timer ticks on a thread-pool thread and raises the event
' once or repeatedly. A mouse up disposes the timer. The _delay_click_timer field is shared by the
' UI thread and the timer callback, and either side may be the one that disposes it and clears it.
Imports System.Threading

Partial Public MustInherit Class PanelButtonBase : Inherits Button

    ''' <summary>
    ''' Period of the timer after its first tick. With the defaults and repeat on, events fire at
    ''' about 2000, 2500 and 3000 ms after the press, and so on.
    ''' </summary>
    Protected _delay_on_click_interval_mili_seconds As Integer = 500
    ''' <summary>
    ''' Due time of the first tick, counted from mouse down.
    ''' </summary>
    Protected _delay_on_click_wait_mili_seconds As Integer = 2000
    ''' <summary>
    ''' Checked in both OnMouseDown and OnMouseUp.
    ''' </summary>
    Protected _delay_on_click_enabled As Boolean = False
    ''' <summary>
    ''' Read by the timer callback on every tick, so a change takes effect on the next tick.
    ''' </summary>
    Protected _delay_on_click_repeatable As Boolean = False

    ''' <summary>イベント発生をトリガーするタイマー</summary>
    Protected _delay_click_timer As Threading.Timer = Nothing

#Region "IFSCManager拡張"
    ''' <summary>
    ''' DelayOnClickイベント発生までの繰り返しmili秒数
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    <System.ComponentModel.Description("DelayOnClickイベント発生までの繰り返しmili秒数")>
    Public Property DelayOnClickIntervalMiliSeconds As Integer
        Get
            Return _delay_on_click_interval_mili_seconds
        End Get
        Set(value As Integer)
            ' Both timing values are passed to the timer only at the next mouse down.
            ' Threading.Timer rejects negative values other than -1, which means never.
            _delay_on_click_interval_mili_seconds = value
        End Set
    End Property

    ''' <summary>
    ''' DelayOnClickイベント発生までのウェイトmili秒数
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    <System.ComponentModel.Description("DelayOnClickイベント発生までのウェイトmili秒数")>
    Public Property DelayOnClickWaitMiliSeconds As Integer
        Get
            Return _delay_on_click_wait_mili_seconds
        End Get
        Set(value As Integer)
            _delay_on_click_wait_mili_seconds = value
        End Set
    End Property

    ''' <summary>
    ''' DelayOnClickイベント有効かどうか
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    <System.ComponentModel.Description("DelayOnClickイベント有効かどうか")>
    Public Property DelayOnClickEnabled As Boolean
        Get
            Return _delay_on_click_enabled
        End Get
        Set(value As Boolean)
            _delay_on_click_enabled = value
        End Set
    End Property

    ''' <summary>
    ''' DelayOnClickイベントを繰り返し生成するかどうか
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    <System.ComponentModel.Description("DelayOnClickイベントを繰り返し生成するかどうか")>
    Public Property DelayOnClickRepeatable As Boolean
        Get
            Return _delay_on_click_repeatable
        End Get
        Set(value As Boolean)
            _delay_on_click_repeatable = value
        End Set
    End Property

    ''' <summary>
    ''' ボタン長押し時のクリック処理。これはコントロールとは別スレッドで呼ばれるんで注意してください
    ''' </summary>
    <System.ComponentModel.Category("拡張")>
    <System.ComponentModel.Description("ボタン長押し時のクリック処理。これはコントロールとは別スレッドで呼ばれるんで注意してください")>
    Public Event DelayOnClick As EventHandler
#End Region

    Public Sub New()
        MyBase.New()
        ' A non-selectable control does not take focus when clicked.
        Me.SetStyle(ControlStyles.Selectable, False)
        ' UserPaint with double buffering leaves all drawing to the control's own paint code, with
        ' one buffered WM_PAINT pass.
        Me.SetStyle(ControlStyles.OptimizedDoubleBuffer, True)
        Me.SetStyle(ControlStyles.UserPaint, True)
        Me.SetStyle(ControlStyles.AllPaintingInWmPaint, True)
    End Sub

    ''' <summary>マウスダウン時の処理</summary>
    Protected Overrides Sub OnMouseDown(mevent As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(mevent)
        If _delay_on_click_enabled Then
            ' A press with another button while one is held replaces the running timer.
            _delay_click_timer?.Dispose()
            ' A timer created here is stopped only by disposal, in OnMouseUp, in the callback, or
            ' on the next mouse down.
            _delay_click_timer = New Threading.Timer(Sub()
                                                          ' When not repeatable, the timer is disposed on its
                                                          ' first tick so the event fires at most once.
                                                          ' Clearing the field also makes OnMouseUp skip it; a
                                                          ' release may have cleared it already.
                                                          If _delay_on_click_repeatable = False Then
                                                              _delay_click_timer?.Dispose()
                                                              _delay_click_timer = Nothing
                                                          End If
                                                          ' Control.MouseButtons is the global button state,
                                                          ' so a tick still raises the event while any mouse
                                                          ' button is down, not only the one that pressed this
                                                          ' control.
                                                          If System.Windows.Forms.Control.MouseButtons <> Windows.Forms.MouseButtons.None Then
                                                              ' Handlers run on the timer thread and must marshal
                                                              ' to the UI thread before they touch controls.
                                                              RaiseEvent DelayOnClick(Me, New EventArgs)
                                                          End If
                                                      End Sub, Nothing, _delay_on_click_wait_mili_seconds, _delay_on_click_interval_mili_seconds)
        End If
    End Sub

    ''' <summary>マウスアップ時の処理</summary>
    Protected Overrides Sub OnMouseUp(mevent As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(mevent)
        ' The null check covers a non-repeatable timer that already disposed itself and cleared
        ' the field on its first tick.
        If _delay_on_click_enabled AndAlso _delay_click_timer IsNot Nothing Then
            _delay_click_timer.Dispose()
            _delay_click_timer = Nothing
        End If
    End Sub

    ''' <summary>文字列描画オブジェクト製造</summary>
    Protected Function _generate_string_format() As StringFormat
        ' StringFormat is IDisposable, and the returned object belongs to the caller.
        Dim obj As New StringFormat
        ' The vertical part of TextAlign maps to LineAlignment and the horizontal part maps to
        ' Alignment. For example, BottomLeft gives Far and Near.
        Select Case Me.TextAlign()
            Case ContentAlignment.BottomCenter
                obj.LineAlignment = StringAlignment.Far
                obj.Alignment = StringAlignment.Center
            Case ContentAlignment.BottomLeft
                obj.LineAlignment = StringAlignment.Far
                obj.Alignment = StringAlignment.Near
            Case ContentAlignment.BottomRight
                obj.LineAlignment = StringAlignment.Far
                obj.Alignment = StringAlignment.Far
            Case ContentAlignment.MiddleCenter
                obj.LineAlignment = StringAlignment.Center
                obj.Alignment = StringAlignment.Center
            Case ContentAlignment.MiddleLeft
                obj.LineAlignment = StringAlignment.Center
                obj.Alignment = StringAlignment.Near
            Case ContentAlignment.MiddleRight
                obj.LineAlignment = StringAlignment.Center
                obj.Alignment = StringAlignment.Far
            Case ContentAlignment.TopCenter
                obj.LineAlignment = StringAlignment.Near
                obj.Alignment = StringAlignment.Center
            Case ContentAlignment.TopLeft
                obj.LineAlignment = StringAlignment.Near
                obj.Alignment = StringAlignment.Near
            Case ContentAlignment.TopRight
                obj.LineAlignment = StringAlignment.Near
                obj.Alignment = StringAlignment.Far
        End Select
        ' A TextAlign value outside the nine cases leaves the StringFormat defaults, which are
        ' Near and Near.
        Return obj
    End Function

End Class
