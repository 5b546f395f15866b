Imports System.ComponentModel
Imports System.IO
Imports System.Net

''' <summary>
''' Downloads one file with a progress bar. DialogResult is OK only when the whole file arrived;
''' otherwise it is Cancel and the partial file is deleted.
''' </summary>
Public Class DownloaderForm
    Private m_Url As String
    Private m_DestFileName As String
    Private m_Client As WebClient
    ''' <summary>Size the server announced, or -1 when it announced none.</summary>
    Private m_TotalBytes As Long = -1

    ''' <param name="proxy">The web proxy; Nothing uses the default one.</param>
    Public Sub New(ByVal url As String, ByVal destFileName As String, ByVal proxy As IWebProxy)

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_Url = url
        m_DestFileName = destFileName
        m_Client = New WebClient()
        If proxy IsNot Nothing Then m_Client.Proxy = proxy
        lbl_Message.Text = Path.GetFileName(destFileName) & " をダウンロードしています..."

    End Sub

    Private Sub DownloaderForm_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        AddHandler m_Client.DownloadProgressChanged, AddressOf Client_DownloadProgressChanged
        AddHandler m_Client.DownloadFileCompleted, AddressOf Client_DownloadFileCompleted
        m_Client.DownloadFileAsync(New Uri(m_Url), m_DestFileName)
    End Sub

    Private Sub Client_DownloadProgressChanged(sender As Object, e As DownloadProgressChangedEventArgs)
        m_TotalBytes = e.TotalBytesToReceive
        If e.TotalBytesToReceive > 0 Then
            prg_Download.Value = CInt(Math.Min(100, 100 * e.BytesReceived \ e.TotalBytesToReceive))
        End If
    End Sub

    Private Sub Client_DownloadFileCompleted(sender As Object, e As AsyncCompletedEventArgs)
        ' Whole means no error, no cancel, and as many bytes on disk as the server announced.
        Dim whole As Boolean = Not e.Cancelled AndAlso e.Error Is Nothing AndAlso File.Exists(m_DestFileName) AndAlso
                               (m_TotalBytes < 0 OrElse New FileInfo(m_DestFileName).Length = m_TotalBytes)
        If Not whole AndAlso File.Exists(m_DestFileName) Then
            File.Delete(m_DestFileName)
        End If
        m_Client.Dispose()
        m_Client = Nothing
        Me.DialogResult = If(whole, DialogResult.OK, DialogResult.Cancel)
    End Sub

    Private Sub btn_キャンセル_Click(sender As Object, e As EventArgs) Handles btn_キャンセル.Click
        Me.Close()
    End Sub

    Private Sub DownloaderForm_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        ' While the download runs, closing only cancels it; the completed handler then removes
        ' the partial file and closes the form.
        If m_Client IsNot Nothing AndAlso m_Client.IsBusy Then
            e.Cancel = True
            btn_キャンセル.Enabled = False
            m_Client.CancelAsync()
        End If
    End Sub
End Class
