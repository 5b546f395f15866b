' Draws the overlays of the OpenTK 3D pile view: billboard pile labels and per-metre depth labels
' built from texture atlases, translucent horizontal planes, a red range rectangle and a
' north-arrow inset. BaseVectorRight, BaseVectorUp and BaseVectorFront derive camera-aligned axes
' from m_Cmr, so text quads always face the viewer. Both label routines work the same way: each
' character's horizontal span in the atlas is its LenB share of the whole atlas string, glyph
' quads go out in one Begin/End, and a second pass outlines each label box with the same corner
' maths. Z coordinates are shifted by m_Max_Z so the top of the model sits at Z = 0.
Imports OpenTK.Graphics
Imports OpenTK.Input
Imports OpenTK
Imports OpenTK.Graphics.OpenGL
Imports System.Linq
Imports System.Math
Imports System.Drawing
Imports GrapeCity.Win.ElTabelleSheet
Imports GrapeCity.Win.ElTabelleSheet.Editors


Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm


    ''' <summary>
    ''' 杭符号を書く
    ''' </summary>
    Public Sub DrawTexture_Pile()
        ' Nothing is drawn unless the category label or the pile-number label is switched on.
        If RibbonCheckBox区分を表示.Checked OrElse RibbonCheckBox杭番を表示.Checked Then
            Dim bCategory = RibbonCheckBox区分を表示.Checked
            Dim bNumbering = RibbonCheckBox杭番を表示.Checked
            ' These four flags compare SelectedItem with four different buttons, so at most one of
            ' them is True.
            Dim b計画のみ2D = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ2D
            Dim b計画のみ3D = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画のみ3D
            Dim b計画実績 = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_計画実績
            Dim b実績のみ = RibbonComboBox表示対象.SelectedItem Is RibbonButton表示対象_実績のみ

            Dim b空堀部表示 = RibbonCheckBox空堀部表示.Checked
            Dim b計画深度部表示 = RibbonCheckBox計画深度部表示.Checked

            Dim vr As OpenTK.Vector3 = Me.BaseVectorRight()
            Dim vu As OpenTK.Vector3 = Me.BaseVectorUp()

            ' The Z-axis setting selects the elevation-based or the depth-based position table;
            ' index i below addresses both this table and sheet row i.
            Dim arrPile位置 As dat_位置() = If(RibbonComboBoxZ軸の設定.SelectedItem Is RibbonButton標高表示, m_位置_標高, m_位置_深度)

            Dim cBottomToTopView As Boolean
            With m_Cmr.Target - m_Cmr.Eye
                ' True when the view direction climbs more than 0.1 degree above horizontal, so
                ' the camera looks upward; looking straight down makes Z/0 negative infinity, Atan
                ' returns -PI/2 and the flag is False.
                cBottomToTopView = Atan(.Z / .Xy.Length) >= 0.1 * PI / 180
            End With

            ' Builds an empty list of an anonymous type by taking zero items from a one-element
            ' prototype; the prototype only fixes the element shape.
            Dim arr杭vector_label = {New With {.v中心 = Vector3.Zero, .str号棟杭番 = ""}}.Take(0).ToList()

            Dim dblSize As Double
            With RibbonTrackBar号棟杭番サイズ
                ' The factor runs from 1 at the track bar minimum to 3 at its maximum, e.g.
                ' Minimum 0, Maximum 10, Value 5 gives 1 + 2*5/10 = 2, then it is scaled by
                ' m_MaxDiameter / m_MaxPileTextLength.
                dblSize = (1 + 2 * (.Value - .Minimum) / (.Maximum - .Minimum)) * m_MaxDiameter / m_MaxPileTextLength
            End With

            For i = 0 To m_YF_Model.杭.Count - 1


                '「トレース」
                If sht_杭一覧(sht_杭一覧_Col.表示, i).Value <> 1 Then Continue For

                ' check means the row's actual-data cell has a checkbox editor; bCheck
                ' additionally requires that box to be ticked.
                Dim check = TypeOf sht_杭一覧(sht_杭一覧_Col.実績データ表示, i).Editor Is CheckBoxEditor
                Dim bCheck = check AndAlso (sht_杭一覧(sht_杭一覧_Col.実績データ表示, i).Value = 1)
                Dim bActual As Boolean
                ' Plan+actual uses the actual position only for ticked rows, and actual-only needs
                ' just the checkbox editor. Any other row falls back to the plan position in the
                ' plan modes. In actual-only mode a row without a checkbox editor is skipped, and
                ' an unticked row in plan+actual lands on the plan branch.
                If (b計画実績 AndAlso bCheck) OrElse (b実績のみ AndAlso check) Then
                    bActual = True
                ElseIf b計画のみ2D OrElse b計画のみ3D OrElse b計画実績 Then
                    bActual = False
                Else
                    Continue For
                End If

                Dim pl As Pile = m_YF_Model.杭(i)
                Dim sh As New List(Of String)
                If bCategory Then sh.Add(Get号棟(pl).Trim())
                If bNumbering Then sh.Add(Get杭番(pl).Trim())
                ' Category and number are joined with a space, and the label is skipped when both
                ' parts trim to empty.
                Dim str号棟杭番 As String = String.Join(" ", sh)
                If str号棟杭番.Trim() = "" Then Continue For

                ' Get_位置 chooses the anchor from the view direction, the 2D-plan mode,
                ' plan/actual, and the empty-excavation and planned-depth toggles.
                Dim v_center = arrPile位置(i).Get_位置(cBottomToTopView, b計画のみ2D, bActual, b空堀部表示, b計画深度部表示)

                ' Anchors and texts are collected first so that the leader lines, glyph quads and
                ' border loops below all use identical positions.
                arr杭vector_label.Add(New With {.v中心 = v_center, .str号棟杭番 = str号棟杭番})
            Next

            Dim color_Number = Color.FromArgb(m_YF_Model.設定.NumberColor)

            GL.LineWidth(1)
            GL.Color3(color_Number)
            GL.Begin(PrimitiveType.Lines)
            For Each it In arr杭vector_label
                GL.Vertex3(it.v中心)
                ' Short 0.5-unit leader under each anchor, flipped to point upward (+Z) when the
                ' camera looks from below.
                GL.Vertex3(it.v中心 - Vector3.UnitZ * If(cBottomToTopView, -0.5, 0.5))
            Next
            GL.End()

            'アトラスの設定
            Dim texture_number = m_strTextureAtlas_Number
            ' All widths are measured with LenB, so a character's texture span is its LenB divided
            ' by this total.
            Dim tex_number_lenB = LenB(texture_number)

            ' The number atlas is bound with lighting off so the glyphs are not shaded, and alpha
            ' testing stays on only for the quad pass.
            GL.BindTexture(TextureTarget.Texture2D, CInt(m_intTextureAtlas_Number))
            GL.Disable(EnableCap.Lighting)
            GL.Enable(EnableCap.Texture2D)
            GL.Enable(EnableCap.AlphaTest)

            GL.Color4(Color.Black)
            GL.Begin(PrimitiveType.Quads)
            For Each it In arr杭vector_label
                Dim label_length = LenB(it.str号棟杭番)
                ' Bottom-left corner of a box label_length*dblSize wide and 2*dblSize tall,
                ' centred on the anchor; e.g. LenB 4 and dblSize 0.5 span -1..+1 along vr and
                ' -0.5..+0.5 along vu.
                Dim vBottom As Vector3 = it.v中心 + (vr * -(label_length / 2) + vu * -1) * dblSize
                Dim vu_text As Vector3 = vu * 2 * dblSize
                Dim vr_text As Vector3 = vr * label_length * dblSize
                Dim i2 = 0
                ' i2 accumulates LenB offsets, so each character's quad width in the label is
                ' proportional to its LenB, matching its width in the atlas.
                For Each c As Char In it.str号棟杭番
                    Dim c_length = LenB(c)
                    Dim n = texture_number.IndexOf(c)
                    ' A character found at index 0 and one missing from the atlas (IndexOf -1)
                    ' both start at u = 0; otherwise u starts at the LenB of the atlas prefix
                    ' before it.
                    Dim text_length = If(n > 0, LenB(Mid(texture_number, 1, n)), 0)
                    ' V runs from 1 at the bottom edge to 0 at the top edge of each quad.
                    GL.TexCoord2(text_length / tex_number_lenB, 1)
                    GL.Vertex3(vBottom + vr_text * i2 / label_length)
                    GL.TexCoord2((text_length + c_length) / tex_number_lenB, 1)
                    GL.Vertex3(vBottom + vr_text * (i2 + c_length) / label_length)
                    GL.TexCoord2((text_length + c_length) / tex_number_lenB, 0)
                    GL.Vertex3(vBottom + vr_text * (i2 + c_length) / label_length + vu_text)
                    GL.TexCoord2(text_length / tex_number_lenB, 0)
                    GL.Vertex3(vBottom + vr_text * (i2) / label_length + vu_text)
                    i2 = i2 + c_length
                Next
            Next
            GL.End()

            GL.Disable(EnableCap.AlphaTest)
            GL.Disable(EnableCap.Texture2D)

            'ボーダーライン
            GL.LineWidth(10 ^ -7)
            GL.Color3(color_Number)
            ' Border pass; its corner maths must match the glyph pass above or the outlines drift
            ' off the text.
            For Each it In arr杭vector_label
                Dim label_length = LenB(it.str号棟杭番)
                Dim vBottom As Vector3 = it.v中心 + (vr * -(label_length / 2) + vu * -1) * dblSize
                Dim vr_text As Vector3 = vr * label_length * dblSize
                Dim vu_text As Vector3 = vu * 2 * dblSize

                GL.Begin(PrimitiveType.LineLoop)
                GL.Vertex3(vBottom)
                GL.Vertex3(vBottom + vr_text)
                GL.Vertex3(vBottom + vr_text + vu_text)
                GL.Vertex3(vBottom + vu_text)
                GL.End()
            Next

            'シェーディングをもとに戻す
            GL.Enable(EnableCap.Lighting)

        End If
    End Sub

    ''' <summary>
    ''' 深度を書く
    ''' </summary>
    Public Sub DrawTexture_Depth()

        ' Depth labels and planes share this toggle.
        If RibbonCheckBox1m毎に深度を表示.Checked Then
            ' Bounds with max below min mean no extent has been set, and nothing is drawn.
            If m_Max_X < m_Min_X OrElse m_Max_Y < m_Min_Y Then
                Return
            End If

            '１メートル枠
            Dim vr As Vector3 = Me.BaseVectorRight()
            Dim vu As Vector3 = Me.BaseVectorUp()
            Dim vd As Vector3 = Me.BaseVectorFront()


            'アトラスの設定
            Dim texture_dep = m_strTextureAtlas_Depth
            Dim tex_depth_lenB = LenB(texture_dep)

            GL.BindTexture(TextureTarget.Texture2D, CInt(m_intTextureAtlas_Depth))
            GL.Disable(EnableCap.Lighting)
            GL.Enable(EnableCap.Texture2D)
            GL.Enable(EnableCap.AlphaTest)

            ' The footprint is grown by 0.75 of the largest diameter plus 0.5. Of its four
            ' corners, the one farthest along the view direction is chosen, and ties go to the one
            ' farthest left (most negative dot with vr), so the depth column stands at the
            ' far-left corner.
            Dim v_left_far As Vector3 = {New Vector3(m_Min_X - m_MaxDiameter * 0.75 - 0.5, m_Min_Y - m_MaxDiameter * 0.75 - 0.5, 0),
                                         New Vector3(m_Min_X - m_MaxDiameter * 0.75 - 0.5, m_Max_Y + m_MaxDiameter * 0.75 + 0.5, 0),
                                         New Vector3(m_Max_X + m_MaxDiameter * 0.75 + 0.5, m_Min_Y - m_MaxDiameter * 0.75 - 0.5, 0),
                                         New Vector3(m_Max_X + m_MaxDiameter * 0.75 + 0.5, m_Max_Y + m_MaxDiameter * 0.75 + 0.5, 0)}.OrderByDescending(Function(x) Vector3.Dot(x, vd)) _
                                                        .ThenByDescending(Function(x) -Vector3.Dot(x, vr)).ElementAtOrDefault(0)

            Dim dblSize As Double
            With RibbonTrackBar深度サイズ
                ' Depth label scale runs from 1 at the track bar minimum to 2 at its maximum.
                dblSize = (1 + (.Value - .Minimum) / (.Maximum - .Minimum))
            End With


            GL.Color4(Color.Black)
            GL.Begin(PrimitiveType.Quads)
            ' Steps down one metre at a time from the top; Z = height - m_Max_Z puts the top at 0.
            ' With m_Max_Z = 10 and height 7, Z is -3 and the text reads "7m" in elevation mode or
            ' "3m" in depth mode.
            For height As Double = m_Max_Z To m_Min_Z Step -1
                v_left_far.Z = height - m_Max_Z
                Dim str深度 = If(RibbonComboBoxZ軸の設定.SelectedItem Is RibbonButton標高表示, height, m_Max_Z - height) & "m"
                Dim text_length = LenB(str深度)
                ' The box is text_length/4 wide and 1/2 tall (times dblSize); offsets of
                ' -text_length/8 and -1/4 centre it on the corner point.
                Dim vBottom As Vector3 = v_left_far + (vr * -text_length / 8 + vu * -1 / 4) * dblSize
                Dim vr_text As Vector3 = vr * text_length / 4 * dblSize
                Dim vu_text As Vector3 = vu / 2 * dblSize
                Dim i2 = 0
                For Each c As Char In str深度
                    Dim c_length = LenB(c)
                    Dim n = texture_dep.IndexOf(c)
                    ' Same atlas lookup rule as the pile labels, applied to the depth atlas.
                    Dim dp_length = If(n > 0, LenB(Mid(texture_dep, 1, n)), 0)
                    GL.TexCoord2(dp_length / tex_depth_lenB, 1)
                    GL.Vertex3(vBottom + vr_text * (i2) / text_length)
                    GL.TexCoord2((dp_length + c_length) / tex_depth_lenB, 1)
                    GL.Vertex3(vBottom + vr_text * (i2 + c_length) / text_length)
                    GL.TexCoord2((dp_length + c_length) / tex_depth_lenB, 0)
                    GL.Vertex3(vBottom + vr_text * (i2 + c_length) / text_length + vu_text)
                    GL.TexCoord2(dp_length / tex_depth_lenB, 0)
                    GL.Vertex3(vBottom + vr_text * (i2) / text_length + vu_text)
                    i2 = i2 + c_length
                Next


            Next
            GL.End()

            GL.Disable(EnableCap.AlphaTest)
            GL.Disable(EnableCap.Texture2D)

            ' Outline pass; it repeats the box geometry of the glyph loop.
            GL.LineWidth(10 ^ -4)
            GL.Color3(Color.FromArgb(m_YF_Model.設定.DepthColor))
            For height As Double = m_Max_Z To m_Min_Z Step -1
                v_left_far.Z = height - m_Max_Z
                Dim str深度 = If(RibbonComboBoxZ軸の設定.SelectedItem Is RibbonButton標高表示, height, m_Max_Z - height) & "m"
                Dim text_length = LenB(str深度)
                Dim vBottom As Vector3 = v_left_far + (vr * -text_length / 8 + vu * -1 / 4) * dblSize
                Dim vr_text As Vector3 = vr * text_length / 4 * dblSize
                Dim vu_text As Vector3 = vu / 2 * dblSize

                GL.Begin(PrimitiveType.LineLoop)
                GL.Vertex3(vBottom)
                GL.Vertex3(vBottom + vr_text)
                GL.Vertex3(vBottom + vr_text + vu_text)
                GL.Vertex3(vBottom + vu_text)
                GL.End()
            Next

            'シェーディングをもとに戻す
            GL.Enable(EnableCap.Lighting)

        End If

    End Sub

    ''' <summary>
    ''' 方向を表す
    ''' </summary>
    ''' <param name="eye">左下の点</param>
    ''' <param name="target">注視点</param>
    ''' <param name="up">カメラのUPベクトル</param>
    ''' <remarks></remarks>
    Public Sub DirectionSign(ByVal eye As Vector3, ByVal target As Vector3, ByVal up As Vector3)
        ' With depth test off the compass is drawn over everything in its viewport.
        GL.Disable(EnableCap.DepthTest)
        GL.Disable(EnableCap.Lighting)
        GL.LineWidth(1)

        ' a points from eye to target; b = up × (eye - target) is the same right-hand axis that
        ' BaseVectorRight builds.
        Dim a As Vector3 = (target - eye).Normalized()
        Dim b As Vector3 = Vector3.Cross(up, eye - target)
        b.Normalize()

        GL.Color3(Color.White)
        ' White disk of radius 10 in the plane of b and up, pushed 11 along a. The loop runs 0..N
        ' inclusive, so the fan's last rim vertex repeats the first and closes the disk.
        GL.Begin(PrimitiveType.TriangleFan)
        GL.Vertex3(a * 11)
        For i = 0 To ro_TotalVertex_Polygon
            GL.Vertex3(b * (Cos(2 * PI * i / ro_TotalVertex_Polygon) * 10) + up * (Sin(2 * PI * i / ro_TotalVertex_Polygon) * 10) + a * 11)
        Next
        GL.End()

        GL.Color3(Color.Black)
        GL.Begin(PrimitiveType.LineLoop)
        ' Black rim at the origin plane; LineLoop closes itself, so only N vertices are sent.
        For i = 0 To ro_TotalVertex_Polygon - 1
            GL.Vertex3(b * (Cos(2 * PI * i / ro_TotalVertex_Polygon) * 10) + up * (Sin(2 * PI * i / ro_TotalVertex_Polygon) * 10))
        Next
        GL.End()

        ' Fixed world XY glyphs that turn with the view: an N-shaped zigzag between y = 6 and 9, a
        ' triangular arrowhead, and a cross.
        GL.Begin(PrimitiveType.LineStrip)
        GL.Vertex3(-1, 6, 0)
        GL.Vertex3(-1, 9, 0)
        GL.Vertex3(1, 6, 0)
        GL.Vertex3(1, 9, 0)
        GL.End()

        GL.Begin(PrimitiveType.LineLoop)
        GL.Vertex3(0, 6, 0)
        GL.Vertex3(-2, 2, 0)
        GL.Vertex3(2, 2, 0)
        GL.End()

        GL.Begin(PrimitiveType.Lines)
        GL.Vertex3(-3, 0, 0)
        GL.Vertex3(3, 0, 0)
        GL.Vertex3(0, -9, 0)
        GL.Vertex3(0, 6, 0)
        GL.End()

        GL.Enable(EnableCap.Lighting)
        GL.Enable(EnableCap.DepthTest)
    End Sub


    ''' <summary>
    ''' 基本位置を使って上方向ベクトルを求める
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BaseVectorUp() As Vector3
        ' Camera up vector scaled to unit length.
        Dim vu As New Vector3(m_Cmr.Up)
        vu.Normalize()
        Return vu
    End Function

    ''' <summary>
    ''' 基本位置を使ってX方向ベクトルを求める
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BaseVectorRight() As Vector3
        ' Cross of up with the backward vector (eye - target) gives the screen-right axis for a
        ' right-handed camera.
        Dim vr As Vector3 = Vector3.Cross(m_Cmr.Up, m_Cmr.Eye - m_Cmr.Target) '基本位置でのX方向ベクトル
        vr.Normalize()
        Return vr
    End Function

    ''' <summary>
    ''' 基本位置を使って前方向ベクトルを求める
    ''' </summary>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function BaseVectorFront() As Vector3
        ' Unit view direction from eye to target.
        Dim vd As Vector3 = m_Cmr.Target - m_Cmr.Eye
        vd.Normalize()
        Return vd
    End Function

    Private Sub HorizontalPlane_Top(ByVal z As Double, ByVal clr As Color)
        z = z - m_Max_Z
        ' Alpha 5 of 255 keeps the planes faint. Top lists the corners counter-clockwise seen from
        ' +Z, and Bottom lists the same corners in reverse, so each plane faces the opposite side.
        GL.Color4(Color.FromArgb(5, clr))
        GL.Begin(PrimitiveType.Quads)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.End()

    End Sub

    Private Sub HorizontalPlane_Bottom(ByVal z As Double, ByVal clr As Color)
        z = z - m_Max_Z
        GL.Color4(Color.FromArgb(5, clr))
        GL.Begin(PrimitiveType.Quads)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.End()
    End Sub

    Private Sub HorizontalBorder(ByVal z As Double, ByVal clr As Color)
        z = z - m_Max_Z
        ' Opaque outline at the same footprint and shifted Z as the planes.
        GL.LineWidth(1)
        GL.Color4(clr)
        GL.Begin(PrimitiveType.LineLoop)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Max_Y + m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Min_X - m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.Vertex3(m_Max_X + m_MaxDiameter * 0.75, m_Min_Y - m_MaxDiameter * 0.75, z)
        GL.End()
    End Sub

    Public Sub DrawHorizontal()

        If RibbonCheckBox1m毎に深度を表示.Checked Then
            If m_Max_X < m_Min_X OrElse m_Max_Y < m_Min_Y Then
                Return
            End If

            GL.Disable(EnableCap.Lighting)
            ' Borders and upward-facing planes are drawn bottom to top, then downward-facing
            ' planes top to bottom. Labels divisible by 5 take PlaneColor3 and the rest
            ' PlaneColor2; e.g. depth mode with m_Max_Z = 12 and height 7 gives z = 5, so
            ' PlaneColor3.
            For height As Double = m_Min_Z To m_Max_Z
                Dim z = If(RibbonComboBoxZ軸の設定.SelectedItem Is RibbonButton標高表示, height, m_Max_Z - height)
                Dim c = Color.FromArgb(If(z Mod 5 = 0, m_YF_Model.設定.PlaneColor3, m_YF_Model.設定.PlaneColor2))
                HorizontalBorder(height, c)
                HorizontalPlane_Top(height, c)
            Next
            For height As Double = m_Max_Z To m_Min_Z Step -1 '反時計回りで外側を描画する
                Dim z = If(RibbonComboBoxZ軸の設定.SelectedItem Is RibbonButton標高表示, height, m_Max_Z - height)
                Dim c = Color.FromArgb(If(CInt(z) Mod 5 = 0, m_YF_Model.設定.PlaneColor3, m_YF_Model.設定.PlaneColor2))
                HorizontalPlane_Bottom(height, c)
            Next
            GL.Enable(EnableCap.Lighting)
        End If

    End Sub
    Public Sub DrawRange()
        ' The rectangle shows only while the select button reads the stop text.
        If btn_選択.Text = ro_text_中止 Then


            GL.Disable(EnableCap.DepthTest)
            ' Start and end corners are normalised into min/max so dragging in any direction gives
            ' the same rectangle.
            Dim X0 = Min(m_Range_Start.X, m_Range_End.X)
            Dim Y0 = Min(m_Range_Start.Y, m_Range_End.Y)
            Dim X1 = Max(m_Range_Start.X, m_Range_End.X)
            Dim Y1 = Max(m_Range_Start.Y, m_Range_End.Y)
            Dim v_eye = New Vector3(m_Cmr.Eye.Xy)
            ' Each corner is scaled toward the eye's XY position (Z = 0) by m_MaxAvePileLength /
            ' m_MaxPileLength; with a ratio of 0.5 and the eye over the origin, (10, 0) becomes
            ' (5, 0).
            Dim arr4 = {New Vector3(X0, Y0, 0), New Vector3(X1, Y0, 0), New Vector3(X1, Y1, 0), New Vector3(X0, Y1, 0)}.Select(Function(x)
                                                                                                                                  Return v_eye + (x - v_eye) * m_MaxAvePileLength / m_MaxPileLength
                                                                                                                              End Function).ToArray()
            GL.LineWidth(2)
            GL.Color3(Color.Red)
            GL.Begin(PrimitiveType.LineLoop)
            For Each v4 In arr4
                GL.Vertex3(v4)
            Next
            GL.End()
            GL.Enable(EnableCap.DepthTest)
        End If
    End Sub


    ''' <summary>
    ''' 北向き矢印を書く
    ''' </summary>
    ''' <param name="eye"></param>
    ''' <param name="target"></param>
    ''' <param name="up"></param>
    ''' <remarks></remarks>
    Public Sub DrawNorthArrow(ByVal eye As Vector3, ByVal target As Vector3, ByVal up As Vector3)
        'ビューポート設定

        Const wid As Integer = 66

        ' GL viewport origin is bottom-left, so Height - 66 places the 66-pixel inset at the
        ' top-left. Viewport and matrices are left set for the inset.
        GL.Viewport(0, glc_3D.Height - wid, wid, wid)

        '投影行列設定(正射影?)
        GL.MatrixMode(MatrixMode.Projection)
        GL.LoadIdentity()
        ' The eye sits 11 from the origin and DirectionSign puts the disk 11 beyond it, 22 from
        ' the eye, inside the 1..23 depth range; the radius 10 fits the ±10 box.
        GL.Ortho(-10, 10, -10, 10, 1, 23)
        GL.MatrixMode(MatrixMode.Modelview)
        GL.LoadIdentity()

        '北向き矢印
        Dim v_eye = 11 * (eye - target).Normalized
        ' Only the view direction is kept, so the arrow turns with the main camera but not with
        ' its position.
        Dim m = Matrix4d.LookAt(v_eye, Vector3.Zero, up)
        GL.LoadMatrix(m)
        DirectionSign(v_eye, Vector3.Zero, up)
    End Sub

    Private Function GetPointInXYPlane() As Vector3
        Dim Camera As New Camera
        Camera.Update(Me)
        Dim point_client = glc_3D.PointToClient(Cursor.Position)
        ' The cursor's pixel offset from the viewport centre (-0.5..0.5) is scaled to plane units
        ' by m_HorVerPlaneMaxSize, ScreenScale and the larger aspect ratio.
        Dim Plane_width = m_HorVerPlaneMaxSize * ScreenScale * Math.Max(1, glc_3D.Width / glc_3D.Height) * (point_client.X / glc_3D.Width - 0.5)
        Dim Plane_height = m_HorVerPlaneMaxSize * ScreenScale * Math.Max(1, glc_3D.Height / glc_3D.Width) * (point_client.Y / glc_3D.Height - 0.5)
        ' The screen-plane offset is rotated back, and a fresh camera is shifted by its negative
        ' so its eye-target line passes under the cursor.
        Dim v_point_back = GetPointRotateXYPlane(New Vector3(Plane_width, Plane_height, 0), False)
        Camera.Move(-v_point_back.X, -v_point_back.Y)
        Dim v_eye = Camera.Eye
        Dim v_target = Camera.Target
        ' Intersects the eye-target line with Z = 0; e.g. eye Z = 10 and target Z = -10 give a
        ' parameter of 0.5, the midpoint.
        Return v_eye - (v_eye - v_target) * Camera.Eye.Z / (v_eye.Z - v_target.Z)
    End Function

End Class
