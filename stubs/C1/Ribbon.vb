' Stand-in for the C1 ribbon library (namespace C1.Win.Ribbon): the ribbon form, the ribbon with its
' tabs, groups and quick-access bar, and the holders the designer sets. Built on WinForms controls.
Imports System.Collections.ObjectModel

Namespace C1.Win.Ribbon

    Public Enum TextImageRelation
        ImageBeforeText
        ImageAboveText
        TextAboveImage
    End Enum

    Public Enum RibbonComboBoxStyle
        DropDownList
    End Enum

    Public Enum ToolTipGradient
        None
    End Enum

    ''' <summary>The main window's base: a plain Form.</summary>
    Public Class C1RibbonForm
        Inherits Form
        Public Property BackgroundColor As Color

        ''' <summary>Mono's form lays out no docked parts while AutoSize is set (the ribbon at the top,
        ''' the rest filling): they are laid out here.</summary>
        Protected Overrides Sub OnLayout(levent As LayoutEventArgs)
            MyBase.OnLayout(levent)
            If AutoSize Then LayoutEngine.Layout(Me, levent)
        End Sub
    End Class

    ''' <summary>Tool-tip look the designer sets; kept as given.</summary>
    Public Class ToolTipSettings
        Public Property BackColor As Color
        Public Property BackgroundGradient As ToolTipGradient
        Public Property Border As Boolean
        Public Property BorderColor As Color
        Public Property Font As Font
        Public Property ForeColor As Color
        Public Property InitialDelay As Integer
        Public Property ReshowDelay As Integer
        Public Property Shadow As Boolean
    End Class

    ''' <summary>A list of ribbon items that tells its owner when it changes.
    ''' A string added becomes a button with that text.</summary>
    Public Class RibbonItemCollection
        Inherits Collection(Of RibbonItem)
        Private ReadOnly m_Changed As Action

        Friend Sub New(changed As Action)
            m_Changed = changed
        End Sub

        Public Overloads Sub Add(text As String)
            Add(New RibbonButton With {.Name = text, .Text = text})
        End Sub

        Protected Overrides Sub InsertItem(index As Integer, item As RibbonItem)
            MyBase.InsertItem(index, item)
            m_Changed?.Invoke()
        End Sub

        Protected Overrides Sub RemoveItem(index As Integer)
            MyBase.RemoveItem(index)
            m_Changed?.Invoke()
        End Sub

        Protected Overrides Sub ClearItems()
            MyBase.ClearItems()
            m_Changed?.Invoke()
        End Sub
    End Class

    ''' <summary>
    ''' The application menu holder has no items and no view here, so nothing on the ribbon opens
    ''' it; the library shows it as a menu button at the ribbon's corner.
    ''' </summary>
    Public Class RibbonApplicationMenu
        Inherits RibbonItem
    End Class

    Public Class RibbonBottomToolBar
        Inherits RibbonItem
    End Class

    Public Class RibbonConfigToolBar
        Inherits RibbonItem
    End Class

    Public Class RibbonTopToolBar
        Inherits RibbonItem
    End Class

    ''' <summary>The quick-access bar: its items show as buttons above (or below) the ribbon.</summary>
    Public Class RibbonQat
        Private m_BelowRibbon As Boolean
        Private m_Enabled As Boolean = True
        Friend Owner As C1Ribbon

        Public Sub New()
            Items = New RibbonItemCollection(Sub() Owner?.RebuildQat())
        End Sub

        Public Property Name As String
        Public ReadOnly Property Items As RibbonItemCollection

        Public Property BelowRibbon As Boolean
            Get
                Return m_BelowRibbon
            End Get
            Set(value As Boolean)
                m_BelowRibbon = value
                Owner?.PerformLayout()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Owner?.RebuildQat()
            End Set
        End Property
    End Class

    Public Class RibbonTab
        Inherits RibbonItem
        Public Sub New()
            ' Groups added to or removed from a tab once the ribbon is built do not reach the
            ' screen here, because this collection tells no owner of changes and only a change to
            ' Tabs or EndInit rebuilds the group panels; the library shows such changes at once.
            Groups = New RibbonItemCollection(Nothing)
        End Sub
        Public ReadOnly Property Groups As RibbonItemCollection
        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New TabHeader(Me, ribbon)
        End Function
    End Class

    Public Class RibbonGroup
        Inherits RibbonItem
        Public Sub New()
            Items = New RibbonItemCollection(Nothing)
        End Sub
        Public ReadOnly Property Items As RibbonItemCollection
        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New GroupPanel(Me, ribbon)
        End Function
    End Class

    ''' <summary>The ribbon: tab headers, the chosen tab's groups side by side, the quick-access bar.
    ''' Docked at the top; its height follows Minimized and the quick-access bar.</summary>
    Public Class C1Ribbon
        Inherits Control
        Implements ISupportInitialize

        Private Const HeaderH As Integer = 26
        Private Const BodyH As Integer = GroupPanel.PanelH + 4
        Private Const QatH As Integer = 28
        Private ReadOnly m_Headers As New FlowLayoutPanel With {.WrapContents = False}
        Private ReadOnly m_QatBar As New FlowLayoutPanel With {.WrapContents = False, .Visible = False}
        Private ReadOnly m_Bodies As New Dictionary(Of RibbonItem, Control)
        Private m_Qat As RibbonQat
        Private m_Selected As RibbonItem
        Private m_Minimized, m_Init, m_Built As Boolean
        Friend ReadOnly Menu As New ContextMenuStrip

        Public Sub New()
            SetStyle(ControlStyles.ResizeRedraw, True)
            Dock = DockStyle.Top
            Height = HeaderH + BodyH
            Tabs = New RibbonItemCollection(Sub() If m_Built Then Rebuild())
            QatHolder = New RibbonQat
            Controls.Add(m_Headers)
            Controls.Add(m_QatBar)
            AddHandler Menu.Opening, AddressOf Menu_Opening
        End Sub

        Public ReadOnly Property Tabs As RibbonItemCollection
        Public ReadOnly Property ToolTipSettings As New ToolTipSettings
        Public ReadOnly Property MoreButton As New RibbonButton
        Public Property ApplicationMenuHolder As RibbonApplicationMenu
        Public Property BottomToolBarHolder As RibbonBottomToolBar
        Public Property ConfigToolBarHolder As RibbonConfigToolBar
        Public Property TopToolBarHolder As RibbonTopToolBar

        Public Property QatHolder As RibbonQat
            Get
                Return m_Qat
            End Get
            Set(value As RibbonQat)
                m_Qat = value
                m_Qat.Owner = Me
                RebuildQat()
            End Set
        End Property

        Public ReadOnly Property Qat As RibbonQat
            Get
                Return m_Qat
            End Get
        End Property

        ''' <summary>When set, only the tab headers (and the quick-access bar) show.</summary>
        Public Property Minimized As Boolean
            Get
                Return m_Minimized
            End Get
            Set(value As Boolean)
                m_Minimized = value
                ShowSelected()
            End Set
        End Property

        ''' <summary>The item of that name anywhere on the ribbon (tabs, groups, items, combo entries).</summary>
        Public Function GetItemByName(name As String) As RibbonItem
            Return AllItems(Tabs).FirstOrDefault(Function(it) it.Name = name)
        End Function

        Private Shared Iterator Function AllItems(list As IEnumerable(Of RibbonItem)) As IEnumerable(Of RibbonItem)
            For Each it In list
                Yield it
                Dim children = If(TryCast(it, RibbonTab)?.Groups, If(TryCast(it, RibbonGroup)?.Items, TryCast(it, RibbonComboBox)?.Items))
                If children IsNot Nothing Then
                    For Each child In AllItems(children)
                        Yield child
                    Next
                End If
            Next
        End Function

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
            m_Init = True
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
            m_Init = False
            Rebuild()
        End Sub

        Protected Overrides Sub OnHandleCreated(e As EventArgs)
            MyBase.OnHandleCreated(e)
            If Not m_Built Then Rebuild()
        End Sub

        ''' <summary>Makes the headers and each tab's group panels from Tabs.</summary>
        Private Sub Rebuild()
            If m_Init Then Return
            m_Built = True
            SuspendLayout()
            For Each c In m_Headers.Controls.Cast(Of Control).Concat(m_Bodies.Values).ToArray()
                c.Dispose()
            Next
            m_Bodies.Clear()
            For Each tab As RibbonTab In Tabs
                Dim body As New FlowLayoutPanel With {.WrapContents = False, .Visible = False}
                For Each g In tab.Groups
                    body.Controls.Add(g.NewView(ViewKind.Ribbon, Me))
                Next
                m_Bodies.Add(tab, body)
                Controls.Add(body)
                m_Headers.Controls.Add(tab.NewView(ViewKind.Ribbon, Me))
            Next
            ResumeLayout(False)
            ShowSelected()
        End Sub

        Friend Sub RebuildQat()
            For Each c In m_QatBar.Controls.Cast(Of Control).ToArray()
                c.Dispose()
            Next
            For Each it In m_Qat.Items
                m_QatBar.Controls.Add(it.NewView(ViewKind.Qat, Me))
            Next
            m_QatBar.Visible = m_Qat.Items.Count > 0
            m_QatBar.Enabled = m_Qat.Enabled
            PerformLayout()
        End Sub

        Friend ReadOnly Property SelectedTab As RibbonItem
            Get
                Return m_Selected
            End Get
        End Property

        Friend Sub SelectTab(tab As RibbonItem)
            m_Selected = tab
            ShowSelected()
        End Sub

        ''' <summary>Shows the chosen tab's groups (the first visible tab when the chosen one is hidden).</summary>
        Friend Sub ShowSelected()
            If m_Selected Is Nothing OrElse Not m_Selected.Visible OrElse Not Tabs.Contains(m_Selected) Then
                m_Selected = Tabs.FirstOrDefault(Function(t) t.Visible)
            End If
            For Each kv In m_Bodies
                kv.Value.Visible = kv.Key Is m_Selected AndAlso Not m_Minimized
                kv.Value.Enabled = kv.Key.Enabled
            Next
            For Each h As Control In m_Headers.Controls
                h.Invalidate()
            Next
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            If m_Qat Is Nothing Then Return
            Dim y = 0
            Dim qatShown = m_Qat.Items.Count > 0
            If qatShown AndAlso Not m_Qat.BelowRibbon Then m_QatBar.SetBounds(0, y, Width, QatH) : y += QatH
            m_Headers.SetBounds(0, y, Width, HeaderH)
            y += HeaderH
            For Each body In m_Bodies.Values
                body.SetBounds(0, y, Width, BodyH)
            Next
            If Not m_Minimized Then y += BodyH
            If qatShown AndAlso m_Qat.BelowRibbon Then m_QatBar.SetBounds(0, y, Width, QatH) : y += QatH
            If Height <> y + 1 Then Height = y + 1
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, Height - 1, Width, Height - 1)
        End Sub

        ''' <summary>Right-click menu: add to or remove from the quick-access bar, move the bar, minimise.</summary>
        Private Sub Menu_Opening(sender As Object, e As CancelEventArgs)
            Menu.Items.Clear()
            Dim src = Menu.SourceControl
            While src IsNot Nothing AndAlso Not TypeOf src.Tag Is RibbonItem
                src = src.Parent
            End While
            Dim item = TryCast(src?.Tag, RibbonItem)
            If item IsNot Nothing AndAlso src.Parent Is m_QatBar Then
                Menu.Items.Add("クイック アクセス ツール バーから削除", Nothing, Sub() m_Qat.Items.Remove(item))
            ElseIf item IsNot Nothing AndAlso Not TypeOf item Is RibbonTab AndAlso Not TypeOf item Is RibbonGroup AndAlso Not m_Qat.Items.Contains(item) Then
                Menu.Items.Add("クイック アクセス ツール バーに追加", Nothing, Sub() m_Qat.Items.Add(item))
            End If
            Menu.Items.Add(If(m_Qat.BelowRibbon, "クイック アクセス ツール バーをリボンの上に表示", "クイック アクセス ツール バーをリボンの下に表示"),
                           Nothing, Sub() m_Qat.BelowRibbon = Not m_Qat.BelowRibbon)
            Dim mini = New ToolStripMenuItem("リボンを最小化", Nothing, Sub() Minimized = Not Minimized) With {.Checked = m_Minimized}
            Menu.Items.Add(mini)
            e.Cancel = False
        End Sub
    End Class

End Namespace

' MainClass.vb imports this namespace (an older name of the ribbon's namespace) but uses nothing
' from it; this one public type keeps that Imports valid without a warning.
Namespace C1.Win.C1Ribbon
    Public Module C1RibbonNamespace
    End Module
End Namespace
