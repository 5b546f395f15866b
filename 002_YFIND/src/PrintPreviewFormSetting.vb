' Lets the user view and change print page setup: on load it fills the orientation radios, the
' paper-size and print-quality combo boxes, and the margin spinners from the PageSettings and
' PrinterSettings given to the constructor. When OK is clicked, it writes the chosen values back
' into that same PageSettings object. The constructor must run first, because both handlers read
' the stored settings, the two visibility flags and the quality-name table it fills. Each list
' entry wraps the printer's own PaperSize or PrinterResolution in a ComboBoxItem, so the selected
' item carries that object back out.
Imports System.Xml.Serialization
Imports System.Drawing.Printing

Public Class PrintPreviewFormSetting 
    Private m_pageSettings As PageSettings
    Private m_printerSettings As PrinterSettings
    Private m_showPaperSize As Boolean = False
    Private m_showPrinterResolution As Boolean = False
    ''' <summary>
    ''' Maps each PrinterResolutionKind value, keyed by its integer, to the label shown in the
    ''' print-quality list.
    ''' </summary>
    Private m_resolutionString As New Dictionary(Of Integer, String)


    Public Sub New(ByVal pgs As PageSettings, ByVal prts As PrinterSettings,
                    Optional showPaperSize As Boolean = True,
                    Optional showPrinterResolution As Boolean = True)
        ' この呼び出しは、Windows フォーム デザイナで必要です。
        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        m_pageSettings = pgs
        m_printerSettings = prts
        m_showPaperSize = showPaperSize
        m_showPrinterResolution = showPrinterResolution

        '印刷品質キーの名称を辞書に登録する
        m_resolutionString.Clear()
        m_resolutionString.Add(PrinterResolutionKind.Custom, "カスタム解像度")
        m_resolutionString.Add(PrinterResolutionKind.Draft, "ドラフト品質解像度")
        m_resolutionString.Add(PrinterResolutionKind.High, "高解像度")
        m_resolutionString.Add(PrinterResolutionKind.Low, "低解像度")
        m_resolutionString.Add(PrinterResolutionKind.Medium, "中解像度")
    End Sub

    '印刷品質キーのより解像度文字列を生成する
    Private Function createResolutionString(ByVal pr As PrinterResolution)
        Dim s As String = ""
        If pr.Kind = PrinterResolutionKind.Custom Then
            s = pr.X.ToString() + "dpi"
        Else
            s = m_resolutionString(pr.Kind)
        End If
        Return s
    End Function

    Private Sub initializeTab_ページ()

        If (m_pageSettings.Landscape = True) Then
            rdo_向き_横.Checked = True
        Else
            rdo_向き_縦.Checked = True
        End If

        ''用紙
        cbo_用紙サイズ.Items.Clear()
        If m_showPaperSize = True Then
            Dim pss As PrinterSettings.PaperSizeCollection = m_printerSettings.PaperSizes
            Dim ps As PaperSize = m_pageSettings.PaperSize

            For Each pszp As PaperSize In pss
                Dim item As New ComboBoxItem(Of PaperSize)(pszp.PaperName, pszp)
                cbo_用紙サイズ.Items.Add(item)
                ' Custom sizes all share one Kind, so the name must match too. If none matches,
                ' nothing is selected.
                If pszp.Kind = ps.Kind And pszp.PaperName = ps.PaperName Then
                    cbo_用紙サイズ.SelectedItem = item
                End If
            Next
        Else
            lbl_用紙サイズ.Visible = False
            cbo_用紙サイズ.Visible = False
        End If

        ''プリンタ解像度 
        If m_showPrinterResolution = True Then
            lbl_印刷品質.Visible = True
            cbo_印刷品質.Visible = True

            cbo_印刷品質.Items.Clear()
            Dim reses As PrinterSettings.PrinterResolutionCollection = m_printerSettings.PrinterResolutions
            Dim r As PrinterResolution = m_pageSettings.PrinterResolution
            ' Only resolutions the printer reports are offered. If none matches the page's current
            ' one, nothing is selected and applying keeps the old value.
            For Each res As PrinterResolution In reses
                Dim s As String = createResolutionString(res)
                Dim item As New ComboBoxItem(Of PrinterResolution)(s, res)
                cbo_印刷品質.Items.Add(item)
                ' Kind alone is not enough, since several custom resolutions share it, so both dpi
                ' values must match as well.
                If res.Kind = r.Kind And res.X = r.X And res.Y = r.Y Then
                    cbo_印刷品質.SelectedItem = item
                End If
            Next
        Else
            lbl_印刷品質.Visible = False
            cbo_印刷品質.Visible = False
        End If
    End Sub

    Private Sub initializeTab_余白()
        ''余白
        'インチをミリに変換 
        nud_余白_上.Value = m_pageSettings.Margins.Top * 0.254
        nud_余白_左.Value = m_pageSettings.Margins.Left * 0.254
        nud_余白_右.Value = m_pageSettings.Margins.Right * 0.254
        nud_余白_下.Value = m_pageSettings.Margins.Bottom * 0.254
    End Sub

    Private Sub applyTab_ページ()
        ''向き
        m_pageSettings.Landscape = rdo_向き_横.Checked

        ''用紙
        Dim item_ps As ComboBoxItem(Of PaperSize) = CType(cbo_用紙サイズ.SelectedItem, ComboBoxItem(Of PaperSize))
        ' Nothing is selected when the list is hidden or no entry matched, and the paper size then
        ' stays unchanged.
        If item_ps IsNot Nothing Then
            m_pageSettings.PaperSize = item_ps.Data
        End If

        ''プリンタ解像度
        If Me.m_showPrinterResolution = True Then
            Dim item_pr As ComboBoxItem(Of PrinterResolution) = CType(cbo_印刷品質.SelectedItem, ComboBoxItem(Of PrinterResolution))
            If item_pr IsNot Nothing Then
                m_pageSettings.PrinterResolution = item_pr.Data
            End If
        End If
    End Sub

    Private Sub applyTab_余白()
        ''余白
        'ミリをインチに変換 
        m_pageSettings.Margins.Top = Convert.ToDouble(nud_余白_上.Value) / 0.254
        m_pageSettings.Margins.Left = Convert.ToDouble(nud_余白_左.Value) / 0.254
        m_pageSettings.Margins.Right = Convert.ToDouble(nud_余白_右.Value) / 0.254
        m_pageSettings.Margins.Bottom = Convert.ToDouble(nud_余白_下.Value) / 0.254
    End Sub 

    Private Sub PrintPreviewFormSetting_Load( sender As Object,  e As EventArgs) Handles MyBase.Load
        Me.Cursor = Cursors.WaitCursor
        initializeTab_ページ()
        initializeTab_余白()
        Me.Cursor = Cursors.[Default]
    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        Me.Cursor = System.Windows.Forms.Cursors.WaitCursor
        ' Writes into the PageSettings object passed to the constructor, so the caller sees the
        ' new settings through its own reference.
        applyTab_ページ()
        applyTab_余白()
        Me.Cursor = System.Windows.Forms.Cursors.Default
    End Sub
End Class
