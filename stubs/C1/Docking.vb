' Stand-in for the C1 command library's docking panels (namespace C1.Win.C1Command): the docking
' manager, command docks, docking tabs and their pages. A docking tab floats into a tool window of its
' own when its caption is double-clicked, and docks back the same way or when that window is closed.

Namespace C1.Win.C1Command

    Public Enum TabSizeModeEnum
        Squeeze
    End Enum

    Public Enum TabStyleEnum
        Office2007
    End Enum

    Public Class FloatingWindowCreatedEventArgs
        Inherits EventArgs
        Public Sub New(form As Form)
            Me.Form = form
        End Sub
        Public ReadOnly Property Form As Form
    End Class

    Public Class AllowDropEventArgs
        Inherits CancelEventArgs
        Public Sub New(source As C1DockingTab, target As C1CommandDock)
            SourceDockingTab = source
            TagretCommandDock = target
        End Sub
        Public ReadOnly Property SourceDockingTab As C1DockingTab
        Public ReadOnly Property TagretCommandDock As C1CommandDock
    End Class

    Public Class TabPageCancelEventArgs
        Inherits CancelEventArgs
        Public Sub New(page As C1DockingTabPage)
            TabPage = page
        End Sub
        Public ReadOnly Property TabPage As C1DockingTabPage
    End Class

    ''' <summary>Raises the docking events for the tabs inside ParentContainer.</summary>
    Public Class C1DockingManager
        Inherits Component
        Implements ISupportInitialize
        Private Shared ReadOnly s_All As New List(Of C1DockingManager)

        Public Event FloatingWindowCreated(sender As Object, e As FloatingWindowCreatedEventArgs)
        Public Event QueryAllowDrop(sender As Object, e As AllowDropEventArgs)
        Public Event TabPageClosing(sender As Object, e As TabPageCancelEventArgs)

        Public Sub New()
            SyncLock s_All
                s_All.Add(Me)
            End SyncLock
        End Sub

        Public Sub New(container As IContainer)
            Me.New()
            container.Add(Me)
        End Sub

        Public Property ParentContainer As Control

        ''' <summary>The manager whose ParentContainer holds the control (Nothing when none does).</summary>
        Friend Shared Function Find(c As Control) As C1DockingManager
            SyncLock s_All
                Return s_All.FirstOrDefault(Function(m) m.ParentContainer IsNot Nothing AndAlso
                                                       (m.ParentContainer Is c OrElse m.ParentContainer.Contains(c)))
            End SyncLock
        End Function

        Friend Sub OnFloatingWindowCreated(e As FloatingWindowCreatedEventArgs)
            RaiseEvent FloatingWindowCreated(Me, e)
        End Sub

        Friend Sub OnQueryAllowDrop(e As AllowDropEventArgs)
            RaiseEvent QueryAllowDrop(Me, e)
        End Sub

        Friend Sub OnTabPageClosing(e As TabPageCancelEventArgs)
            RaiseEvent TabPageClosing(Me, e)
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub

        Protected Overrides Sub Dispose(disposing As Boolean)
            SyncLock s_All
                s_All.Remove(Me)
            End SyncLock
            MyBase.Dispose(disposing)
        End Sub
    End Class

    ''' <summary>A panel that holds a docking tab (filling it) and says whether it may float.</summary>
    Public Class C1CommandDock
        Inherits Panel
        Implements ISupportInitialize

        Public Property AllowFloat As Boolean = True
        Public Property AutoDockBottom As Boolean
        Public Property AutoDockLeft As Boolean
        Public Property AutoDockRight As Boolean
        Public Property AutoDockTop As Boolean
        Public Property Id As Integer

        Protected Overrides Sub OnControlAdded(e As ControlEventArgs)
            MyBase.OnControlAdded(e)
            If TypeOf e.Control Is C1DockingTab Then e.Control.Dock = DockStyle.Fill
        End Sub

        ''' <summary>Put on another parent, the dock goes behind its new siblings, as an added control
        ''' does in WinForms (Mono leaves the moved window on top of them).</summary>
        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Parent IsNot Nothing AndAlso IsHandleCreated Then BeginInvoke(New Action(Sub() If Not IsDisposed Then SendToBack()))
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>A page of a docking tab; CaptionText shows in the tab's caption bar.</summary>
    Public Class C1DockingTabPage
        Inherits Panel
        Private m_CaptionText As String = ""

        Public Property CaptionVisible As Boolean = True

        Public Property CaptionText As String
            Get
                Return m_CaptionText
            End Get
            Set(value As String)
                m_CaptionText = If(value, "")
                Parent?.Invalidate()
            End Set
        End Property
    End Class

    ''' <summary>Holds docking tab pages under a caption bar. Double-clicking the caption floats the tab
    ''' (when its dock allows it) or, when floating, docks it back to the dock it came from.</summary>
    Public Class C1DockingTab
        Inherits Panel
        Implements ISupportInitialize
        Private m_ShowCaption As Boolean
        Private m_Home As C1CommandDock
        Private m_Window As Form
        Private m_Manager As C1DockingManager
        Private m_WasFloating, m_Moving As Boolean

        Public Event FloatingChanged As EventHandler

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
        End Sub

        Public Property Alignment As TabAlignment
        Public Property CanMoveTabs As Boolean
        Public Property HotTrack As Boolean
        Public Shadows Property Padding As Point
        Public Property ShowTabs As Boolean
        Public Property TabSizeMode As TabSizeModeEnum
        Public Property TabsShowFocusCues As Boolean
        Public Property TabsSpacing As Integer
        Public Property TabStyle As TabStyleEnum

        Public Property ShowCaption As Boolean
            Get
                Return m_ShowCaption
            End Get
            Set(value As Boolean)
                m_ShowCaption = value
                PerformLayout()
                Invalidate()
            End Set
        End Property

        Public ReadOnly Property TabPages As List(Of C1DockingTabPage)
            Get
                Return Controls.OfType(Of C1DockingTabPage)().ToList()
            End Get
        End Property

        ''' <summary>True while the tab sits in its own floating window.</summary>
        Public ReadOnly Property Floating As Boolean
            Get
                Return m_Window IsNot Nothing AndAlso Parent Is m_Window
            End Get
        End Property

        Private ReadOnly Property CaptionHeight As Integer
            Get
                Return If(m_ShowCaption, Font.Height + 8, 0)
            End Get
        End Property

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim h = CaptionHeight
            For Each page In TabPages
                page.SetBounds(0, h, ClientSize.Width, Math.Max(0, ClientSize.Height - h))
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Not m_ShowCaption Then Return
            Dim r As New Rectangle(0, 0, ClientSize.Width, CaptionHeight)
            Using b As New SolidBrush(Color.FromArgb(230, 236, 244))
                e.Graphics.FillRectangle(b, r)
            End Using
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, r.Bottom - 1, r.Right, r.Bottom - 1)
            Dim caption = String.Join(" ", TabPages.Select(Function(p) p.CaptionText))
            r.Inflate(-6, 0)
            TextRenderer.DrawText(e.Graphics, caption, Font, r, Color.FromArgb(40, 40, 40), TextFormatFlags.VerticalCenter Or TextFormatFlags.EndEllipsis)
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button = MouseButtons.Left AndAlso e.Clicks >= 2 AndAlso e.Y < CaptionHeight Then
                ' Released first: moved with the button down, the tab would keep the pointer grab when
                ' the button's release goes to the window that closes.
                Capture = False
                If Floating Then DockBack() Else Float()
            End If
        End Sub

        Protected Overrides Sub OnParentChanged(e As EventArgs)
            MyBase.OnParentChanged(e)
            If Not m_Moving Then CheckFloating()
        End Sub

        ''' <summary>Raises FloatingChanged when the tab went into or out of its floating window.</summary>
        Private Sub CheckFloating()
            If Floating = m_WasFloating Then Return
            m_WasFloating = Floating
            If Not Floating AndAlso m_Window IsNot Nothing AndAlso Not m_Window.IsDisposed Then
                Dim w = m_Window
                m_Window = Nothing
                BeginInvoke(New Action(Sub() If Not w.IsDisposed Then w.Close()))
            End If
            RaiseEvent FloatingChanged(Me, EventArgs.Empty)
        End Sub

        ''' <summary>Moves the tab into a new sizable tool window owned by the main window.</summary>
        Private Sub Float()
            Dim home = TryCast(Parent, C1CommandDock)
            If home Is Nothing OrElse Not home.AllowFloat Then Return
            Dim owner = FindForm()
            m_Manager = C1DockingManager.Find(Me)
            m_Home = home
            Dim w As New Form With {
                .Owner = owner, .StartPosition = FormStartPosition.Manual, .ShowInTaskbar = False,
                .FormBorderStyle = FormBorderStyle.SizableToolWindow, .Font = owner?.Font,
                .Location = PointToScreen(New Point(20, 20)), .ClientSize = Size}
            m_Moving = True
            m_Window = w
            w.Controls.Add(Me)
            Dock = DockStyle.Fill
            AddHandler w.FormClosing, AddressOf Window_FormClosing
            m_Manager?.OnFloatingWindowCreated(New FloatingWindowCreatedEventArgs(w))
            m_Moving = False
            w.Show()
            CheckFloating()
        End Sub

        ''' <summary>Asks QueryAllowDrop for the home dock and, unless cancelled, docks the tab back there.</summary>
        Private Sub DockBack()
            Dim e As New AllowDropEventArgs(Me, m_Home)
            m_Manager?.OnQueryAllowDrop(e)
            If e.Cancel Then Return
            m_Home.Controls.Add(Me)
        End Sub

        ''' <summary>Closing the floating window closes its pages: TabPageClosing for each; a page not
        ''' cancelled leaves the tab. The window stays while the tab is in it with pages left.</summary>
        Private Sub Window_FormClosing(sender As Object, e As FormClosingEventArgs)
            Dim w = DirectCast(sender, Form)
            If Parent IsNot w OrElse e.CloseReason <> CloseReason.UserClosing Then Return
            For Each page In TabPages
                Dim a As New TabPageCancelEventArgs(page)
                m_Manager?.OnTabPageClosing(a)
                If Not a.Cancel AndAlso page.Parent Is Me Then Controls.Remove(page)
            Next
            e.Cancel = Parent Is w AndAlso TabPages.Count > 0
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

End Namespace
