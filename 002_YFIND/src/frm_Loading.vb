''' <summary>
''' Shows loading progress on two label-and-bar pairs, and other forms drive it through
''' ProgressUpdate. Each caller passes a count, a total, a 1-based index into the four public
''' message constants and a 1-based bar number. The first call builds the lookup arrays, and every
''' call refreshes that bar's text and value before repainting.
''' </summary>
Public Class frm_Loading
    '他のフォームで利用しているのでフォーム上に
    Public Const Splash_Message1 As String = "現場データ読込"
    Public Const Splash_Message2 As String = "設定読込"
    Public Const Splash_Message3 As String = "杭描画"
    Public Const Splash_Message4 As String = "全体の進行"
    '引数
    Private Splash_Message() As String = Nothing
    'フォーム内の　Controlオブジェクト二次元配列対応表
    Private lbl_Msg() As Label = Nothing
    Private prg_Load() As ProgressBar = Nothing

    Private first As Boolean = True
    Public Sub ProgressUpdate(ByVal Numerator As Integer, ByVal Denominator As Integer, ByVal MessageNumber As Integer, ByVal BarNumber As Integer)
        'イベントに制御を戻してプログレスバーを更新
        '　制御を戻してもフリーズしない場合は不要(メソッドの中で複雑な処理を行う場合は必要)
        Application.DoEvents()
        '初回のみ二次元配列の構築
        If first Then
            '引数
            Splash_Message = {Splash_Message1, Splash_Message2, Splash_Message3, Splash_Message4}
            'フォーム内の　Controlオブジェクト二次元配列対応表
            lbl_Msg = {lbl_Msg1, lbl_Msg2}
            prg_Load = {prg_Load1, prg_Load2}
            first = False
        End If
        Dim progress As Integer
        '分母が０ならば100%
        progress = CInt(If(Denominator > 0, 100 * Numerator / Denominator, 100))
        lbl_Msg(BarNumber - 1).Text = Splash_Message(MessageNumber - 1) & "(" & Numerator & "/" & Denominator & ")"
        ' The value is set one past the target and then back; when progress has reached Maximum,
        ' Maximum is raised by one for that step and then restored.
        If progress < prg_Load(BarNumber - 1).Maximum Then
            prg_Load(BarNumber - 1).Value = progress + 1
            prg_Load(BarNumber - 1).Value = progress
        Else
            prg_Load(BarNumber - 1).Maximum += 1
            prg_Load(BarNumber - 1).Value = progress + 1
            prg_Load(BarNumber - 1).Value = progress
            prg_Load(BarNumber - 1).Maximum -= 1
        End If
        '描画更新
        Me.Update()
    End Sub
End Class
