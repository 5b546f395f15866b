' Stand-in for the C1 theme controller (namespace C1.Win.C1Themes) and the C1 icon class
' (namespace C1.Framework). A theme is a pair of back and fore colours that the controller puts on
' every control registered with SetTheme; the theme "" puts the designer's colours back.

Namespace C1.Win.C1Themes

    Public Class C1Theme
        Friend Sub New(name As String, back As Color, fore As Color)
            FullName = name
            BackColor = back
            ForeColor = fore
        End Sub
        Public ReadOnly Property FullName As String
        Friend ReadOnly BackColor, ForeColor As Color
    End Class

    Public Class C1ThemeController
        Inherits Component
        Implements ISupportInitialize

        Private Shared ReadOnly s_Themes As C1Theme() = {
            New C1Theme("Office2016White", Color.White, Color.FromArgb(68, 68, 68)),
            New C1Theme("Dark", Color.FromArgb(45, 45, 48), Color.FromArgb(241, 241, 241)),
            New C1Theme("Blue", Color.FromArgb(214, 228, 245), Color.FromArgb(21, 43, 84))}
        Private ReadOnly m_Controls As New Dictionary(Of Control, String)
        Private ReadOnly m_Designed As New Dictionary(Of Control, Color())
        Private m_Theme As String = ""
        Private m_Init As Boolean

        ''' <summary>The names of the themes there are.</summary>
        Public Shared Function GetThemes() As String()
            Return s_Themes.Select(Function(t) t.FullName).ToArray()
        End Function

        ''' <summary>The theme of that name, or Nothing.</summary>
        Public Shared Function GetThemeByName(name As String, ignoreCase As Boolean) As C1Theme
            Return s_Themes.FirstOrDefault(Function(t) String.Compare(t.FullName, name, ignoreCase) = 0)
        End Function

        ''' <summary>The theme of the registered controls; setting it recolours them ("" restores).</summary>
        Public Property Theme As String
            Get
                Return m_Theme
            End Get
            Set(value As String)
                m_Theme = If(value, "")
                If Not m_Init Then Apply()
            End Set
        End Property

        ''' <summary>Registers a control; "(default)" means it follows Theme.</summary>
        Public Sub SetTheme(control As Control, themeName As String)
            m_Controls(control) = themeName
            If Not m_Init Then Apply()
        End Sub

        Private Sub Apply()
            For Each kv In m_Controls
                Dim c = kv.Key
                If c.IsDisposed Then Continue For
                Dim name = If(kv.Value = "(default)" OrElse kv.Value = "", m_Theme, kv.Value)
                Dim t = GetThemeByName(name, False)
                If t Is Nothing Then
                    If m_Designed.ContainsKey(c) Then
                        c.BackColor = m_Designed(c)(0)
                        c.ForeColor = m_Designed(c)(1)
                    End If
                Else
                    If Not m_Designed.ContainsKey(c) Then m_Designed(c) = {c.BackColor, c.ForeColor}
                    c.BackColor = t.BackColor
                    c.ForeColor = t.ForeColor
                End If
            Next
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init = False
            Apply()
        End Sub
    End Class

End Namespace

Namespace C1.Framework

    ''' <summary>An item's icon: a bitmap, or a named preset (presets draw nothing here).</summary>
    Public Class C1BitmapIcon
        Public Sub New(name As String, size As Size, color As Color, image As Image)
            Me.Image = image
        End Sub

        Public Sub New(name As String, size As Size, color As Color, presetKey As String, index As Integer)
        End Sub

        Friend ReadOnly Property Image As Image
    End Class

End Namespace
