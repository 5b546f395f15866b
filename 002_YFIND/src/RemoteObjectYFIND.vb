Namespace Remote

    ''' <summary>
    ''' 送信側(Y-LINK)が IPC で呼ぶオブジェクト。frm_main が "RemoteObjectYFIND" として公開し、
    ''' Open でモデルを受け取り、Kill で終了を求められる。
    ''' </summary>
    Public Class RemoteObjectYFIND
        Inherits MarshalByRefObject

        ''' <summary>送られたモデルと起動時のフラグ。</summary>
        <Serializable>
        Public Class OpenEventArgs
            Inherits EventArgs
            ''' <summary>
            ''' The whole model travels inside these arguments. Because the class is Serializable,
            ''' the sender's object is copied across the IPC channel, not referenced.
            ''' </summary>
            Public Property YFINDData As YFIND_Model.YFIND
            ''' <summary>号棟を 区分 と表示する。</summary>
            Public Property CivilMode As Boolean
            ''' <summary>タッチ操作用(最大化、終了ボタン、キーボード)。</summary>
            Public Property YLINKMode As Boolean
            ''' <summary>白背景。</summary>
            Public Property LightMode As Boolean
            Public Property SoundEnable As Boolean
        End Class

        ''' <summary>
        ''' Both events are raised inside Open and Kill, so the handlers run as part of the remote
        ''' call, before it returns to the sender.
        ''' </summary>
        Public Event OpenEvent(e As OpenEventArgs)
        Public Event KillEvent(e As EventArgs)

        ''' <summary>受け取る準備ができたら True。送信側はこれを待ってから Open を呼ぶ。</summary>
        Public Property TaskInitialized As Boolean

        ''' <summary>モデルを表示させる。</summary>
        Public Sub Open(e As OpenEventArgs)
            ' If no handler is attached, RaiseEvent does nothing and the call still returns
            ' normally.
            RaiseEvent OpenEvent(e)
        End Sub

        ''' <summary>プログラムを終了させる。</summary>
        Public Sub Kill()
            ' Kill carries no data, so the shared empty arguments are passed.
            RaiseEvent KillEvent(EventArgs.Empty)
        End Sub

        ''' <summary>プログラムが動いている間は期限切れにしない。</summary>
        Public Overrides Function InitializeLifetimeService() As Object
            Return Nothing
        End Function

    End Class

End Namespace
