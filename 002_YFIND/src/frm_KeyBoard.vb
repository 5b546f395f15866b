''' <summary>
''' A form that stays on top of other windows, is not activated when clicked, and is moved back
''' inside its screen's height whenever it is shown or moved.
''' </summary>
Public Class frm_KeyBoard
    Inherits System.Windows.Forms.Form
    Public Sub New()

        ' この呼び出しはデザイナーで必要です。
        InitializeComponent()
        Me.TopMost = True
        ' InitializeComponent() 呼び出しの後で初期化を追加します。

    End Sub

    '↓↓↓↓以下を追記するとWindows メニューを閉じ↓↓↓↓↓
    Protected Overrides Sub WndProc(ByRef m As System.Windows.Forms.Message)
        '0x0021 WM_MOUSEACTIVATE
        If m.Msg = &H21 Then
            '0x0003 MA_NOACTIVATEANDEAT
            'ウィンドウをアクティブにせず、かつこのメッセージを破棄する
            m.Result = New System.IntPtr(3)
            ' Returning before MyBase.WndProc means the default handling never runs, so the click
            ' neither activates the form nor reaches it.
            Return
        End If
        MyBase.WndProc(m)
    End Sub
    '↑↑↑↑ここまで↑↑↑↑

    Private Sub frm_KeyBoard_Move_Shown(sender As Object, e As EventArgs) Handles Me.Move, Me.Shown
        Dim scr As Screen = Screen.FromControl(Me)
        ' Only Top is clamped; a 300-tall form at Top 900 on a 1080-high screen moves to 780.
        If Me.Top + Me.Height > scr.Bounds.Height Then
            Me.Top = scr.Bounds.Height - Me.Height
        ElseIf Me.Top < 0 Then
            Me.Top = 0
        End If
    End Sub
End Class
