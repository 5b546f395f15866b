Public Class frm_Splash
    Public Const Splash_Message1 As String = "現場データ読込"
    Public Const Splash_Message2 As String = "設定読込"
    Public Const Splash_Message3 As String = "杭描画"
    Public Const Splash_Message4 As String = "全体の進行"
    '***************************************
    'メンバー変数
    '***************************************
    Private Splash_Message() As String = Nothing
    Private lbl_Msg() As Label = Nothing
    Private prg_Load() As ProgressBar = Nothing
    Private lbl_Per() As Label = Nothing
    ''' <summary>
    ''' Set by the cancel button and read only in ProgressUpdate, so a cancel takes effect at the
    ''' next progress report.
    ''' </summary>
    Private Cancel As Boolean = False

    ''' <summary>
    ''' MessageNumber (1 to 4) and BarNumber (1 or 2) are 1-based indexes into the arrays filled in
    ''' Load, so this must not run before Load.
    ''' </summary>
    Public Sub ProgressUpdate(ByVal Numerator As Integer, ByVal Denominator As Integer, ByVal MessageNumber As Integer, ByVal BarNumber As Integer)
        ' Lets a pending cancel click be handled before the flag is checked.
        Application.DoEvents()

        If Cancel Then
            If MessageBox.Show("Y-FINDの起動を中止しますか。", "エラー", MessageBoxButtons.YesNo, MessageBoxIcon.Warning) = Windows.Forms.DialogResult.Yes Then
                'プロセスを終了する
                System.Diagnostics.Process.GetCurrentProcess().Kill()
            Else
                Cancel = False
                Me.btn_キャンセル.Enabled = True
            End If
        End If

        Dim Per As Integer

        ' A zero or negative Denominator shows 100%; otherwise, e.g. 3/8 gives 37.5, which CInt
        ' rounds to 38.
        If Denominator > 0 Then
            Per = CInt(100 * Numerator / Denominator)
        Else
            Per = 100
        End If


        lbl_Msg(BarNumber - 1).Text = Splash_Message(MessageNumber - 1) & "(" & Numerator & "/" & Denominator & ")"
        ' Stepping past the target and back makes the bar draw the new value at once; at Maximum,
        ' Per + 1 would be out of range, so Maximum is raised for the step and restored.
        If Per < prg_Load(BarNumber - 1).Maximum Then
            prg_Load(BarNumber - 1).Value = Per + 1
            prg_Load(BarNumber - 1).Value = Per
        Else
            prg_Load(BarNumber - 1).Maximum += 1
            prg_Load(BarNumber - 1).Value = Per + 1
            prg_Load(BarNumber - 1).Value = Per
            prg_Load(BarNumber - 1).Maximum -= 1
        End If

        Me.Update()

    End Sub


    Private Sub frm_Splash_Load(sender As Object, e As EventArgs) Handles MyBase.Load

        ' The labels are moved into the picture box, at most once, so they show over the image.
        If (pic_Splash.Controls.IndexOf(Me.lbl_Msg1) < 0) Then _
            pic_Splash.Controls.Add(Me.lbl_Msg1)

        If (pic_Splash.Controls.IndexOf(Me.lbl_Msg2) < 0) Then _
            pic_Splash.Controls.Add(Me.lbl_Msg2)

        If (pic_Splash.Controls.IndexOf(Me.lbl_NowLoading) < 0) Then _
            pic_Splash.Controls.Add(Me.lbl_NowLoading)


        ' The order must match the 1-based numbers passed to ProgressUpdate.
        Splash_Message = New String() {Splash_Message1, Splash_Message2, Splash_Message3, Splash_Message4}
        lbl_Msg = New Label() {lbl_Msg1, lbl_Msg2}
        prg_Load = New ProgressBar() {prg_Load1, prg_Load2}
    End Sub

    Private Sub btn_キャンセル_Click(sender As Object, e As EventArgs) Handles btn_キャンセル.Click
        ' Stays disabled until the user answers the prompt in ProgressUpdate.
        Me.btn_キャンセル.Enabled = False
        Cancel = True
    End Sub
End Class
