' Draws the pile scene into the OpenGL control glc_3D and turns mouse input and the zoom and
' rotation controls into camera changes or a pile selection. The paint handler sets lighting,
' builds a projection sized from the plane size, ScreenScale and the control's aspect ratio, and
' loads the view from m_Cmr before drawing textures, the prebuilt display lists and overlays. The
' mouse handlers share m_Mousedown_Left/Right, m_Old_Point and m_New_Point. A drag adds to
' m_RotateX/Y or m_MoveX/Y, then calls m_Cmr.Update(Me) and repaints. When btn_選択 shows
' ro_text_中止, a left drag draws a rectangle instead, and releasing it writes 1 or 0 per pile into
' sht_杭一覧's 表示 column. Ribbon changes that alter geometry rebuild the lists through MakeLists
' before repainting.
Imports System.IO
Imports System.Drawing.Imaging
Imports OpenTK
Imports OpenTK.Graphics
Imports OpenTK.Graphics.OpenGL
Imports YFIND_Model
Imports C1.Win.C1Themes
Imports C1.Win.Ribbon

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

#Region "glc_3D描画"
    ''' <summary>
    ''' m_Drawing is set before any GL work and cleared after SwapBuffers, so a paint that arrives
    ''' while a frame is still being built draws nothing.
    ''' </summary>
    Sub glc_3D_Paint(sender As Object, e As PaintEventArgs)
        '描画中でなければ描画する
        If Not m_Drawing Then
            m_Drawing = True

            Dim eye = m_Cmr.Eye, target = m_Cmr.Target, up = m_Cmr.Up
            ' The light direction is the horizontal offset from the target to the eye, with Z
            ' dropped. Because w is 0 where it is applied below, it is a directional light that
            ' comes from the viewer's side whatever the eye height is.
            Dim vec_light_pos As New Vector3(eye.X - target.X, eye.Y - target.Y, 0)

            ' Specular 0.5 turns on a grey highlight, and 0 turns it off for both the light and
            ' the front material.
            Dim f_鏡面反射 As Single = If(RibbonCheckBox鏡面反射.Checked, 0.5, 0)

            'スペキュラ i.e.鏡面反射
            GL.Light(LightName.Light0, LightParameter.Specular, New Color4(f_鏡面反射, f_鏡面反射, f_鏡面反射, 1))
            'マテリアル: フロント, 鏡面反射
            GL.Material(MaterialFace.Front, MaterialParameter.Specular, New Color4(f_鏡面反射, f_鏡面反射, f_鏡面反射, 1))

            ' The clear, viewport and matrix calls that follow go to glc_3D's context once it has
            ' been made current.
            glc_3D.MakeCurrent()
            GL.ClearColor(Drawing.Color.FromArgb(m_YF_Model.設定.ClearColor))
            GL.ClearDepth(1)
            GL.Clear(ClearBufferMask.ColorBufferBit Or ClearBufferMask.DepthBufferBit)
            GL.Viewport(0, 0, glc_3D.Width, glc_3D.Height)

            GL.MatrixMode(MatrixMode.Projection)
            GL.LoadIdentity()
            ' Half-extents of the view. The shorter window side spans the plane size times
            ' ScreenScale, and the longer side is stretched by the aspect ratio. Example: size
            ' 100, ScreenScale 1 and an 800x400 control give x = 50*2 = 100 and y = 50*1 = 50.
            Dim x = m_HorVerPlaneMaxSize / 2 * ScreenScale * Math.Max(1, glc_3D.Width / glc_3D.Height)
            Dim y = m_HorVerPlaneMaxSize / 2 * ScreenScale * Math.Max(1, glc_3D.Height / glc_3D.Width)
            If RibbonCheckBox立体表示.Checked Then
                ' The near plane is at half the eye-target distance. Half-extents of x/2 there
                ' widen to x at the target distance, so perspective and ortho show the same area
                ' at the target. Depth is clipped to 0.5 to 1.5 times that distance.
                GL.Frustum(-x / 2, x / 2, -y / 2, y / 2, m_EyeTargetDistance * 0.5, m_EyeTargetDistance * 1.5)
            Else
                GL.Ortho(-x, x, -y, y, m_EyeTargetDistance * 0.5, m_EyeTargetDistance * 1.5)
            End If

            GL.MatrixMode(MatrixMode.Modelview)
            GL.LoadIdentity()
            ' The LoadIdentity above is replaced by this LookAt matrix built from m_Cmr's eye,
            ' target and up.
            Dim LookAtmat As Matrix4d = Matrix4d.LookAt(eye, target, up)
            GL.LoadMatrix(LookAtmat)
            'ライトの位置を設定する
            ' GL transforms the position by the modelview matrix in force, so it is set after this
            ' frame's view matrix.
            GL.Light(LightName.Light0, LightParameter.Position, New Vector4(vec_light_pos, 0))

            ' Textures come first, then the display lists built by MakeLists, then the overlays.
            ' The north arrow is drawn only when its checkbox is ticked.
            DrawTexture_Pile()
            DrawTexture_Depth()
            GL.CallLists(m_DisplayListIndexArray.Count, ListNameType.Int, m_DisplayListIndexArray)

            DrawHorizontal()
            DrawRange()
            If RibbonCheckBox方位記号を表示.Checked Then
                DrawNorthArrow(eye, target, up)
            End If

            ' The finished back buffer is shown, and the guard is released for the next paint.
            glc_3D.SwapBuffers()

            m_Drawing = False
        End If
    End Sub
#End Region

#Region "マウス操作"
    ''' <summary>
    ''' In selection mode, any button except the right one anchors a rectangle at the point on the
    ''' XY plane under the cursor. Start and end are the same, so a click without a move has zero
    ''' area. Otherwise the pressed button is recorded. If the other button is already down, the
    ''' drag origin is kept so the drag in progress continues.
    ''' </summary>
    Private Sub glc_3D_MouseDown(sender As Object, e As MouseEventArgs) Handles glc_3D.MouseDown
        If btn_選択.Text = ro_text_中止 AndAlso e.Button <> MouseButtons.Right Then
            If e.Button = MouseButtons.Left Then
                m_Mousedown_Left = True
            End If
            m_Range_Start = GetPointInXYPlane()
            m_Range_End = m_Range_Start
        Else
            If e.Button = MouseButtons.Left Then
                m_Mousedown_Left = True
                If m_Mousedown_Right Then Exit Sub
                ' Screen cursor coordinates are used rather than e.Location, matching MouseMove so
                ' that the deltas are consistent.
                m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                m_Old_Point = m_New_Point
            ElseIf e.Button = MouseButtons.Right Then
                m_Mousedown_Right = True
                If m_Mousedown_Left Then Exit Sub
                m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                m_Old_Point = m_New_Point
            End If
        End If
    End Sub

    ''' <summary>
    ''' In selection mode, releasing the left button ends the rectangle and tests every pile against
    ''' it. Releasing any button other than the right one runs the pile test.
    ''' </summary>
    Private Sub glc_3D_MouseUp(sender As Object, e As MouseEventArgs) Handles glc_3D.MouseUp
        If btn_選択.Text = ro_text_中止 AndAlso e.Button <> MouseButtons.Right Then
            If e.Button = MouseButtons.Left Then
                m_Mousedown_Left = False
            End If
            Dim range_計画のみ2D As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ2D
            Dim range_計画のみ3D As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ3D
            Dim range_計画実績 As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画実績
            Dim range_実績 As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_実績のみ
            sht_杭一覧.Redraw = False
            ' The corners are normalised so the drag direction does not matter.
            Dim map_x1 As Double = Math.Min(m_Range_Start.X, m_Range_End.X)
            Dim map_y1 As Double = Math.Min(m_Range_Start.Y, m_Range_End.Y)
            Dim map_x2 As Double = Math.Max(m_Range_Start.X, m_Range_End.X)
            Dim map_y2 As Double = Math.Max(m_Range_Start.Y, m_Range_End.Y)
            ' The eye's XY position with Z = 0 is the pivot for rotating pile positions into the
            ' view's plane.
            Dim EyeXY As Vector3 = New Vector3(m_Cmr.Eye.Xy)
            Dim values(m_YF_Model.杭.Count - 1)() As Object
            For i = 0 To m_YF_Model.杭.Count - 1
                ' A row counts only when its 実績データ表示 cell has a checkbox editor, and checked also
                ' needs that cell's value to be 1.
                Dim range_絞込 As Boolean = TypeOf sht_杭一覧(sht_杭一覧_Col.実績データ表示, i).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor
                Dim checked As Boolean = range_絞込 AndAlso sht_杭一覧(sht_杭一覧_Col.実績データ表示, i).Value = 1
                ' Actual values are used in 計画実績 mode only for checked rows, and in 実績のみ mode for
                ' every row with the checkbox editor. All other cases use the planned values.
                Dim 実績_task As Boolean = (range_計画実績 AndAlso checked) OrElse (range_実績 AndAlso range_絞込)
                ' A pile this mode does not draw cannot be picked.
                If Not (実績_task OrElse range_計画のみ2D OrElse range_計画のみ3D OrElse range_計画実績) Then
                    values(i) = New Object() {0}
                    Continue For
                End If
                Dim 杭 = m_YF_Model.杭(i)
                ' The diameter is scaled by 0.001 and halved, so 600 gives a radius of 0.3.
                Dim 杭径 = If(実績_task, Get実績_杭径(杭), CDbl(杭.杭径)) * 0.001 / 2
                Dim y = If(実績_task, Get誘導実績Y(杭), CDbl(杭.誘導目標Y))
                Dim x = If(実績_task, Get誘導実績X(杭), CDbl(杭.誘導目標X))
                ' The vector is built as (Y, X, 0), in that order. The point is shifted so the eye
                ' is the origin, rotated by GetPointRotateXYPlane, and then shifted back.
                Dim P = GetPointRotateXYPlane(New Vector3(y, x, 0) - EyeXY, True) + EyeXY
                ' A pile is picked when its circle touches the rectangle: the rectangle widened by
                ' the radius vertically, or horizontally, or within the radius of a corner.
                ' Example: rectangle (0,0)-(10,10) and radius 0.3. P=(10.2,10.2) fails both bands,
                ' but its squared distance to (10,10) is 0.08 < 0.09, so it gets 1.
                values(i) = New Object() {If((map_x1 <= P.X AndAlso P.X <= map_x2 AndAlso map_y1 - 杭径 <= P.Y AndAlso P.Y <= map_y2 + 杭径) OrElse
                                             (map_x1 - 杭径 <= P.X AndAlso P.X <= map_x2 + 杭径 AndAlso map_y1 <= P.Y AndAlso P.Y <= map_y2) OrElse
                                             (((P.X - map_x1) ^ 2 + (P.Y - map_y1) ^ 2 < 杭径 ^ 2) OrElse
                                              ((P.X - map_x2) ^ 2 + (P.Y - map_y1) ^ 2 < 杭径 ^ 2) OrElse
                                              ((P.X - map_x1) ^ 2 + (P.Y - map_y2) ^ 2 < 杭径 ^ 2) OrElse
                                              ((P.X - map_x2) ^ 2 + (P.Y - map_y2) ^ 2 < 杭径 ^ 2)), 1, 0)}
            Next
            ' If any pile is hit, the mode moves to ro_text_杭絞込 and the whole 表示 column is
            ' overwritten, so unhit piles get 0. If none is hit, the rectangle collapses to its
            ' start and the sheet is left unchanged.
            If values.Any(Function(p) p.Any(Function(c) c = 1)) Then
                btn_選択.Text = ro_text_杭絞込
                sht_杭一覧.CellRange = New GrapeCity.Win.ElTabelleSheet.Range(sht_杭一覧_Col.表示, 0, sht_杭一覧_Col.表示, m_YF_Model.杭.Count - 1)
                sht_杭一覧.ValueBlock = values
                SetEnabled_SelectionMode(True, False)
            Else
                m_Range_End = m_Range_Start
            End If
            sht_杭一覧.Redraw = True
            ' The repaint is deferred through the one-shot timer instead of an immediate
            ' Invalidate.
            tmr_Invalidate.Enabled = True
        Else
            ' Releasing one button while the other is still held leaves the drag origin in place,
            ' so that drag carries on. The origin is cleared only when the last button goes up.
            If e.Button = MouseButtons.Left Then
                m_Mousedown_Left = False
                If m_Mousedown_Right Then Exit Sub
            ElseIf e.Button = MouseButtons.Right Then
                m_Mousedown_Right = False
                If m_Mousedown_Left Then Exit Sub
            End If
            m_Old_Point = Vector2.Zero
        End If
    End Sub

    ''' <summary>
    ''' Leaving the client area clears all drag state, so a release outside the control cannot leave
    ''' a button marked as down.
    ''' </summary>
    Private Sub glc_3D_MouseMove(sender As Object, e As MouseEventArgs) Handles glc_3D.MouseMove
        Dim p = glc_3D.PointToClient(Cursor.Position)
        If p.X < 0 OrElse p.X > glc_3D.Width - 1 OrElse p.Y < 0 OrElse p.Y > glc_3D.Height - 1 Then
            m_Mousedown_Left = False
            m_Mousedown_Right = False
            m_New_Point = Vector2.Zero
            m_Old_Point = Vector2.Zero
            Exit Sub
        End If
        ' While the rectangle is being dragged, only its end point moves, and the scene repaints
        ' at once.
        If btn_選択.Text = ro_text_中止 AndAlso m_Mousedown_Left Then
            m_Range_End = GetPointInXYPlane()
            glc_3D.Invalidate()
            Exit Sub
        End If
        ' The camera moves only in the 杭絞込 state with either button down, or in the 中止 state with
        ' the right button down, which pans during selection.
        If Not (btn_選択.Text = ro_text_杭絞込 AndAlso (m_Mousedown_Left OrElse m_Mousedown_Right)) _
           AndAlso Not (btn_選択.Text = ro_text_中止 AndAlso m_Mousedown_Right) Then Exit Sub
        ' Select Case True takes the first true case, so a left drag wins when both buttons are
        ' down.
        Select Case True
            Case m_Mousedown_Left
                Select Case True
                    Case RibbonToggleButtonフリー回転.Pressed
                        m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                        ' Rotation is 0.4 degrees per pixel, converted to radians. 100 px gives
                        ' 40° (about 0.698 rad). Y is subtracted, so dragging upward increases
                        ' m_RotateY.
                        m_RotateX += 0.4 * (m_New_Point.X - m_Old_Point.X) * Math.PI / 180
                        m_RotateY -= 0.4 * (m_New_Point.Y - m_Old_Point.Y) * Math.PI / 180
                        m_Old_Point = m_New_Point
                        m_Cmr.Update(Me)
                        glc_3D.Invalidate()
                    Case RibbonToggleButton横方向に回転.Pressed
                        m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                        m_RotateX += 0.4 * (m_New_Point.X - m_Old_Point.X) * Math.PI / 180
                        m_Old_Point = m_New_Point
                        m_Cmr.Update(Me)
                        glc_3D.Invalidate()
                    Case RibbonToggleButton縦方向に回転.Pressed
                        m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                        m_RotateY -= 0.4 * (m_New_Point.Y - m_Old_Point.Y) * Math.PI / 180
                        m_Old_Point = m_New_Point
                        m_Cmr.Update(Me)
                        glc_3D.Invalidate()
                    Case RibbonToggleButton上下左右に移動.Pressed
                        m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                        ' Each pixel pans by the view extent divided by the shorter control side.
                        ' With size 100, ScreenScale 1 and a 400 px short side, that is 0.25 per
                        ' pixel, so the scene follows the cursor.
                        m_MoveX += m_HorVerPlaneMaxSize * ScreenScale / Math.Min(glc_3D.Width, glc_3D.Height) * (m_New_Point.X - m_Old_Point.X)
                        m_MoveY += m_HorVerPlaneMaxSize * ScreenScale / Math.Min(glc_3D.Width, glc_3D.Height) * (m_New_Point.Y - m_Old_Point.Y)
                        m_Old_Point = m_New_Point
                        m_Cmr.Update(Me)
                        glc_3D.Invalidate()
                End Select
            ' A right drag always pans, whichever toggle button is pressed.
            Case m_Mousedown_Right
                m_New_Point = New Vector2(Cursor.Position.X, Cursor.Position.Y)
                m_MoveX += m_HorVerPlaneMaxSize * ScreenScale / Math.Min(glc_3D.Width, glc_3D.Height) * (m_New_Point.X - m_Old_Point.X)
                m_MoveY += m_HorVerPlaneMaxSize * ScreenScale / Math.Min(glc_3D.Width, glc_3D.Height) * (m_New_Point.Y - m_Old_Point.Y)
                m_Old_Point = m_New_Point
                m_Cmr.Update(Me)
                glc_3D.Invalidate()
        End Select
    End Sub

#End Region


    ''' <summary>
    ''' The four toggles share this handler. The toggle left pressed chooses what a left drag does
    ''' in MouseMove.
    ''' </summary>
    Private Sub btn_移動_回転_Click(sender As RibbonToggleButton, e As EventArgs) Handles RibbonToggleButton横方向に回転.Click, RibbonToggleButton縦方向に回転.Click, RibbonToggleButton上下左右に移動.Click, RibbonToggleButtonフリー回転.Click
        ButtonPress(sender)
        PlaySound()
    End Sub
    Private Sub btn_初期位置に移動_Click(sender As Object, e As EventArgs) Handles RibbonButton初期位置に移動.Click
        Camera_Initialize()
        PlaySound()
    End Sub

    Private Sub RibbonButton水平方向に切替_Click(sender As Object, e As EventArgs) Handles RibbonButton水平方向に切替.Click
        Camera_Horizontal()
        PlaySound()
    End Sub
    ''' <summary>
    ''' One-shot timer: it disables itself and repaints once, and callers enable it to defer a
    ''' repaint.
    ''' </summary>
    Private Sub tmr_Invalidate_Tick(sender As Object, e As EventArgs) Handles tmr_Invalidate.Tick
        tmr_Invalidate.Enabled = False
        glc_3D.Invalidate()
    End Sub
    ''' <summary>
    ''' scrollflg is cleared on press and set by Scroll when the thumb moves. MouseUp uses it to
    ''' tell a click on the track from a drag.
    ''' </summary>
    Private Sub trk_MouseDown(sender As TrackBar, e As EventArgs) Handles trk_倍率.MouseDown, trk_回転角.MouseDown
        scrollflg = False
    End Sub
    Private Sub trk_MouseUp(sender As TrackBar, e As MouseEventArgs) Handles trk_倍率.MouseUp, trk_回転角.MouseUp
        ' A click on the track jumps the value there. Within 8 px of either end it snaps to the
        ' minimum or maximum, and otherwise the position maps linearly over the width minus 16.
        ' Example: width 216 and range 0-1000 give 0.2 px per step, so e.X = 108 gives 500.
        If e.Button = MouseButtons.Left AndAlso Not scrollflg AndAlso e.X >= 0 AndAlso e.X <= sender.Width AndAlso e.Y >= 0 AndAlso e.Y <= sender.Height Then
            If e.X < 8 Then
                sender.Value = sender.Minimum
            ElseIf e.X > sender.Width - 8 Then
                sender.Value = sender.Maximum
            Else
                Dim value As Integer
                Dim pix_lgt As Double = (sender.Width - 16) / (sender.Maximum - sender.Minimum)
                value = CInt((e.X - 8) / pix_lgt) + sender.Minimum
                sender.Value = value
            End If
            tmr_Invalidate.Enabled = True
        End If
    End Sub
    Private Sub trk_Scroll(sender As TrackBar, e As EventArgs) Handles trk_倍率.Scroll, trk_回転角.Scroll
        scrollflg = True
    End Sub
    Private Sub trk_倍率_ValueChanged(sender As Object, e As EventArgs) Handles trk_倍率.ValueChanged
        ' The track bar holds hundredths, so 250 gives 2.5.
        nud_倍率.Value = trk_倍率.Value / 100
    End Sub
    Private Sub nud_倍率_ValueChanged(sender As Object, e As EventArgs) Handles nud_倍率.ValueChanged
        ' DecimalPlaces is set to the digits actually present, so 2.5 shows one decimal and 3
        ' shows none.
        Dim decimalsplit = nud_倍率.Value.ToString.Split(".")
        nud_倍率.DecimalPlaces = If(decimalsplit.Length = 1, 0, decimalsplit(1).Length)
        trk_倍率.Value = nud_倍率.Value * 100
        glc_3D.Invalidate()
    End Sub
    ''' <summary>
    ''' Only the sign of Delta matters. Each wheel event steps the zoom by 1, clamped to the
    ''' control's range.
    ''' </summary>
    Private Sub glc_3D_MouseWheel(sender As Object, e As MouseEventArgs) Handles glc_3D.MouseWheel
        If e.Delta > 0 AndAlso nud_倍率.Value < nud_倍率.Maximum Then
            nud_倍率.Value = Math.Min(nud_倍率.Maximum, nud_倍率.Value + 1)
        ElseIf e.Delta < 0 AndAlso nud_倍率.Value > nud_倍率.Minimum Then
            nud_倍率.Value = Math.Max(nud_倍率.Minimum, nud_倍率.Value - 1)
        End If
    End Sub

    ''' <summary>
    ''' The flag marks the change as coming from the track bar, so nud_回転角_ValueChanged skips its
    ''' wrap-around step.
    ''' </summary>
    Private Sub trk_回転角_ValueChanged(sender As Object, e As EventArgs) Handles trk_回転角.ValueChanged
        flg_trk_回転角_ValueChanged = True
        nud_回転角.Value = trk_回転角.Value / 100
        flg_trk_回転角_ValueChanged = False
    End Sub
    ''' <summary>
    ''' Typed text is parsed with Val and clamped, so an out-of-range entry becomes the limit
    ''' instead of being rejected. Non-numeric text parses as 0.
    ''' </summary>
    Private Sub nud_回転角_TextChanged(sender As Object, e As EventArgs) Handles nud_回転角.TextChanged
        Dim value = Val(nud_回転角.Text)
        If value < nud_回転角.Minimum Then
            value = nud_回転角.Minimum
        End If
        If value > nud_回転角.Maximum Then
            value = nud_回転角.Maximum
        End If
        nud_回転角.Value = value
    End Sub
    Private Sub nud_回転角_ValueChanged(sender As Object, e As EventArgs) Handles nud_回転角.ValueChanged
        ' While a spin arrow is held, the increment rises to 5 once the value has moved 4 or more
        ' from where the press began (a squared difference of at least 16). MouseUp resets it to
        ' 1.
        If nud_回転角_MousePressed AndAlso (nud_回転角.Value - nud_回転角_BeforeValue) ^ 2 >= 16 Then
            nud_回転角.Increment = 5
        End If
        If Not flg_trk_回転角_ValueChanged Then
            ' Spinning onto ±360 wraps the value near 0. Example: increment 1 and a previous value
            ' of 359. Reaching 360 gives (719 Mod 1) - 1 + 1 = 0, and the before-value becomes 1.
            Select Case nud_回転角.Value
                Case -360
                    nud_回転角.Value = (nud_回転角.Value + nud_回転角_BeforeValue) Mod nud_回転角.Increment + 1 - nud_回転角.Increment
                    nud_回転角_BeforeValue = nud_回転角.Value - 1
                Case 360
                    nud_回転角.Value = (nud_回転角.Value + nud_回転角_BeforeValue) Mod nud_回転角.Increment - 1 + nud_回転角.Increment
                    nud_回転角_BeforeValue = nud_回転角.Value + 1
            End Select
        End If
        Dim decimalsplit = nud_回転角.Value.ToString.Split(".")
        nud_回転角.DecimalPlaces = If(decimalsplit.Length = 1, 0, decimalsplit(1).Length)
        ' The track bar is kept in hundredths. The camera angle is the negated value in radians,
        ' so 90 gives -π/2.
        trk_回転角.Value = nud_回転角.Value * 100
        m_RotateX = -nud_回転角.Value * Math.PI / 180
        m_Cmr.Update(Me)
        glc_3D.Invalidate()
    End Sub
    Private Sub nud_回転角_KeyUp(sender As Object, e As EventArgs) Handles nud_回転角.KeyUp
        tmr_Invalidate.Enabled = True
    End Sub
    ''' <summary>
    ''' Only a press within 17 px of the right edge, where the spin arrows are, starts tracking the
    ''' held-arrow speed-up.
    ''' </summary>
    Private Sub nud_回転角_MouseDown(sender As Object, e As EventArgs) Handles nud_回転角.MouseDown
        Dim p = nud_回転角.PointToClient(Cursor.Position)
        If p.X < nud_回転角.Width - 17 Then Exit Sub
        nud_回転角_MousePressed = True
        nud_回転角_BeforeValue = nud_回転角.Value
    End Sub
    ''' <summary>
    ''' If an arrow release leaves the value at 360 or -360, it becomes +1 or -1 using the increment
    ''' just reset to 1.
    ''' </summary>
    Private Sub nud_回転角_MouseUp(sender As Object, e As EventArgs) Handles nud_回転角.MouseUp
        nud_回転角_MousePressed = False
        nud_回転角.Increment = 1
        Dim p = nud_回転角.PointToClient(Cursor.Position)
        If p.X < nud_回転角.Width - 17 Then Exit Sub
        Select Case nud_回転角.Value
            Case -360
                nud_回転角.Value = -nud_回転角.Increment
            Case 360
                nud_回転角.Value = +nud_回転角.Increment
        End Select
    End Sub

    ''' <summary>
    ''' Polls the cursor. Each slider panel is shown while the cursor is over its up-down control or
    ''' its slider is being dragged, as long as the other panel is hidden, no 3D drag is active and
    ''' pnl_main is enabled. Because AndAlso binds tighter than OrElse, the panel is hidden when the
    ''' cursor is outside it and it is not being dragged, or when the other panel is visible, or
    ''' during a 3D drag.
    ''' </summary>
    Private Sub tmr_倍率_回転角_Tick(sender As Object, e As EventArgs) Handles tmr_倍率_回転角.Tick
        Dim p = Cursor.Position
        Dim tuple = {
            System.Tuple.Create(Of NumericUpDown, Panel, Boolean, Panel)(nud_倍率, pnl_倍率, m_trk_倍率_Drag, pnl_回転角),
            System.Tuple.Create(Of NumericUpDown, Panel, Boolean, Panel)(nud_回転角, pnl_回転角, m_trk_回転角_Drag, pnl_倍率)
        }
        For Each elm In tuple
            Dim nud As NumericUpDown = elm.Item1
            Dim pnl1 As Panel = elm.Item2
            Dim drg = elm.Item3
            Dim pnl2 As Panel = elm.Item4
            Dim p_nud As Point = nud.PointToScreen(New Point(0, 0))
            Dim p_pnl1 As Point = pnl1.PointToScreen(New Point(0, 0))
            If ((p.X >= p_nud.X AndAlso p.X < p_nud.X + nud.Width AndAlso p.Y >= p_nud.Y AndAlso p.Y < p_nud.Y + nud.Height) _
                OrElse drg) _
                AndAlso Not pnl2.Visible AndAlso Not m_Mousedown_Left AndAlso Not m_Mousedown_Right AndAlso pnl_main.Enabled Then
                nud.Focus()
                pnl1.Visible = True
            ElseIf (p.X < p_pnl1.X OrElse p.X >= p_pnl1.X + pnl1.Width OrElse p.Y < p_pnl1.Y OrElse p.Y >= p_pnl1.Y + pnl1.Height) _
                AndAlso Not drg OrElse pnl2.Visible OrElse m_Mousedown_Left OrElse m_Mousedown_Right Then
                pnl1.Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' These drag flags keep a slider's panel open in the tick handler even after the cursor leaves
    ''' it.
    ''' </summary>
    Private Sub trk_倍率_MouseDown(sender As Object, e As MouseEventArgs) Handles trk_倍率.MouseDown
        If e.Button = MouseButtons.Left Then m_trk_倍率_Drag = True
    End Sub
    Private Sub trk_倍率_MouseUp(sender As Object, e As MouseEventArgs) Handles trk_倍率.MouseUp
        If e.Button = MouseButtons.Left Then m_trk_倍率_Drag = False
    End Sub
    Private Sub trk_回転角_MouseDown(sender As Object, e As MouseEventArgs) Handles trk_回転角.MouseDown
        If e.Button = MouseButtons.Left Then m_trk_回転角_Drag = True
    End Sub
    Private Sub trk_回転角_MouseUp(sender As Object, e As MouseEventArgs) Handles trk_回転角.MouseUp
        If e.Button = MouseButtons.Left Then m_trk_回転角_Drag = False
    End Sub

    Private Sub btn_杭情報確認_Click(sender As Object, e As EventArgs) Handles RibbonButton杭情報確認.Click
        ' The pile information window is placed exactly over this form, at the same location and
        ' size.
        f_PileInfo = frm_PileInfo.GetObject(Me)
        f_PileInfo.Location = Me.Location
        f_PileInfo.Size = Me.Size
        f_PileInfo.Show()
    End Sub

    Private Sub RibbonButton終了_Click(sender As Object, e As EventArgs) Handles RibbonButton終了.Click
        Me.Close()
        PlaySound()
    End Sub

    Private Sub RibbonButton表示対象_標高深度表示_Click(sender As Object, e As EventArgs) Handles _
        RibbonButton表示対象_計画のみ2D.Click, RibbonButton表示対象_計画のみ3D.Click, RibbonButton表示対象_計画実績.Click, _
        RibbonButton表示対象_実績のみ.Click, RibbonButton標高表示.Click, RibbonButton深度表示.Click
        ' A change of display target or of elevation/depth display changes geometry, so the
        ' display lists are rebuilt before repainting.
        MakeLists()
        glc_3D.Invalidate()
    End Sub

    Private Sub RibbonCheckBox_CheckedChanged(sender As Object, e As EventArgs) Handles _
        RibbonCheckBox杭番を表示.CheckedChanged, RibbonCheckBox合否表示.CheckedChanged, RibbonCheckBox方位記号を表示.CheckedChanged, _
        RibbonCheckBoxワイヤーフレーム.CheckedChanged, RibbonCheckBox鏡面反射.CheckedChanged, RibbonCheckBox立体表示.CheckedChanged, _
        RibbonCheckBox空堀部表示.CheckedChanged, RibbonCheckBox計画深度部表示.CheckedChanged, RibbonCheckBox区分を表示.CheckedChanged
        ' While loading, the rebuild is skipped, but the repaint still happens.
        If Not m_NowLoading Then
            MakeLists()
        End If
        glc_3D.Invalidate()
    End Sub

    Private Sub RibbonTrackBar号棟杭番サイズ_ValueChanged(sender As Object, e As EventArgs) Handles RibbonTrackBar号棟杭番サイズ.ValueChanged
        glc_3D.Invalidate()
    End Sub

    Private Sub RibbonCheckBox1m毎に深度を表示_CheckedChanged(sender As Object, e As EventArgs) Handles RibbonCheckBox1m毎に深度を表示.CheckedChanged
        ' The depth label size can only be changed while per-metre depth labels are shown.
        RibbonTrackBar深度サイズ.Enabled = RibbonCheckBox1m毎に深度を表示.Checked
        glc_3D.Invalidate()
    End Sub
    Private Sub RibbonTrackBar深度サイズ_ValueChanged(sender As Object, e As EventArgs) Handles RibbonTrackBar深度サイズ.ValueChanged
        glc_3D.Invalidate()
    End Sub

    Private Sub RibbonComboBox表示対象_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBox表示対象.SelectedIndexChanged
        Dim range_計画のみ2D As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ2D
        Dim range_計画のみ3D As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ3D
        Dim range_計画実績 As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画実績
        Dim range_実績 As Boolean = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_実績のみ
        ' The 空堀部 option appears for 計画のみ3D, 計画実績 and 実績のみ. The 合否 and 計画深度部 options appear only
        ' in the two modes that show actual data.
        RibbonSeparator1.Visible = If(range_計画のみ3D OrElse range_計画実績, True, range_実績)
        RibbonCheckBox空堀部表示.Visible = If(range_計画のみ3D OrElse range_計画実績, True, range_実績)
        RibbonCheckBox合否表示.Visible = If(range_計画実績, True, range_実績)
        RibbonCheckBox計画深度部表示.Visible = If(range_計画実績, True, range_実績)
        sht_杭一覧.Redraw = False
        ' The 実績データ表示 column and btn_絞込 are used only in 計画実績 mode.
        sht_杭一覧.Columns(sht_杭一覧_Col.実績データ表示).Hidden = Not range_計画実績
        ' The 中止 image is used when no display target matches.
        btn_選択.Image = imgList_選択.Images(If(range_計画のみ2D, 選択_Index.計画のみ2D, If(range_計画のみ3D, 選択_Index.計画のみ3D, If(range_計画実績, 選択_Index.計画実績, If(range_実績, 選択_Index.実績のみ, 選択_Index.中止)))))
        btn_絞込.Visible = range_計画実績
        sht_杭一覧.Redraw = True
    End Sub

    Private Sub RibbonComboBoxテーマ_SelectedIndexChanged(sender As Object, e As EventArgs) Handles RibbonComboBoxテーマ.SelectedIndexChanged
        Try
            ' Empty text clears the theme, and any other text is looked up by name. Any exception
            ' from the lookup or the assignment is caught and ignored.
            C1ThemeController1.Theme = If(RibbonComboBoxテーマ.Text = "", "", C1.Win.C1Themes.C1ThemeController.GetThemeByName(RibbonComboBoxテーマ.Text, False).FullName)
        Catch ex As Exception

        End Try
    End Sub

    Private Sub btn_中間値設定_Click(sender As Object, e As EventArgs) Handles btn_中間値設定.Click
        ' Set_中間値 runs only after the user confirms with Yes.
        If MessageBox.Show("中間値を等間隔に自動設定しますか？", "確認", MessageBoxButtons.YesNo, System.Windows.Forms.MessageBoxIcon.Information) = DialogResult.Yes Then
            Set_中間値()
        End If
    End Sub
End Class
