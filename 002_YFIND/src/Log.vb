Imports System.Runtime.CompilerServices
Imports System.Text
Imports NLog

''' <summary>
''' NLog への書き込み。出力先は exe の隣の NLog.config が決める。
''' </summary>
Public Class Log

    ''' <summary>
    ''' The constructor is private, so this shared instance is the only Log. Every message goes to
    ''' the NLog logger named "Default".
    ''' </summary>
    Public Shared ReadOnly [Default] As New Log(LogManager.GetLogger("Default"))

    Private ReadOnly m_Logger As Logger

    Private Sub New(logger As Logger)
        m_Logger = logger
    End Sub

    Public Sub Info(message As String)
        m_Logger.Info(message)
    End Sub

    Public Sub [Error](message As String)
        m_Logger.Error(message)
    End Sub

    ''' <summary>
    ''' The whole chain of inner exceptions is logged as one error entry.
    ''' </summary>
    Public Sub [Error](ex As Exception)
        m_Logger.Error(ex.ToLogString())
    End Sub

    Public Sub Fatal(message As String)
        m_Logger.Fatal(message)
    End Sub

End Class

Public Module LogExtensions

    ''' <summary>
    ''' 例外の種類、メッセージ、スタックトレースを内側の例外まで並べる。
    ''' </summary>
    <Extension>
    Public Function ToLogString(ex As Exception) As String
        Dim sb As New StringBuilder
        Dim e As Exception = ex
        ' The loop follows InnerException until Nothing. The separator comes before every
        ' exception except the outermost, so one inner exception gives the outer header and trace,
        ' then the separator, then the inner header and trace.
        Do While e IsNot Nothing
            If e IsNot ex Then sb.AppendLine("--- 内部例外 ---")
            sb.AppendLine(e.GetType().FullName & ": " & e.Message)
            sb.AppendLine(e.StackTrace)
            e = e.InnerException
        Loop
        Return sb.ToString()
    End Function

End Module
