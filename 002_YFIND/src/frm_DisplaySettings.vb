''' <summary>
''' Edits the display settings held in f_main.m_YF_Model.設定: which measured item drives color and
''' which drives stripes, a value/color table per item with one tab each, and four fixed pile
''' colors. Set_Settings copies the model into the controls and rebuilds the tabs, and Get_Settings
''' writes the controls back into the same model object. The R/G/B trackbars edit one "current"
''' color. A checked pile-color radio button takes priority over the selected row of the selected
''' tab's table. Set_TrackBar_PileColor loads that color into the trackbars, Get_TrackBar_PileColor
''' writes the trackbar color back, and every trackbar value change redraws the three gradient
''' strips.
''' </summary>
Public Class frm_DisplaySettings
    Private f_main As frm_main = Nothing
    ''' <summary>
    ''' Last known form location, used by the Move handler to shift the mini keyboard by the same
    ''' delta; it starts at (0,0), so the first Move offsets the keyboard by the form's whole
    ''' location.
    ''' </summary>
    Private Me_Location_Old As Point = New Point(0, 0)

    Public Sub New(ByVal f_main As frm_main)

        ' Set before InitializeComponent: under Mono adding the designer's tab pages already selects
        ' one and runs tbc_設定_SelectedIndexChanged, which reads f_main.
        Me.f_main = f_main
        InitializeComponent()

    End Sub

    ''' <summary>
    ''' Picks the current color and loads it into the trackbars. If a pile radio is checked, its
    ''' picture's BackColor wins, and Reset_項目 is called on every tab's settings control. Otherwise
    ''' the color comes from the selected row of the selected tab. With neither, the trackbars are
    ''' left as they are.
    ''' </summary>
    Public Sub Set_TrackBar_PileColor()

        ' Nothing for a Color structure is its default value, which the empty test below compares
        ' against.
        Dim pileColor As Color = Nothing

        'パレット色をセット
        For Each item In {New With {.rdo = rdo_EmpColor, .pic = pic_EmpColor},
                          New With {.rdo = rdo_FailColor, .pic = pic_FailColor},
                          New With {.rdo = rdo_GeneAdminColor, .pic = pic_GeneAdminColor},
                          New With {.rdo = rdo_PlanColor, .pic = pic_PlanColor}}.Where(Function(d) d.rdo.Checked)
            pileColor = item.pic.BackColor

            '色・縞　両方の設定をリセット
            For Each Tbp1 As TabPage In tbc_設定.TabPages
                For Each usc In Tbp1.Controls.OfType(Of usc_DisplaySettings)()
                    ' When a pile color is being edited, every table is reset so no table row is
                    ' edited at the same time.
                    usc.Reset_項目()
                Next
            Next

            ' Jumps straight to the trackbar update, skipping the table lookup and the empty test;
            ' only the first checked pile radio is used.
            GoTo Check
        Next

        '色・縞　個別の設定をトラックバーに反映
        If tbc_設定.SelectedTab IsNot Nothing Then
            ' If several controls on the tab have a selected row, the last one's color is the one
            ' kept.
            For Each usc In tbc_設定.SelectedTab.Controls.OfType(Of usc_DisplaySettings)().Where(Function(u) u.m_SelectRow >= 0)
                pileColor = usc.sht_設定(sht_設定_Col.色, usc.m_SelectRow).BackColor
            Next
        End If

        ' No pile radio checked and no row selected: leave the trackbars unchanged.
        If pileColor = Nothing Then Exit Sub
Check:
        ' Setting each value raises ValueChanged, so the gradient strips are redrawn three times
        ' here.
        trk_R.Value = pileColor.R
        trk_G.Value = pileColor.G
        trk_B.Value = pileColor.B
    End Sub


    ''' <summary>
    ''' Reverse of Set_TrackBar_PileColor, with the same priority: the opaque trackbar color goes
    ''' into the checked pile picture, or else into the color cell of every selected row on the
    ''' selected tab.
    ''' </summary>
    Private Sub Get_TrackBar_PileColor()
        Dim pileColor As Color = Color.FromArgb(trk_R.Value, trk_G.Value, trk_B.Value)
        For Each item In {New With {.rdo = rdo_EmpColor, .pic = pic_EmpColor},
                          New With {.rdo = rdo_FailColor, .pic = pic_FailColor},
                          New With {.rdo = rdo_GeneAdminColor, .pic = pic_GeneAdminColor},
                          New With {.rdo = rdo_PlanColor, .pic = pic_PlanColor}}.Where(Function(d) d.rdo.Checked)
            item.pic.BackColor = pileColor
            ' Leaves after the pile picture, so the tables are untouched while a pile color is
            ' being edited.
            Exit Sub
        Next

        For Each usc In tbc_設定.SelectedTab.Controls.OfType(Of usc_DisplaySettings)().Where(Function(u) u.m_SelectRow >= 0)
            usc.sht_設定(sht_設定_Col.色, usc.m_SelectRow).BackColor = pileColor
        Next
    End Sub


    ''' <summary>
    ''' Paints each strip as a horizontal gradient of its own channel from 0 to 255, with the other
    ''' two channels held at their current trackbar values, so each position previews the color that
    ''' trackbar would give. E.g. with G=128 and B=64, pic_R runs from (0,128,64) to (255,128,64).
    ''' </summary>
    Private Sub Set_PaletteColor()
        For Each pic As PictureBox In {pic_R, pic_G, pic_B}.ToList
            Dim color1 As Color
            Dim color2 As Color
            If pic Is pic_R Then
                color1 = Color.FromArgb(0, trk_G.Value, trk_B.Value)
                color2 = Color.FromArgb(255, trk_G.Value, trk_B.Value)
            ElseIf pic Is pic_G Then
                color1 = Color.FromArgb(trk_R.Value, 0, trk_B.Value)
                color2 = Color.FromArgb(trk_R.Value, 255, trk_B.Value)
            Else
                color1 = Color.FromArgb(trk_R.Value, trk_G.Value, 0)
                color2 = Color.FromArgb(trk_R.Value, trk_G.Value, 255)
            End If

            ' Releases the previous bitmap before replacing it, since this runs on every trackbar
            ' change.
            pic.Image?.Dispose()
            pic.Image = New Bitmap(pic.Width, pic.Height)

            Dim g As Graphics = Graphics.FromImage(pic.Image)
            ' The brush's own two colors do not show in the fill because InterpolationColors
            ' overrides them below; only the rectangle and the horizontal mode matter.
            Dim b As New System.Drawing.Drawing2D.LinearGradientBrush(g.VisibleClipBounds, Color.Red, Color.Blue, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
            Dim colorBlend As New System.Drawing.Drawing2D.ColorBlend
            colorBlend.Positions = New Single() {0.0F, 1.0F}
            colorBlend.Colors = New Color() {color1, color2}
            b.InterpolationColors = colorBlend

            g.FillRectangle(b, g.VisibleClipBounds)
            b.Dispose()
            g.Dispose()

        Next

    End Sub

    ''' <summary>
    ''' Loads the model into the controls, rebuilds one tab per table-backed item and finally syncs
    ''' the trackbars.
    ''' </summary>
    Public Sub Set_Settings()

        Dim config As YFIND_Model.YFINDSettings = f_main.m_YF_Model.設定

        chk_縞非表示.Checked = config.chk_縞非表示

        Select Case config.表示項目切替_色
            Case 表示項目.流量
                rdo_色_流量.Checked = True
            Case 表示項目.羽根切回数
                rdo_色_羽根切.Checked = True
            Case 表示項目.フィード速度
                rdo_色_フィード速度.Checked = True
            Case 表示項目.瞬時流量
                rdo_色_瞬時流量.Checked = True
            Case 表示項目.回転数
                rdo_色_回転数.Checked = True
            Case 表示項目.回転トルク
                rdo_色_回転トルク.Checked = True
            Case 表示項目.圧入力
                rdo_色_圧入力.Checked = True
            Case 表示項目.比抵抗
                rdo_色_比抵抗.Checked = True
        End Select

        ' There is no 比抵抗 case here, so a stored stripe value of 比抵抗 leaves the stripe radios as
        ' they were.
        Select Case config.表示項目切替_縞
            Case 表示項目.流量
                rdo_縞_流量.Checked = True
            Case 表示項目.羽根切回数
                rdo_縞_羽根切.Checked = True
            Case 表示項目.フィード速度
                rdo_縞_フィード速度.Checked = True
            Case 表示項目.瞬時流量
                rdo_縞_瞬時流量.Checked = True
            Case 表示項目.回転数
                rdo_縞_回転数.Checked = True
            Case 表示項目.回転トルク
                rdo_縞_回転トルク.Checked = True
            Case 表示項目.圧入力
                rdo_縞_圧入力.Checked = True
        End Select

        ' Tabs are rebuilt from scratch. No tab is made for the five items listed below, so their
        ' tables are neither shown nor written back by Get_Settings.
        tbc_設定.TabPages.Clear()
        '表示項目
        For iIdx As Integer = 0 To f_main.表示項目_Count - 1
            If New 表示項目() {表示項目.フィード速度, 表示項目.瞬時流量, 表示項目.回転数, 表示項目.圧入力, 表示項目.比抵抗}.Contains(iIdx) Then
            Else
                Dim Title As String = f_main.ro_Items(iIdx)  '文字列項目
                ' Tab text is the item title up to its first "(", e.g. "A(B)" gives "A". The
                ' min-flow button test compares against text cut the same way.
                Dim tbp As New TabPage(Title.Split("(")(0))
                tbp.Size = New Size(255, 217)
                ' Later loops reach this control only through the tab page's Controls collection.
                Dim usc As New usc_DisplaySettings(tbp, Title, f_main, Me, config.DataJaggedArray(iIdx))
                ' Adding the tab raises ControlAdded, which runs the tab handler and refreshes the
                ' trackbars.
                tbc_設定.TabPages.Add(tbp)

                ' Selects the tab of the item currently chosen for color, when that item has a
                ' tab.
                If usc.m_Item = f_main.ro_Items(config.表示項目切替_色) Then
                    tbc_設定.SelectedTab = tbp
                End If
            End If
        Next


        ' Pile colors are stored as ARGB integers.
        pic_EmpColor.BackColor = Color.FromArgb(config.EmpColor)
        pic_FailColor.BackColor = Color.FromArgb(config.FailColor)
        pic_GeneAdminColor.BackColor = Color.FromArgb(config.GeneAdminColor)
        pic_PlanColor.BackColor = Color.FromArgb(config.PlanColor)

        ' Clears only the local reference; the model object keeps the values.
        config = Nothing

        Set_TrackBar_PileColor()

    End Sub

    ''' <summary>
    ''' Writes the controls into the model object. With Select Case True the first checked radio
    ''' wins, and if none is checked the stored value is kept.
    ''' </summary>
    Public Sub Get_Settings()

        Dim config As YFIND_Model.YFINDSettings = f_main.m_YF_Model.設定

        config.chk_縞非表示 = chk_縞非表示.Checked

        Select Case True
            Case rdo_色_流量.Checked
                config.表示項目切替_色 = 表示項目.流量
            Case rdo_色_羽根切.Checked
                config.表示項目切替_色 = 表示項目.羽根切回数
            Case rdo_色_フィード速度.Checked
                config.表示項目切替_色 = 表示項目.フィード速度
            Case rdo_色_瞬時流量.Checked
                config.表示項目切替_色 = 表示項目.瞬時流量
            Case rdo_色_回転数.Checked
                config.表示項目切替_色 = 表示項目.回転数
            Case rdo_色_回転トルク.Checked
                config.表示項目切替_色 = 表示項目.回転トルク
            Case rdo_色_圧入力.Checked
                config.表示項目切替_色 = 表示項目.圧入力
            Case rdo_色_比抵抗.Checked
                config.表示項目切替_色 = 表示項目.比抵抗
        End Select

        Select Case True
            Case rdo_縞_流量.Checked
                config.表示項目切替_縞 = 表示項目.流量
            Case rdo_縞_羽根切.Checked
                config.表示項目切替_縞 = 表示項目.羽根切回数
            Case rdo_縞_フィード速度.Checked
                config.表示項目切替_縞 = 表示項目.フィード速度
            Case rdo_縞_瞬時流量.Checked
                config.表示項目切替_縞 = 表示項目.瞬時流量
            Case rdo_縞_回転数.Checked
                config.表示項目切替_縞 = 表示項目.回転数
            Case rdo_縞_回転トルク.Checked
                config.表示項目切替_縞 = 表示項目.回転トルク
            Case rdo_縞_圧入力.Checked
                config.表示項目切替_縞 = 表示項目.圧入力
        End Select

        For Each Tbp As TabPage In tbc_設定.TabPages
            For Each usc As usc_DisplaySettings In Tbp.Controls.OfType(Of usc_DisplaySettings)()

                ' Each table is stored at the index of its item title in ro_Items, so it goes back
                ' to the slot Set_Settings read it from.
                Dim index As Integer = Array.IndexOf(f_main.ro_Items, usc.m_Item)
                Dim dataList = New List(Of YFIND_Model.YFINDSettings.Data)
                For iRow As Integer = 0 To usc.sht_設定.MaxRows - 1
                    ' One Data entry per sheet row, holding the row's value and the color cell's
                    ' ARGB, so the stored row count follows MaxRows.
                    dataList.Add(New YFIND_Model.YFINDSettings.Data(usc.sht_設定(sht_設定_Col.値, iRow).Value, usc.sht_設定(sht_設定_Col.色, iRow).BackColor.ToArgb))
                Next

                config.DataJaggedArray(index) = dataList.ToArray

            Next
        Next

        config.EmpColor = pic_EmpColor.BackColor.ToArgb
        config.FailColor = pic_FailColor.BackColor.ToArgb
        config.GeneAdminColor = pic_GeneAdminColor.BackColor.ToArgb
        config.PlanColor = pic_PlanColor.BackColor.ToArgb

        config = Nothing

    End Sub

    ''' <summary>
    ''' Validates before accepting. Returning without setting DialogResult keeps the modal dialog
    ''' open so the user can correct the input.
    ''' </summary>
    Private Sub btn_OK_Click(sender As Object, e As EventArgs) Handles btn_OK.Click

        ' Pairs each item with its color radio and its stripe radio. 比抵抗 has no stripe radio and
        ' is absent.
        Dim indices = {New With {.項目 = 表示項目.流量, .項目1 = rdo_色_流量, .項目2 = rdo_縞_流量},
                       New With {.項目 = 表示項目.羽根切回数, .項目1 = rdo_色_羽根切, .項目2 = rdo_縞_羽根切},
                       New With {.項目 = 表示項目.フィード速度, .項目1 = rdo_色_フィード速度, .項目2 = rdo_縞_フィード速度},
                       New With {.項目 = 表示項目.瞬時流量, .項目1 = rdo_色_瞬時流量, .項目2 = rdo_縞_瞬時流量},
                       New With {.項目 = 表示項目.回転数, .項目1 = rdo_色_回転数, .項目2 = rdo_縞_回転数},
                       New With {.項目 = 表示項目.回転トルク, .項目1 = rdo_色_回転トルク, .項目2 = rdo_縞_回転トルク},
                       New With {.項目 = 表示項目.圧入力, .項目1 = rdo_色_圧入力, .項目2 = rdo_縞_圧入力}
                      }.ToList

        If chk_縞非表示.Checked Then
        Else

            ' The same item may not drive both color and stripes unless stripes are hidden.
            If indices.Any(Function(d) d.項目1.Checked AndAlso d.項目2.Checked) Then
                MessageBox.Show("同じ項目が選択されています。", "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If

        End If

        '値の不整合チェック
        Dim ArrayErrList = New List(Of String)

        For Each Tbp As TabPage In tbc_設定.TabPages
            For Each usc As usc_DisplaySettings In Tbp.Controls.OfType(Of usc_DisplaySettings)()
                ' Only tables of items currently chosen for color or stripes are checked. Values
                ' must not decrease down the rows, e.g. 0,10,10,30 passes while 0,20,10 fails at
                ' row 1. Each bad table is reported once.
                If indices.Any(Function(d) f_main.ro_Items(d.項目) = usc.m_Item AndAlso (d.項目1.Checked OrElse d.項目2.Checked)) Then
                    ' Stops one short so iRow + 1 stays within the rows.
                    For iRow As Integer = 0 To usc.sht_設定.MaxRows - 2
                        If usc.sht_設定(sht_設定_Col.値, iRow).Value <= usc.sht_設定(sht_設定_Col.値, iRow + 1).Value Then
                        Else
                            ArrayErrList.Add(usc.m_Item.Split("(")(0))
                            Exit For
                        End If
                    Next
                End If
            Next
        Next

        If ArrayErrList.Count > 0 Then
            MessageBox.Show(String.Format("{0}の値の設定が不適切です。", String.Join(", ", ArrayErrList.ToArray)), "エラー", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK

    End Sub

    Private Sub btn_キャンセル_Click(sender As Object, e As EventArgs) Handles btn_キャンセル.Click
        ' Cancel returns No, not Cancel; either value closes the modal dialog.
        Me.DialogResult = Windows.Forms.DialogResult.No
    End Sub

    ''' <summary>
    ''' Restores defaults: color by 流量, stripes by 羽根切 but hidden, default pile colors, and a fresh
    ''' seven-row table for every tab.
    ''' </summary>
    Private Sub btn_項目初期化_Click(sender As Object, e As EventArgs) Handles btn_項目初期化.Click
        rdo_色_流量.Checked = True
        rdo_縞_羽根切.Checked = True

        For Each Tbp As TabPage In tbc_設定.TabPages
            For Each usc As usc_DisplaySettings In Tbp.Controls.OfType(Of usc_DisplaySettings)()
                Dim minValue = 0
                Dim maxValue = 0
                Dim index As Integer = Array.IndexOf(f_main.ro_Items, usc.m_Item)
                ' An index matching no case keeps maxValue at 0, so every row value becomes 0.
                Select Case index
                    Case 表示項目.流量
                        maxValue = CInt(f_main.m_Default_最大流量)
                    Case 表示項目.羽根切回数
                        maxValue = CInt(f_main.m_Default_最大羽根切回数)
                    Case 表示項目.フィード速度
                        maxValue = CInt(f_main.m_Default_最大フィード速度)
                    Case 表示項目.瞬時流量
                        maxValue = CInt(f_main.m_Default_最大瞬時流量)
                    Case 表示項目.回転数
                        maxValue = CInt(f_main.m_Default_最大回転数)
                    Case 表示項目.回転トルク
                        maxValue = CInt(f_main.m_Default_最大回転トルク)
                    Case 表示項目.圧入力
                        maxValue = CInt(f_main.m_Default_最大圧入力)
                    Case 表示項目.比抵抗
                        maxValue = CInt(f_main.m_Default_最大比抵抗)
                End Select

                Dim dataList = New List(Of YFIND_Model.YFINDSettings.Data)

                ' Seven default colors, from the minimum color to the maximum color.
                Dim colors = {f_main.ro_MinColor_Default, f_main.ro_MidColor5_Default, f_main.ro_MidColor4_Default, f_main.ro_MidColor3_Default, f_main.ro_MidColor2_Default, f_main.ro_MidColor1_Default, f_main.ro_MaxColor_Default}
                For iRow As Integer = 0 To colors.Count - 1
                    ' Evenly spaced values from 0 up to maxValue. With maxValue 100: 100*iRow/6
                    ' gives 0, 16.67, 33.33, 50, 66.67, 83.33, 100, which CInt rounds to 0, 17,
                    ' 33, 50, 67, 83, 100.
                    dataList.Add(New YFIND_Model.YFINDSettings.Data(CInt(minValue + ((maxValue - minValue) * iRow / (colors.Count - 1))), colors(iRow).ToArgb))
                Next

                usc.Initialize(dataList.ToArray)
                ' Selects row 0 so the table has an edit target.
                usc.Select_項目(0)
            Next
        Next

        chk_縞非表示.Checked = True
        pic_EmpColor.BackColor = f_main.ro_EmpColor_Default
        pic_FailColor.BackColor = f_main.ro_FailColor_Default
        pic_GeneAdminColor.BackColor = f_main.ro_GeneAdminColor_Default
        pic_PlanColor.BackColor = f_main.ro_PlanColor_Default

        Set_TrackBar_PileColor()
    End Sub

    ''' <summary>
    ''' Checking a pile radio enables the RGB group; this handler never disables it.
    ''' </summary>
    Sub rdo_Color_CheckedChanged(sender As RadioButton, e As EventArgs) Handles rdo_FailColor.CheckedChanged, rdo_PlanColor.CheckedChanged, rdo_EmpColor.CheckedChanged, rdo_GeneAdminColor.CheckedChanged
        Call Set_TrackBar_PileColor()
        If sender.Checked Then grp_RGB.Enabled = True
    End Sub

    ''' <summary>
    ''' Also runs on ControlAdded and HandleCreated, i.e. during construction, which is why f_main
    ''' is assigned first. The RGB group is enabled only when there is something to edit: a selected
    ''' row or a checked pile radio.
    ''' </summary>
    Private Sub tbc_設定_SelectedIndexChanged(sender As Object, e As EventArgs) Handles tbc_設定.ControlAdded, tbc_設定.SelectedIndexChanged, tbc_設定.HandleCreated
        Call Set_TrackBar_PileColor()
        If tbc_設定.SelectedTab IsNot Nothing Then
            For Each usc In tbc_設定.SelectedTab.Controls.OfType(Of usc_DisplaySettings)()
                grp_RGB.Enabled = (usc.m_SelectRow <> -1 OrElse
                                   rdo_EmpColor.Checked OrElse
                                   rdo_FailColor.Checked OrElse
                                   rdo_GeneAdminColor.Checked OrElse
                                   rdo_PlanColor.Checked)
            Next
        End If

        ' The min-flow button is shown only on the 流量 tab, matched by the same text the tab was
        ' created with.
        btn_最小流量計算.Visible = (tbc_設定.SelectedTab IsNot Nothing AndAlso tbc_設定.SelectedTab.Text = f_main.ro_Items(表示項目.流量).Split("(")(0))

    End Sub

    ''' <summary>
    ''' Maps the click position to 0..255 using pic_R's left offset and width relative to trk_R, for
    ''' all three trackbars. E.g. offset 10 and width 200, click at x=110: 100/200*255 = 127.5,
    ''' which CInt rounds to 128.
    ''' </summary>
    Private Sub trk_Click(sender As TrackBar, e As EventArgs) Handles trk_R.Click, trk_G.Click, trk_B.Click
        Dim p As Point = sender.PointToClient(Cursor.Position)
        Dim trkValue As Integer = CInt((p.X - (pic_R.Left - trk_R.Left)) / (pic_R.Right - pic_R.Left) * 255)
        ' Clamps clicks beyond either end of the strip.
        If trkValue < 0 Then trkValue = 0
        If trkValue > 255 Then trkValue = 255
        sender.Value = trkValue
        Call Get_TrackBar_PileColor()
    End Sub

    Private Sub trk_MouseMove(sender As TrackBar, e As MouseEventArgs) Handles trk_R.MouseMove, trk_G.MouseMove, trk_B.MouseMove
        ' While dragging with the left button, the color is pushed back on every move.
        If e.Button = Windows.Forms.MouseButtons.Left Then
            Call Get_TrackBar_PileColor()
        End If
    End Sub

    Private Sub trk_ValueChanged(sender As Object, e As EventArgs) Handles trk_B.ValueChanged, trk_G.ValueChanged, trk_R.ValueChanged
        ' Any channel change alters the other two strips' gradients, so all three are redrawn.
        Call Set_PaletteColor()
    End Sub

    Private Sub chk_縞非表示_CheckedChanged(sender As Object, e As EventArgs) Handles chk_縞非表示.CheckedChanged
        ' Only these three stripe radios are toggled.
        rdo_縞_流量.Visible = Not chk_縞非表示.Checked
        rdo_縞_羽根切.Visible = Not chk_縞非表示.Checked
        rdo_縞_回転トルク.Visible = Not chk_縞非表示.Checked
    End Sub

    'ミニキーボードが追随して動くように設定
    Private Sub frm_DisplaySettings_Move(sender As Object, e As EventArgs) Handles Me.Move
        ' Moves the keyboard by the form's displacement since the last Move, then records the new
        ' location.
        f_main.f_KeyBoard.Location += Me.Location - Me_Location_Old
        Me_Location_Old = Me.Location
    End Sub

    Private Sub frm_DisplaySettings_FormClosing(sender As Object, e As EventArgs) Handles Me.FormClosing
        ' Hides the keyboard whenever this dialog closes, on OK or Cancel alike.
        f_main.f_KeyBoard.Hide()
    End Sub

    ''' <summary>
    ''' Runs the min-flow calculator starting from 90 and 0, and on OK writes its result into the
    ''' first row's value of the selected tab.
    ''' </summary>
    Private Sub btn_最小流量計算_Click(sender As Object, e As EventArgs) Handles btn_最小流量計算.Click
        '最小流量の計算
        Dim frm_CF = New frm_CalcMinFlow(f_main)
        frm_CF.txt_最小添加量.Text = 90
        frm_CF.txt_最小流量.Text = 0
        ' The keyboard is hidden before the modal calculator opens.
        f_main.f_KeyBoard.Hide()
        If frm_CF.ShowDialog() <> Windows.Forms.DialogResult.OK Then Exit Sub

        If tbc_設定.SelectedTab IsNot Nothing Then
            For Each usc In tbc_設定.SelectedTab.Controls.OfType(Of usc_DisplaySettings)()
                ' Val reads the leading number of the text, so non-numeric text gives 0.
                usc.sht_設定(sht_設定_Col.値, 0).Value = Val(frm_CF.txt_最小流量.Text)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Keeps the first and last row values and spaces the rows between them evenly. E.g. 0 and 60
    ''' over seven rows gives 10, 20, 30, 40, 50, rounded by CInt.
    ''' </summary>
    Private Sub btn_中間値設定_Click(sender As Object, e As EventArgs) Handles btn_中間値設定.Click
        If MessageBox.Show("中間値を等間隔に自動設定しますか？", "確認", MessageBoxButtons.YesNo, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.Yes Then Exit Sub

        If tbc_設定.SelectedTab IsNot Nothing Then
            For Each usc In tbc_設定.SelectedTab.Controls.OfType(Of usc_DisplaySettings)()
                Dim MinRow As Decimal = usc.sht_設定(sht_設定_Col.値, 0).Value
                Dim MaxRow As Decimal = usc.sht_設定(sht_設定_Col.値, usc.sht_設定.MaxRows - 1).Value

                For iRow As Integer = 1 To usc.sht_設定.MaxRows - 2
                    usc.sht_設定(sht_設定_Col.値, iRow).Value = CInt(MinRow + ((MaxRow - MinRow) * iRow / (usc.sht_設定.MaxRows - 1)))
                Next
            Next
        End If

    End Sub

    ''' <summary>
    ''' Opens the copy dialog on all tab pages, with the selected tab as context; its result is not
    ''' checked here.
    ''' </summary>
    Private Sub btn_複写_Click(sender As Object, e As EventArgs) Handles btn_複写.Click
        Dim frm_Copy As New frm_ColorCopy(f_main, tbc_設定.TabPages, tbc_設定.SelectedTab)
        frm_Copy.ShowDialog()


    End Sub
End Class
