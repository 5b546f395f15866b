''' <summary>
''' 色の複写: copies the colours of the selected item's threshold table to the checked items'
''' tables.
''' </summary>
Public Class frm_ColorCopy
    Private m_SelectedTab As TabPage = Nothing
    ''' <summary>The other tabs, in the order of clb_複写先.</summary>
    Private m_Tabs As New List(Of TabPage)

    Public Sub New(ByVal f_main As frm_main, ByVal tabPages As TabControl.TabPageCollection, ByVal selectedTab As TabPage)

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.m_SelectedTab = selectedTab
        lbl_複写元.Text = "複写元：" & If(selectedTab Is Nothing, "", selectedTab.Text)
        For Each tbp As TabPage In tabPages
            If tbp IsNot selectedTab Then
                m_Tabs.Add(tbp)
                clb_複写先.Items.Add(tbp.Text)
            End If
        Next

    End Sub

    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click
        If m_SelectedTab IsNot Nothing Then
            For Each src In m_SelectedTab.Controls.OfType(Of usc_DisplaySettings)()
                For Each index As Integer In clb_複写先.CheckedIndices
                    For Each dst In m_Tabs(index).Controls.OfType(Of usc_DisplaySettings)()
                        ' Row by row, for the rows both tables have.
                        For iRow As Integer = 0 To Math.Min(src.sht_設定.MaxRows, dst.sht_設定.MaxRows) - 1
                            dst.sht_設定(sht_設定_Col.色, iRow).BackColor = src.sht_設定(sht_設定_Col.色, iRow).BackColor
                        Next
                    Next
                Next
            Next
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
    End Sub
End Class
