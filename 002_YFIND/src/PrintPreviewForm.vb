Imports System.Drawing.Printing

''' <summary>
''' 印刷プレビュー: shows Document, prints it through Dialog, and changes its page settings through
''' PrintPreviewFormSetting.
''' </summary>
Public Class PrintPreviewForm
    Private m_Printing As Boolean = False

    ''' <summary>The print dialog; the caller sets up its PrinterSettings before Document.</summary>
    Public ReadOnly Property Dialog As New PrintDialog()

    ''' <summary>
    ''' Setting it hands the dialog's printer settings, with their default page settings, to the
    ''' document and shows it in the preview.
    ''' </summary>
    Public Property Document As PrintDocument
        Get
            Return ppc_プレビュー.Document
        End Get
        Set(value As PrintDocument)
            value.PrinterSettings = Dialog.PrinterSettings
            value.DefaultPageSettings = Dialog.PrinterSettings.DefaultPageSettings
            Dialog.Document = value
            AddHandler value.QueryPageSettings, AddressOf Document_QueryPageSettings
            ppc_プレビュー.Document = value
        End Set
    End Property

    ''' <summary>
    ''' Mono's preview draws each page on paper of portrait size, which cuts off a landscape page.
    ''' For the preview only (not while btn_印刷 prints), a landscape page is given the paper turned
    ''' by hand; e.PageSettings is the document's copy for this page.
    ''' </summary>
    Private Sub Document_QueryPageSettings(sender As Object, e As QueryPageSettingsEventArgs)
        If Not m_Printing AndAlso e.PageSettings.Landscape Then
            e.PageSettings.PaperSize = New PaperSize(e.PageSettings.PaperSize.PaperName, e.PageSettings.PaperSize.Height, e.PageSettings.PaperSize.Width)
            e.PageSettings.Landscape = False
        End If
    End Sub

    Private Sub btn_印刷_Click(sender As Object, e As EventArgs) Handles btn_印刷.Click
        If Dialog.ShowDialog(Me) = DialogResult.OK Then
            ' Mono's preview leaves its own print controller on the document, so printing puts
            ' the standard one back.
            Document.PrintController = New StandardPrintController()
            m_Printing = True
            Try
                Document.Print()
            Finally
                m_Printing = False
            End Try
        End If
    End Sub

    Private Sub btn_ページ設定_Click(sender As Object, e As EventArgs) Handles btn_ページ設定.Click
        Using frm As New PrintPreviewFormSetting(Document.DefaultPageSettings, Dialog.PrinterSettings)
            If frm.ShowDialog(Me) = DialogResult.OK Then
                ppc_プレビュー.InvalidatePreview()
            End If
        End Using
    End Sub

    Private Sub btn_閉じる_Click(sender As Object, e As EventArgs) Handles btn_閉じる.Click
        Me.Close()
    End Sub
End Class
