''' <summary>
''' その他色設定: the colours of 設定 that frm_DisplaySettings does not edit.
''' </summary>
Public Class frm_Colors
    ''' <summary>
    ''' The main form; Set_Settings reads its model's 設定 and Get_Settings writes the dialog's
    ''' colours back into it.
    ''' </summary>
    Private f_main As frm_main = Nothing

    Public Sub New(ByVal f_main As frm_main)

        InitializeComponent()

        ' InitializeComponent() 呼び出しの後で初期化を追加します。
        Me.f_main = f_main

    End Sub

    ''' <summary>
    ''' The swatch of the checked radio button, or Nothing when none is checked.
    ''' </summary>
    Private Function Get_CheckedPicture() As PictureBox
        ' The radio buttons pair with their swatches in this order, and the first pair whose
        ' button is checked gives the result.
        For Each item In {New With {.rdo = rdo_ClearColor, .pic = pic_ClearColor},
                          New With {.rdo = rdo_NumberColor, .pic = pic_NumberColor},
                          New With {.rdo = rdo_DepthColor, .pic = pic_DepthColor},
                          New With {.rdo = rdo_PlaneColor2, .pic = pic_PlaneColor2},
                          New With {.rdo = rdo_PlaneColor3, .pic = pic_PlaneColor3}}.Where(Function(d) d.rdo.Checked)
            Return item.pic
        Next
        Return Nothing
    End Function

    Private Sub Set_TrackBar_Color()
        ' Setting the three slider values raises ValueChanged for each one that changes, so the
        ' gradient strips are redrawn as a side effect.
        Dim pic As PictureBox = Get_CheckedPicture()
        If pic Is Nothing Then Exit Sub
        trk_R.Value = pic.BackColor.R
        trk_G.Value = pic.BackColor.G
        trk_B.Value = pic.BackColor.B
    End Sub

    ''' <summary>
    ''' Writes the slider colour to the swatch being edited.
    ''' </summary>
    Private Sub Get_TrackBar_Color()
        Dim pic As PictureBox = Get_CheckedPicture()
        ' With no button checked, the slider colour goes nowhere and no swatch changes.
        If pic Is Nothing Then Exit Sub
        pic.BackColor = Color.FromArgb(trk_R.Value, trk_G.Value, trk_B.Value)
    End Sub

    Private Sub Set_PaletteColor()
        ' Each strip sweeps its own channel from 0 to 255 with the other two at their current
        ' values, as in frm_DisplaySettings.
        For Each pic As PictureBox In {pic_R, pic_G, pic_B}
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

            ' Every slider change builds a new bitmap, so the old one is disposed first to release
            ' its memory.
            If pic.Image IsNot Nothing Then pic.Image.Dispose()
            pic.Image = New Bitmap(pic.Width, pic.Height)
            Using g As Graphics = Graphics.FromImage(pic.Image),
                  b As New System.Drawing.Drawing2D.LinearGradientBrush(New Rectangle(0, 0, pic.Width, pic.Height), color1, color2, System.Drawing.Drawing2D.LinearGradientMode.Horizontal)
                g.FillRectangle(b, 0, 0, pic.Width, pic.Height)
            End Using
        Next
    End Sub

    Public Sub Set_Settings()
        Dim config As YFIND_Model.YFINDSettings = f_main.m_YF_Model.設定

        ' The settings store colours as ARGB integers, so FromArgb(Integer) also brings back the
        ' alpha that ToArgb saved.
        pic_ClearColor.BackColor = Color.FromArgb(config.ClearColor)
        pic_NumberColor.BackColor = Color.FromArgb(config.NumberColor)
        pic_DepthColor.BackColor = Color.FromArgb(config.DepthColor)
        pic_PlaneColor2.BackColor = Color.FromArgb(config.PlaneColor2)
        pic_PlaneColor3.BackColor = Color.FromArgb(config.PlaneColor3)

        ' The order matters: the swatches must hold the model's colours before the sliders read
        ' the checked swatch, and the strips are drawn from the sliders.
        Set_TrackBar_Color()
        Set_PaletteColor()
    End Sub

    ''' <summary>
    ''' Copies the dialog's colours back into the model's settings.
    ''' </summary>
    Public Sub Get_Settings()
        Dim config As YFIND_Model.YFINDSettings = f_main.m_YF_Model.設定

        config.ClearColor = pic_ClearColor.BackColor.ToArgb
        config.NumberColor = pic_NumberColor.BackColor.ToArgb
        config.DepthColor = pic_DepthColor.BackColor.ToArgb
        config.PlaneColor2 = pic_PlaneColor2.BackColor.ToArgb
        config.PlaneColor3 = pic_PlaneColor3.BackColor.ToArgb
    End Sub

    Private Sub rdo_Color_CheckedChanged(sender As RadioButton, e As EventArgs) Handles rdo_ClearColor.CheckedChanged, rdo_NumberColor.CheckedChanged, rdo_DepthColor.CheckedChanged, rdo_PlaneColor2.CheckedChanged, rdo_PlaneColor3.CheckedChanged
        ' CheckedChanged fires on both the button being unchecked and the one being checked, but
        ' only the checked one loads its colour into the sliders.
        If sender.Checked Then Set_TrackBar_Color()
    End Sub

    Private Sub trk_Click(sender As TrackBar, e As EventArgs) Handles trk_R.Click, trk_G.Click, trk_B.Click
        ' A click sets the value under the pointer, measured on the gradient strip, as in
        ' frm_DisplaySettings.
        Dim p As Point = sender.PointToClient(Cursor.Position)
        ' p.X is in slider coordinates, so the strip's offset from the slider is subtracted first.
        ' For example, with the strip 20 px to the right of the slider and 255 px wide, a click at
        ' x = 147 gives (147 − 20) / 255 × 255 = 127.
        Dim trkValue As Integer = CInt((p.X - (pic_R.Left - trk_R.Left)) / (pic_R.Right - pic_R.Left) * 255)
        ' Clicks left of the strip or past its right end fall outside 0..255, so the value is
        ' clamped to that range.
        If trkValue < 0 Then trkValue = 0
        If trkValue > 255 Then trkValue = 255
        sender.Value = trkValue
        Get_TrackBar_Color()
    End Sub

    Private Sub trk_MouseMove(sender As TrackBar, e As MouseEventArgs) Handles trk_R.MouseMove, trk_G.MouseMove, trk_B.MouseMove
        ' While dragging with the left button, the TrackBar has already moved its value, so only
        ' the swatch needs updating.
        If e.Button = MouseButtons.Left Then
            Get_TrackBar_Color()
        End If
    End Sub

    Private Sub trk_ValueChanged(sender As Object, e As EventArgs) Handles trk_R.ValueChanged, trk_G.ValueChanged, trk_B.ValueChanged
        ' Any channel change redraws all three strips, because each strip uses the other two
        ' channels.
        Set_PaletteColor()
    End Sub
End Class
