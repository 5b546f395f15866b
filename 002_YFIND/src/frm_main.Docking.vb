' Keeps the pile-list and item docking tabs laid out correctly as each is docked or floated, and
' keeps the size of their floating windows. It also holds the filter and clear buttons, which
' rebuild display lists and repaint the 3D GL view. The sizes saved in m_杭一覧_Size and m_項目_Size by
' Form_SizeChanged are reused the next time FloatingWindowCreated fires for that tab. MakeImages
' runs on mouse down in a floating window; DisposeImages runs on mouse up and after every docking
' layout change. Two nested classes hold per-item OpenGL display list ids and the positions used
' to place them.
Imports System.ComponentModel
Imports GrapeCity.Win.ElTabelleSheet
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports YFIND_Model

Imports C1.Win.C1Command

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm


#Region "分離フォーム操作"

    Private Sub tab_杭一覧_項目_FloatingChanged(sender As C1.Win.C1Command.C1DockingTab, e As EventArgs) Handles tab_杭一覧.FloatingChanged, tab_項目.FloatingChanged
        ' Row percentages follow the floating state: both docked gives 50/50, and a floating tab
        ' gets 0 while the docked one gets 100. For example, with only tab_杭一覧 floating, row 0 is
        ' 0 and row 1 is 100.
        tlp_杭一覧_項目.RowStyles(0) = New RowStyle(SizeType.Percent, If(tab_杭一覧.Floating, 0, If(tab_項目.Floating, 100, 50)))
        tlp_杭一覧_項目.RowStyles(1) = New RowStyle(SizeType.Percent, If(tab_項目.Floating, 0, If(tab_杭一覧.Floating, 100, 50)))
        ' The left split panel collapses only when both tabs are floating.
        ctn_Docking.Panel1Collapsed = tab_杭一覧.Floating AndAlso tab_項目.Floating
        ' A docked tab returns to its own docking panel. A floating tab whose partner is still
        ' docked goes to pnl_Docking, and when both float each goes over the 3D panel.
        doc_杭一覧.Parent = If(tab_杭一覧.Floating, If(tab_項目.Floating, pnl_glc_3D, pnl_Docking), pnl_杭一覧_Docking)
        doc_項目.Parent = If(tab_項目.Floating, If(tab_杭一覧.Floating, pnl_glc_3D, pnl_Docking), pnl_項目_Docking)

        For Each doc In {doc_杭一覧, doc_項目}
            ' Over the 3D panel the dock is not filled but anchored to the left edge, as wide as
            ' the table layout and as tall as the event sender's parent.
            If doc.Parent Is pnl_glc_3D Then
                doc.Dock = DockStyle.None
                doc.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
                doc.Location = New Point(0, 0)
                doc.Size = New Size(tlp_杭一覧_項目.Width, sender.Parent.Height)
            Else
                doc.Dock = DockStyle.Fill
            End If
        Next

        DisposeImages()
    End Sub

    Private Sub dcm_main_FloatingWindowCreated(sender As Object, e As FloatingWindowCreatedEventArgs) Handles dcm_main.FloatingWindowCreated
        With e.Form
            If .Contains(tab_杭一覧) Then
                ' 列幅の合計+列ヘッダー幅+50
                Dim x As Integer = Enumerable.Range(0, sht_杭一覧.MaxColumns).Where(Function(Col) Not sht_杭一覧.Columns(Col).Hidden).Sum(Function(Col) sht_杭一覧.Columns(Col).Width) +
                                   Enumerable.Range(0, sht_杭一覧.RowHeaders.MaxColumns).Where(Function(Col) sht_杭一覧.RowHeaders.Visible).Sum(Function(Col) sht_杭一覧.RowHeaders.GetColumn(Col).Width) + 50
                ' A saved size wins. Otherwise the width is at least 435: visible column widths
                ' 300 plus row header 40 plus 50 gives 390, which becomes 435. The height is taken
                ' from the table layout.
                .Size = If(m_杭一覧_Size <> Nothing, m_杭一覧_Size, New Size({x, 435}.Max, tlp_杭一覧_項目.Height))
            ElseIf .Contains(tab_項目) Then
                .Size = If(m_項目_Size <> Nothing, m_項目_Size, tlp_杭一覧_項目.Size)
            End If
            ' These handlers tie the floating window to image creation and disposal, and to the
            ' saved size.
            AddHandler .MouseDown, AddressOf Form_MouseDown
            AddHandler .MouseUp, AddressOf Form_MouseUp
            AddHandler .SizeChanged, AddressOf Form_SizeChanged
            ' The window title joins the captions of every tab page in the window's docking tabs,
            ' with no separator.
            .Text = String.Join("", .Controls.OfType(Of C1.Win.C1Command.C1DockingTab)().Select(Function(tab) String.Join("", tab.TabPages.OfType(Of C1.Win.C1Command.C1DockingTabPage)().Select(Function(tpg) tpg.CaptionText))))
            .FormBorderStyle = Windows.Forms.FormBorderStyle.SizableToolWindow
            .ShowIcon = False
            .Invalidate()
        End With
        Me.DisposeImages()
    End Sub

    Private Sub Form_MouseDown(sender As Form, e As EventArgs)
        Me.MakeImages()
    End Sub

    Private Sub Form_MouseUp(sender As Form, e As EventArgs)
        Me.DisposeImages()
    End Sub

    Private Sub Form_SizeChanged(sender As Form, e As EventArgs)
        ' While maximized or minimized, RestoreBounds is stored so that the remembered size is
        ' always the normal-state size.
        Dim formSize = If(sender.WindowState = FormWindowState.Normal, sender.Size, sender.RestoreBounds.Size)
        If sender.Contains(tab_杭一覧) Then
            m_杭一覧_Size = formSize
        ElseIf sender.Contains(tab_項目) Then
            m_項目_Size = formSize
        End If
    End Sub

    Private Sub dcm_main_QueryAllowDrop(sender As Object, e As AllowDropEventArgs) Handles dcm_main.QueryAllowDrop
        ' A drop is allowed only when a tab is dropped back into its own command dock; every other
        ' pairing is cancelled.
        e.Cancel = Not (e.SourceDockingTab Is tab_杭一覧 AndAlso e.TagretCommandDock Is doc_杭一覧) _
             AndAlso Not (e.SourceDockingTab Is tab_項目 AndAlso e.TagretCommandDock Is doc_項目)
    End Sub

    Private Sub dcm_main_TabPageClosing(sender As Object, e As TabPageCancelEventArgs) Handles dcm_main.TabPageClosing
        ' Closing is always cancelled. A page in a floating window is moved back into its dock and
        ' that window is hidden and disposed. A page on the main form stays open.
        e.Cancel = True
        Dim formFloating = e.TabPage.FindForm()
        If formFloating IsNot Me Then
            If e.TabPage Is tpg_杭一覧 Then
                doc_杭一覧.Controls.Add(tab_杭一覧)
            ElseIf e.TabPage Is tpg_項目 Then
                doc_項目.Controls.Add(tab_項目)
            End If
            formFloating.Hide()
            formFloating.Dispose()
        End If
    End Sub

#End Region

#Region "Top 絞込"
    ''' <summary>絞込ボタンのクリック時
    ''' (管理画面の表示)
    ''' </summary>
    ''' <param name="sender">イベント発生元のコントロール
    ''' </param>
    ''' <param name="e">イベントのデータ
    ''' </param>
    Private Sub btn_絞込_Click(sender As Object, e As EventArgs) Handles btn_絞込.Click
        'フォームの位置を設定
        f_Filter.Location = Control.MousePosition

        '管理画面の表示
        If f_Filter.ShowDialog() = DialogResult.OK Then
            ' After the filter dialog returns OK, the lists are rebuilt and the 3D view is
            ' repainted.
            MakeLists()
            glc_3D.Invalidate()
        End If
    End Sub

    Private Sub btn_クリア_Click(sender As Object, e As EventArgs) Handles btn_クリア.Click
        ' Redraw is off during the bulk write so that the sheet repaints once at the end.
        sht_杭一覧.Redraw = False
        Dim values(m_YF_Model.杭.Count - 1)() As Object
        For row = 0 To m_YF_Model.杭.Count - 1
            ' The second value depends on the row's editor: 1 for a checkbox cell, an empty string
            ' for other cells. The first value is always 1.
            Dim isCheckBox As Boolean = TypeOf sht_杭一覧(sht_杭一覧_Col.実績データ表示, row).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor
            values(row) = New Object() {1, If(isCheckBox, CObj(1), "")}
        Next
        ' The write range runs from column 表示 to column 実績データ表示 over every pile row, and
        ' ValueBlock fills it from the jagged array.
        sht_杭一覧.CellRange = New GrapeCity.Win.ElTabelleSheet.Range(sht_杭一覧_Col.表示, 0, sht_杭一覧_Col.実績データ表示, m_YF_Model.杭.Count - 1)
        sht_杭一覧.ValueBlock = values
        sht_杭一覧.Redraw = True
        MakeLists()
        glc_3D.Invalidate()
    End Sub


#Region "クラス dat_DisplayLists"
    ''' <summary> OpenGLの表示リストを保持するクラス
    ''' </summary>
    Private Class dat_DisplayLists
        ''' <summary>
        ''' Each field holds GL display list ids, one slot per item. A field starts with a single
        ''' zero entry until Initialize resizes it.
        ''' </summary>
        Public 実績_空掘_上面_面_合否有(0) As Integer
        Public 実績_空掘_上面_面_合否無(0) As Integer
        Public 実績_空掘_側面下面_面(0) As Integer
        Public 実績_上面_合否有(0) As Integer
        Public 実績_上面_合否無(0) As Integer
        Public 実績_側面下面(0) As Integer
        Public 実績_計画深度部_線(0) As Integer
        Public 実績_計画深度部_面(0) As Integer
        Public 計画_空掘_上面_線(0) As Integer
        Public 計画_空掘_上面_面(0) As Integer
        Public 計画_空掘_側面下面_線(0) As Integer
        Public 計画_空掘_側面下面_面(0) As Integer
        Public 計画_上面_線(0) As Integer
        Public 計画_上面_面(0) As Integer
        Public 計画_側面下面_線(0) As Integer
        Public 計画_側面下面_面(0) As Integer

        ''' <summary> 表示リストを初期化する
        ''' </summary>
        Public Sub Initialize(formLoading As Integer,
                              ByVal count As Integer)
            '前の表示リストがある場合は削除する
            Reset_displayLists(実績_空掘_上面_面_合否有, count)
            Reset_displayLists(実績_空掘_上面_面_合否無, count)
            Reset_displayLists(実績_空掘_側面下面_面, count)
            Reset_displayLists(実績_上面_合否有, count)
            Reset_displayLists(実績_上面_合否無, count)
            Reset_displayLists(実績_側面下面, count)
            Reset_displayLists(実績_計画深度部_面, count)
            Reset_displayLists(計画_空掘_上面_面, count)
            Reset_displayLists(計画_空掘_側面下面_面, count)
            Reset_displayLists(計画_上面_面, count)
            Reset_displayLists(計画_側面下面_面, count)
            ' The face (面) lists are reset on every call, while the line (線) lists are reset only
            ' when formLoading is nonzero.
            If formLoading <> 0 Then
                Reset_displayLists(実績_計画深度部_線, count)
                Reset_displayLists(計画_空掘_上面_線, count)
                Reset_displayLists(計画_空掘_側面下面_線, count)
                Reset_displayLists(計画_上面_線, count)
                Reset_displayLists(計画_側面下面_線, count)
            End If

        End Sub

        ''' <summary> 表示リストの初期化
        ''' </summary>
        Private Sub Reset_displayLists(ByRef displayLists() As Integer,
                                       ByVal count As Integer)
            '前の表示リストがある場合は削除する
            For i = 0 To displayLists.Length - 1
                ' Each stored id is deleted as a single list before ReDim replaces the array with
                ' count zeroed slots. A count of 0 leaves an empty array.
                GL.DeleteLists(displayLists(i), 1)
            Next

            '表示リストを作成
            ReDim displayLists(count - 1)

        End Sub

    End Class
#End Region

#End Region

#Region "Top 項目"
    ''' <summary>項目ボタンのクリック時
    ''' (項目設定の表示)
    ''' </summary>
    ''' <param name="sender">イベント発生元のコントロール
    ''' </param>
    ''' <param name="e">イベントのデータ
    ''' </param>
    Private Sub btn_項目_Click(sender As Object, e As EventArgs) Handles btn_項目.Click
        'フォームの位置を設定
        f_Item.Location = Control.MousePosition

        '管理画面の表示
        f_Item.ShowDialog()
    End Sub
#End Region

#Region "Top 前景色・背景色"
    Private Sub btn_ForeColorChanged(sender As Button, e As EventArgs) Handles btn_更新.ForeColorChanged, btn_選択.ForeColorChanged, btn_中間値設定.ForeColorChanged, btn_絞込.ForeColorChanged, btn_項目.ForeColorChanged, btn_クリア.ForeColorChanged
        ' Any change to the foreground colour of these buttons is set back to black.
        sender.ForeColor = Color.Black
    End Sub

    Private Sub btn_BackColorChanged(sender As Button, e As EventArgs) Handles btn_更新.BackColorChanged, btn_選択.BackColorChanged, btn_中間値設定.BackColorChanged, btn_絞込.BackColorChanged, btn_項目.BackColorChanged, btn_クリア.BackColorChanged
        ' Any change to the background colour of these buttons is set back to white.
        sender.BackColor = Color.White
    End Sub

    ''' <summary>
    ''' The menu and its copy item are given black text on white each time the menu opens.
    ''' </summary>
    Private Sub cms_杭一覧_Opening(sender As Object, e As CancelEventArgs) Handles cms_杭一覧.Opening
        Me.cms_杭一覧.ForeColor = Color.Black
        Me.cms_杭一覧.BackColor = Color.White

        Me.btn_コピー.ForeColor = Color.Black
        Me.btn_コピー.BackColor = Color.White
    End Sub
#End Region

#Region "位置クラス dat_位置"
    ''' <summary>
    ''' Holds a pile's planned (目標) and actual (実績) plan coordinates, along with the top and bottom
    ''' heights used to place its drawing.
    ''' </summary>
    Private Class dat_位置
        Public 目標X As Double
        Public 目標Y As Double
        Public Top_目標_空掘 As Double
        Public Top_目標 As Double

        Public 実績X As Double
        Public 実績Y As Double
        Public Top_実績_空掘 As Double
        Public Top_実績 As Double
        Public Bottom_実績 As Double
        Public Bottom_実績_計画深度部 As Double

        Public Bottom_計画 As Double


        Public Function Get_位置(ByVal lookup As Boolean,
                                 ByVal 計画のみ2D As Boolean,
                                 ByVal 実績表示 As Boolean,
                                 ByVal 空掘表示 As Boolean,
                                 ByVal 計画深度部表示 As Boolean) As Vector3

            ' X and Y come from the actual or the planned point. With lookup the Z value is a
            ' bottom height minus 0.5, otherwise a top height plus 0.5, and 計画のみ2D forces Top_目標
            ' in both cases. For example, lookup False, 実績表示 True and 空掘表示 False give Top_実績 +
            ' 0.5.
            Return New Vector3 With
                   {
                    .X = If(実績表示, Me.実績X, Me.目標X),
                    .Y = If(実績表示, Me.実績Y, Me.目標Y),
                    .Z = If(
                            lookup,
                            If(計画のみ2D, Me.Top_目標, If(実績表示, If(計画深度部表示, Me.Bottom_実績_計画深度部, Me.Bottom_実績), Me.Bottom_計画)) - 0.5,
                            If(計画のみ2D, Me.Top_目標, If(実績表示, If(空掘表示, Me.Top_実績_空掘, Me.Top_実績), If(空掘表示, Me.Top_目標_空掘, Me.Top_目標))) + 0.5
                            )
                   }
        End Function

    End Class

#End Region

#Region "コピー"
    Private Sub btn_コピー_Click(sender As Object, e As EventArgs) Handles btn_コピー.Click
        ' Copies the pile-list sheet through SpreadEmulate, with both option flags off.
        SpreadEmulate.Copy(Me.sht_杭一覧, False, False)
    End Sub
#End Region

End Class
