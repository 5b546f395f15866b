' Helper routines for the main form: component disposal, an optional notification sound, rotating
' points to follow the camera's up direction, toggling a checkbox column of sht_杭一覧, and swapping
' controls for static snapshots. GetPointRotateXYPlane derives an angle from m_Cmr.Up and hands it
' to Rotate. Set杭一覧_表示 writes the whole column in one block, then rebuilds lists and repaints
' glc_3D. MakeImages and DisposeImages use the same three control/picture pairs and work as a
' pair: the first hides controls behind bitmaps, the second frees the bitmaps and shows the
' controls again.
Imports System.IO
Imports OpenTK
Imports YFIND.Remote
Imports CalmeZo

Imports GrapeCity.Win.ElTabelleSheet

Partial Public Class frm_main
    Inherits C1.Win.Ribbon.C1RibbonForm

    'フォームがコンポーネントの一覧をクリーンアップするために dispose をオーバーライドします。
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Being in Finally, the base Dispose runs even if disposing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Windows フォーム デザイナで必要です。

    ''' <summary>
    ''' サウンドを再生します。
    ''' </summary>
    Private Sub PlaySound()
        If m_e_ylink Is Nothing OrElse Not m_e_ylink.SoundEnable Then
            Return
        End If

        ' The wav file is looked up beside the entry assembly; any failure, such as a missing
        ' file, is swallowed so the caller is never interrupted.
        Try
            My.Computer.Audio.Play(Path.GetDirectoryName(System.Reflection.Assembly.GetEntryAssembly().Location) & "\beep-07.wav", AudioPlayMode.Background)
        Catch ex As Exception
        End Try
    End Sub

    Private Function GetPointRotateXYPlane(ByVal v As Vector3, Optional reverse As Boolean = False) As Vector3
        Dim Vz = Vector3.UnitY
        Dim VzDash = m_Cmr.Up.Normalized
        ' Because Vz is UnitY, the denominator is 1, so cos = up.Y and sin = -up.X (sign flipped
        ' when reverse); up's Z is ignored.
        Dim cos = (Vz.X * VzDash.X + Vz.Y * VzDash.Y) / (Math.Pow(Vz.X, 2) + Math.Pow(Vz.Y, 2))
        Dim sin = (Vz.X * VzDash.Y - Vz.Y * VzDash.X) / (Math.Pow(Vz.X, 2) + Math.Pow(Vz.Y, 2)) * If(reverse, -1, 1)

        Dim rad = 0.0
        ' Example: up = (1,0,0) gives cos 0, sin -1, so rad = 3π/2. If cos is 0 but sin isn't
        ' exactly ±1, no case matches and rad stays 0.
        Select Case True
            Case (cos = 1 AndAlso sin = 0) : rad = 0
            Case (cos = 0 AndAlso sin = 1) : rad = Math.PI / 2
            Case (cos = -1 AndAlso sin = 0) : rad = Math.PI
            Case (cos = 0 AndAlso sin = -1) : rad = Math.PI * 3 / 2
            ' Atan covers -π/2..π/2, and adding π handles cos < 0. Example: up = (-0.707,0.707,0)
            ' gives cos 0.707, sin 0.707, so rad = π/4.
            Case cos > 0 : rad = Math.Atan(sin / cos)
            Case cos < 0 : rad = Math.Atan(sin / cos) + Math.PI
        End Select
        Return Rotate(Vector3.UnitZ, rad, v)
    End Function

    ''' <summary>
    ''' 回転座標を求めます
    ''' </summary>
    ''' <param name="axis">回転軸</param>
    ''' <param name="rad">回転角</param>
    ''' <param name="r">回転する座標</param>
    ''' <returns>回転した座標</returns>
    Private Function Rotate(ByVal axis As Vector3, ByVal rad As Double, ByVal r As Vector3) As Vector3
        Dim a As Vector3 = axis.Normalized()
        ' Rodrigues' formula: rotates r about the normalized axis by rad, counterclockwise by the
        ' right-hand rule.
        Return r * Math.Cos(rad) + (1 - Math.Cos(rad)) * Vector3.Dot(r, a) * a + Vector3.Cross(a, r) * Math.Sin(rad)
    End Function

    ''' <summary>
    ''' 杭一覧[表示]/[実績データ表示]の更新を行います。
    ''' </summary>
    ''' <param name="Col">変更する列</param>
    Private Sub Set杭一覧_表示(Col As Integer)
        If {sht_杭一覧_Col.表示, sht_杭一覧_Col.実績データ表示}.Contains(Col) Then

            Dim _selBlkVal? As Integer = Nothing

            sht_杭一覧.Redraw = False

            Dim blkVal = New Object(m_YF_Model.杭.Count - 1)() {}

            For r As Integer = 0 To sht_杭一覧.MaxRows - 1
                Dim chkbox As Boolean = TypeOf sht_杭一覧(Col, r).Editor Is GrapeCity.Win.ElTabelleSheet.Editors.CheckBoxEditor
                ' The first checkbox cell decides the new value for every checkbox row: 0 becomes
                ' 1, anything else becomes 0.
                If chkbox AndAlso Not _selBlkVal.HasValue Then
                    _selBlkVal = If(sht_杭一覧(Col, r).Value = 0, 1, 0)
                End If
                ' Rows without a checkbox editor get an empty string.
                blkVal(r) = New Object() {If(chkbox, CObj(_selBlkVal), "")}
            Next

            ' Selecting the column range and assigning ValueBlock writes all rows at once while
            ' redraw is off.
            sht_杭一覧.CellRange = New GrapeCity.Win.ElTabelleSheet.Range(Col, 0, Col, m_YF_Model.杭.Count - 1)
            sht_杭一覧.ValueBlock = blkVal

            sht_杭一覧.Redraw = True
            ' The lists and 3D view are rebuilt so they reflect the new flags.
            MakeLists()
            glc_3D.Invalidate()

        End If
    End Sub

    Private Sub MakeImages()
        Dim PictureControls = New ControlPicturePair(Of Control, PictureBox)() {
            New ControlPicturePair(Of Control, PictureBox)(sht_杭一覧, pic_sht_杭一覧),
            New ControlPicturePair(Of Control, PictureBox)(sht_項目1, pic_sht_項目1),
            New ControlPicturePair(Of Control, PictureBox)(tlp_杭一覧_項目, pic_tlp_杭一覧_項目)
        }

        For Each ctr In PictureControls
            ' Each picture box takes ownership of its bitmap until DisposeImages releases it.
            Dim bitmap = New Bitmap(ctr.ctrl.Width, ctr.ctrl.Height)
            ctr.ctrl.DrawToBitmap(bitmap, New Rectangle(0, 0, ctr.ctrl.Width, ctr.ctrl.Height))
            ctr.picBox.Image = bitmap
            ctr.ctrl.Visible = False
        Next
    End Sub

    Private Sub DisposeImages()
        Dim PictureControls = New ControlPicturePair(Of Control, PictureBox)() {
            New ControlPicturePair(Of Control, PictureBox)(sht_杭一覧, pic_sht_杭一覧),
            New ControlPicturePair(Of Control, PictureBox)(sht_項目1, pic_sht_項目1),
            New ControlPicturePair(Of Control, PictureBox)(tlp_杭一覧_項目, pic_tlp_杭一覧_項目)
        }

        For Each ctr In PictureControls
            ' Skipping empty images makes calling this without MakeImages harmless.
            If ctr.picBox.Image IsNot Nothing Then
                ctr.picBox.Image.Dispose()
                ctr.picBox.Image = Nothing
            End If
            ctr.ctrl.Visible = True
        Next
    End Sub

End Class
