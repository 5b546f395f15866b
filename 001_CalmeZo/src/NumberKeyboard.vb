Imports System.ComponentModel
Imports System.Drawing.Design

<ToolboxBitmap(GetType(CalmeZo.PanelButtonBase), "telvotor_mark.bmp")> _
Public Class NumberKeyboard

    ''' <summary>
    ''' SendKeys types into whichever control has focus, so this control is made unselectable to
    ''' leave focus on the input field.
    ''' </summary>
    Public Sub New()

        ' この呼び出しは、Windows フォーム デザイナに必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        SetStyle(ControlStyles.Selectable, False)   'フォーカス対象を自分自身にしない

    End Sub

    ''' <summary>
    ''' CLRキーのフォント
    ''' </summary>
    ''' <value>Fontオブジェクト</value>
    ''' <returns>Fontオブジェクト</returns>
    <Category("拡張"), Description("CLRキーのフォント")> _
    Public Property FontCLR As Font
        Get
            Return ClearKeyPanelButton.Font
        End Get
        Set(value As Font)
            ClearKeyPanelButton.Font = value
        End Set
    End Property

    ''' <summary>
    ''' ENTキーのフォント
    ''' </summary>
    ''' <value>Fontオブジェクト</value>
    ''' <returns>Fontオブジェクト</returns>
    <Category("拡張"), Description("ENTキーのフォント")> _
    Public Property FontENT As Font
        Get
            Return EnterKeyPanelButton.Font
        End Get
        Set(value As Font)
            EnterKeyPanelButton.Font = value
        End Set
    End Property

    Private Sub EnterKeyPanelButton_Click(sender As Object, e As EventArgs) Handles EnterKeyPanelButton.Click
        SendKeys.Send("{ENTER}")
    End Sub

    ''' <summary>
    ''' All ten digit keys share this handler for both Click and DelayOnClick, so holding a key
    ''' repeats its digit.
    ''' </summary>
    Private Sub DigitKeyPanelButton_Click(sender As Object, e As EventArgs) Handles Keybord7KeyPanelButton.Click, Keybord9KeyPanelButton.Click, Keybord6KeyPanelButton.Click, Keybord5KeyPanelButton.Click, Keybord4KeyPanelButton.Click, Keybord3KeyPanelButton.Click, Keybord2KeyPanelButton.Click, Keybord1KeyPanelButton.Click, Keybord0KeyPanelButton.Click, Keybord8KeyPanelButton.Click, Keybord7KeyPanelButton.DelayOnClick, Keybord9KeyPanelButton.DelayOnClick, Keybord6KeyPanelButton.DelayOnClick, Keybord5KeyPanelButton.DelayOnClick, Keybord4KeyPanelButton.DelayOnClick, Keybord3KeyPanelButton.DelayOnClick, Keybord2KeyPanelButton.DelayOnClick, Keybord1KeyPanelButton.DelayOnClick, Keybord0KeyPanelButton.DelayOnClick, Keybord8KeyPanelButton.DelayOnClick
        ' DelayOnClick comes from a timer thread, so the key is typed on this control's thread.
        If InvokeRequired Then
            BeginInvoke(New EventHandler(AddressOf DigitKeyPanelButton_Click), sender, e)
            Return
        End If
        Dim sendBtn As Button = sender

        ' A single digit is sent as itself; it needs no braces, so each digit button's Text must
        ' stay a single character.
        SendKeys.Send(sendBtn.Text)
    End Sub

    Private Sub ClearKeyPanelButton_Click(sender As Object, e As EventArgs) Handles ClearKeyPanelButton.Click
        ' Ctrl+A selects the whole field first so the Backspace that follows deletes all of it.
        SendKeys.Send("^a")
        SendKeys.Send("{BACKSPACE}")
    End Sub

End Class
