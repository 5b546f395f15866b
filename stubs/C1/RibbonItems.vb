' Stand-in for the C1 ribbon library (namespace C1.Win.Ribbon): the ribbon items and the status bar.
' Each item keeps the WinForms controls that show it (on the ribbon, the quick-access bar or the
' status bar) and brings them up to date whenever one of its properties changes.

Namespace C1.Win.Ribbon

    Friend Enum ViewKind
        Ribbon
        Bar
        Qat
    End Enum

    Friend Interface IItemView
        Sub Sync()
    End Interface

    Public Class RibbonItem
        Private m_Text As String = ""
        Private m_Visible As Boolean = True
        Private m_Enabled As Boolean = True
        Private ReadOnly m_Pictures As New Dictionary(Of Integer, Image)
        Friend ReadOnly Views As New List(Of Control)

        Public Property Name As String
        ''' <summary>
        ''' ToolTip is only stored here: no view reads it, so nothing appears when the pointer rests
        ''' on an item, whereas the library shows this text as the item's tool tip.
        ''' </summary>
        Public Property ToolTip As String
        Public Property TextImageRelation As TextImageRelation
        Public ReadOnly Property IconSet As New List(Of C1.Framework.C1BitmapIcon)

        Public Property Text As String
            Get
                Return m_Text
            End Get
            Set(value As String)
                m_Text = If(value, "")
                Changed()
            End Set
        End Property

        Public Property Visible As Boolean
            Get
                Return m_Visible
            End Get
            Set(value As Boolean)
                m_Visible = value
                Changed()
            End Set
        End Property

        Public Property Enabled As Boolean
            Get
                Return m_Enabled
            End Get
            Set(value As Boolean)
                m_Enabled = value
                Changed()
            End Set
        End Property

        ''' <summary>The first bitmap of IconSet, scaled to size x size (Nothing when there is none).</summary>
        Friend Function Picture(size As Integer) As Image
            If Not m_Pictures.ContainsKey(size) Then
                Dim src = IconSet.Select(Function(i) i.Image).FirstOrDefault(Function(i) i IsNot Nothing)
                m_Pictures(size) = If(src Is Nothing, Nothing, New Bitmap(src, size, size))
            End If
            Return m_Pictures(size)
        End Function

        Friend ReadOnly Property IsLarge As Boolean
            Get
                Return TextImageRelation <> TextImageRelation.ImageBeforeText
            End Get
        End Property

        ''' <summary>A new control showing this item; the quick-access bar shows every item as a button.</summary>
        Friend Function NewView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Dim v = If(kind = ViewKind.Qat, New ItemButton(Me, False), CreateView(kind, ribbon))
            v.Tag = Me
            If ribbon IsNot Nothing Then
                v.ContextMenuStrip = ribbon.Menu
                For Each c As Control In v.Controls
                    c.ContextMenuStrip = ribbon.Menu
                Next
            End If
            Views.Add(v)
            AddHandler v.Disposed, Sub() Views.Remove(v)
            v.Visible = m_Visible
            v.Enabled = m_Enabled
            DirectCast(v, IItemView).Sync()
            Return v
        End Function

        Friend Overridable Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemLabel(Me)
        End Function

        ''' <summary>The text of the item's button on the quick-access bar.</summary>
        Friend Overridable ReadOnly Property ButtonText As String
            Get
                Return m_Text
            End Get
        End Property

        ''' <summary>What a click on the item's quick-access button does.</summary>
        Friend Overridable Sub PerformClick(source As Control)
        End Sub

        Protected Sub Changed()
            For Each v In Views.ToArray()
                v.Visible = m_Visible
                v.Enabled = m_Enabled
                DirectCast(v, IItemView).Sync()
                v.Parent?.PerformLayout()
            Next
        End Sub
    End Class

    Public Class RibbonButton
        Inherits RibbonItem
        Public Event Click As EventHandler

        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemButton(Me, kind = ViewKind.Ribbon AndAlso IsLarge)
        End Function

        Friend Overrides Sub PerformClick(source As Control)
            RaiseEvent Click(Me, EventArgs.Empty)
        End Sub
    End Class

    ''' <summary>A click flips Pressed, then raises Click.</summary>
    Public Class RibbonToggleButton
        Inherits RibbonButton
        Private m_Pressed As Boolean

        Public Property Pressed As Boolean
            Get
                Return m_Pressed
            End Get
            Set(value As Boolean)
                m_Pressed = value
                Changed()
            End Set
        End Property

        Friend Overrides Sub PerformClick(source As Control)
            Pressed = Not Pressed
            MyBase.PerformClick(source)
        End Sub
    End Class

    Public Class RibbonCheckBox
        Inherits RibbonItem
        Private m_Checked As Boolean
        Public Event CheckedChanged As EventHandler

        Public Property Checked As Boolean
            Get
                Return m_Checked
            End Get
            Set(value As Boolean)
                If value = m_Checked Then Return
                m_Checked = value
                Changed()
                RaiseEvent CheckedChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemCheck(Me)
        End Function

        Friend Overrides Sub PerformClick(source As Control)
            Checked = Not Checked
        End Sub
    End Class

    ''' <summary>A label, and a box showing Text that drops down the entries (Items); choosing one
    ''' sets SelectedItem (raising SelectedIndexChanged when it changes), then clicks that entry.</summary>
    Public Class RibbonComboBox
        Inherits RibbonItem
        Private m_Selected As RibbonItem
        Private m_Label As String = ""
        Private m_TextAreaWidth As Integer = 100
        Public Event SelectedIndexChanged As EventHandler

        Public Sub New()
            Items = New RibbonItemCollection(Nothing)
        End Sub

        Public ReadOnly Property Items As RibbonItemCollection
        Public Property DropDownStyle As RibbonComboBoxStyle

        Public Property Label As String
            Get
                Return m_Label
            End Get
            Set(value As String)
                m_Label = If(value, "")
                Changed()
            End Set
        End Property

        Public Property TextAreaWidth As Integer
            Get
                Return m_TextAreaWidth
            End Get
            Set(value As Integer)
                m_TextAreaWidth = value
                Changed()
            End Set
        End Property

        Public Property SelectedItem As RibbonItem
            Get
                Return m_Selected
            End Get
            Set(value As RibbonItem)
                If value Is m_Selected Then Return
                m_Selected = value
                Text = If(value?.Text, "")
                RaiseEvent SelectedIndexChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Sub Choose(entry As RibbonItem)
            SelectedItem = entry
            entry.PerformClick(Nothing)
        End Sub

        ''' <summary>Drops the visible entries down under the given control.</summary>
        Friend Sub ShowDropDown(anchor As Control)
            Dim menu As New ContextMenuStrip With {.Font = anchor.Font}
            For Each entry In Items.Where(Function(it) it.Visible)
                Dim chosen = entry
                Dim mi As New ToolStripMenuItem(If(entry.Text = "", " ", entry.Text), entry.Picture(16), Sub() Choose(chosen))
                mi.Checked = entry Is m_Selected
                mi.Enabled = entry.Enabled
                menu.Items.Add(mi)
            Next
            AddHandler menu.Closed, Sub() anchor.BeginInvoke(New Action(AddressOf menu.Dispose))
            menu.Show(anchor, 0, anchor.Height)
        End Sub

        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemCombo(Me)
        End Function

        Friend Overrides Sub PerformClick(source As Control)
            If source IsNot Nothing Then ShowDropDown(source)
        End Sub

        Friend Overrides ReadOnly Property ButtonText As String
            Get
                Return m_Label
            End Get
        End Property
    End Class

    Public Class RibbonTrackBar
        Inherits RibbonItem
        Private m_Minimum As Integer = 0
        Private m_Maximum As Integer = 10
        Private m_Value As Integer
        Public Event ValueChanged As EventHandler

        Public Property Minimum As Integer
            Get
                Return m_Minimum
            End Get
            Set(value As Integer)
                m_Minimum = value
                Changed()
            End Set
        End Property

        Public Property Maximum As Integer
            Get
                Return m_Maximum
            End Get
            Set(value As Integer)
                m_Maximum = value
                Changed()
            End Set
        End Property

        ''' <summary>Kept within Minimum..Maximum; a change raises ValueChanged.</summary>
        Public Property Value As Integer
            Get
                Return m_Value
            End Get
            Set(value As Integer)
                value = Math.Max(m_Minimum, Math.Min(m_Maximum, value))
                If value = m_Value Then Return
                m_Value = value
                Changed()
                RaiseEvent ValueChanged(Me, EventArgs.Empty)
            End Set
        End Property

        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemTrack(Me)
        End Function
    End Class

    Public Class RibbonLabel
        Inherits RibbonItem
    End Class

    Public Class RibbonSeparator
        Inherits RibbonItem
        Friend Overrides Function CreateView(kind As ViewKind, ribbon As C1Ribbon) As Control
            Return New ItemSeparator()
        End Function
    End Class

    ''' <summary>The status bar: LeftPaneItems from the left, RightPaneItems from the right.</summary>
    Public Class C1StatusBar
        Inherits Control
        Implements ISupportInitialize
        Private m_Init, m_Built As Boolean

        Public Sub New()
            LeftPaneItems = New RibbonItemCollection(Sub() If m_Built Then Rebuild())
            RightPaneItems = New RibbonItemCollection(Sub() If m_Built Then Rebuild())
            SetStyle(ControlStyles.ResizeRedraw, True)
            Dock = DockStyle.Bottom
            Height = 24
        End Sub

        Public ReadOnly Property LeftPaneItems As RibbonItemCollection
        Public ReadOnly Property RightPaneItems As RibbonItemCollection
        Public ReadOnly Property ToolTipSettings As New ToolTipSettings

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

        Private Sub Rebuild()
            If m_Init Then Return
            m_Built = True
            For Each c In Controls.Cast(Of Control).ToArray()
                c.Dispose()
            Next
            For Each it In LeftPaneItems.Concat(RightPaneItems)
                Controls.Add(it.NewView(ViewKind.Bar, Nothing))
            Next
            PerformLayout()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x = 2
            For Each it In LeftPaneItems.Where(Function(i) i.Visible)
                For Each v In it.Views.Where(Function(c) c.Parent Is Me)
                    v.SetBounds(x, (Height - v.Height) \ 2, v.Width, If(TypeOf v Is ItemSeparator, Height - 6, v.Height))
                    x += v.Width + 2
                Next
            Next
            x = Width - 2
            For Each it In RightPaneItems.Reverse().Where(Function(i) i.Visible)
                For Each v In it.Views.Where(Function(c) c.Parent Is Me)
                    x -= v.Width
                    v.SetBounds(x, (Height - v.Height) \ 2, v.Width, If(TypeOf v Is ItemSeparator, Height - 6, v.Height))
                    x -= 2
                Next
            Next
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 0, 0, Width, 0)
        End Sub
    End Class

    ' ---- The controls that show items ----

    Friend Module ItemMetrics
        Public Const RowH As Integer = 22
        Public Const ContentH As Integer = RowH * 3

        Public Function TextWidth(text As String, font As Font) As Integer
            Return TextRenderer.MeasureText(If(text = "", " ", text), font).Width
        End Function
    End Module

    ''' <summary>A button, a toggle button (shaded while pressed) or any item on the quick-access bar.</summary>
    Friend Class ItemButton
        Inherits Button
        Implements IItemView
        Private ReadOnly m_Item As RibbonItem
        Private ReadOnly m_Large As Boolean

        Public Sub New(item As RibbonItem, large As Boolean)
            m_Item = item
            m_Large = large
            FlatStyle = FlatStyle.Flat
            UseVisualStyleBackColor = False
            Margin = Padding.Empty
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            Text = m_Item.ButtonText
            Image = m_Item.Picture(If(m_Large, 32, 16))
            TextImageRelation = If(Not m_Large, System.Windows.Forms.TextImageRelation.ImageBeforeText,
                                   If(m_Item.TextImageRelation = C1.Win.Ribbon.TextImageRelation.TextAboveImage,
                                      System.Windows.Forms.TextImageRelation.TextAboveImage, System.Windows.Forms.TextImageRelation.ImageAboveText))
            Dim tw = TextWidth(Text, Font)
            Size = If(m_Large, New Size(Math.Max(tw + 10, 44), ContentH), New Size(tw + If(Image Is Nothing, 10, 28), RowH))
            Dim pressed = TypeOf m_Item Is RibbonToggleButton AndAlso DirectCast(m_Item, RibbonToggleButton).Pressed
            BackColor = If(pressed, Color.FromArgb(197, 222, 245), Color.Transparent)
            FlatAppearance.BorderSize = If(pressed, 1, 0)
            FlatAppearance.BorderColor = Color.FromArgb(120, 160, 200)
        End Sub

        Protected Overrides Sub OnClick(e As EventArgs)
            MyBase.OnClick(e)
            m_Item.PerformClick(Me)
        End Sub
    End Class

    Friend Class ItemCheck
        Inherits CheckBox
        Implements IItemView
        Private ReadOnly m_Item As RibbonCheckBox

        Public Sub New(item As RibbonCheckBox)
            m_Item = item
            Margin = Padding.Empty
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            Text = m_Item.Text
            Checked = m_Item.Checked
            Size = New Size(TextWidth(Text, Font) + 24, RowH)
        End Sub

        Protected Overrides Sub OnCheckedChanged(e As EventArgs)
            MyBase.OnCheckedChanged(e)
            m_Item.Checked = Checked
        End Sub
    End Class

    Friend Class ItemCombo
        Inherits Panel
        Implements IItemView
        Private ReadOnly m_Item As RibbonComboBox
        Private ReadOnly m_Label As New Label With {.TextAlign = ContentAlignment.MiddleLeft}
        Private ReadOnly m_Box As New Button With {.FlatStyle = FlatStyle.Flat, .TextAlign = ContentAlignment.MiddleLeft, .BackColor = Color.White, .ForeColor = Color.Black}

        Public Sub New(item As RibbonComboBox)
            m_Item = item
            Margin = Padding.Empty
            Controls.Add(m_Label)
            Controls.Add(m_Box)
            AddHandler m_Box.Click, Sub() m_Item.ShowDropDown(m_Box)
            AddHandler m_Box.Paint, AddressOf Box_Paint
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            m_Label.Text = m_Item.Label
            m_Label.Width = If(m_Item.Label = "", 0, TextWidth(m_Item.Label, Font) + 4)
            m_Box.Text = m_Item.Text
            m_Box.Image = m_Item.SelectedItem?.Picture(16)
            m_Box.TextImageRelation = System.Windows.Forms.TextImageRelation.ImageBeforeText
            m_Label.SetBounds(0, 0, m_Label.Width, RowH)
            m_Box.SetBounds(m_Label.Width, 1, m_Item.TextAreaWidth + 20, RowH - 2)
            Size = New Size(m_Box.Right + 2, RowH)
        End Sub

        ''' <summary>The drop-down arrow at the right of the box.</summary>
        Private Sub Box_Paint(sender As Object, e As PaintEventArgs)
            Dim x = m_Box.Width - 12, y = m_Box.Height \ 2 - 2
            e.Graphics.FillPolygon(Brushes.Black, {New Point(x, y), New Point(x + 7, y), New Point(x + 3, y + 4)})
        End Sub
    End Class

    Friend Class ItemTrack
        Inherits TrackBar
        Implements IItemView
        Private ReadOnly m_Item As RibbonTrackBar

        Public Sub New(item As RibbonTrackBar)
            m_Item = item
            AutoSize = False
            TickStyle = TickStyle.None
            Margin = Padding.Empty
            Size = New Size(120, RowH)
            ' Mono's TrackBar raises ValueChanged without calling OnValueChanged.
            AddHandler ValueChanged, Sub() m_Item.Value = Value
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            SetRange(m_Item.Minimum, m_Item.Maximum)
            Value = Math.Max(Minimum, Math.Min(Maximum, m_Item.Value))
        End Sub
    End Class

    Friend Class ItemLabel
        Inherits Label
        Implements IItemView
        Private ReadOnly m_Item As RibbonItem

        Public Sub New(item As RibbonItem)
            m_Item = item
            TextAlign = ContentAlignment.MiddleLeft
            Margin = Padding.Empty
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            Text = m_Item.Text
            Size = New Size(TextWidth(Text, Font) + 4, RowH)
        End Sub
    End Class

    Friend Class ItemSeparator
        Inherits Control
        Implements IItemView

        Public Sub New()
            Size = New Size(7, ContentH)
        End Sub

        Public Sub Sync() Implements IItemView.Sync
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            e.Graphics.DrawLine(SystemPens.ControlDark, 3, 2, 3, Height - 3)
        End Sub
    End Class

    ''' <summary>A tab's header: a click shows its groups, a double click minimises or restores the ribbon.</summary>
    Friend Class TabHeader
        Inherits Label
        Implements IItemView
        Private ReadOnly m_Tab As RibbonTab
        Private ReadOnly Ribbon As C1Ribbon

        Public Sub New(tab As RibbonTab, ribbon As C1Ribbon)
            m_Tab = tab
            Me.Ribbon = ribbon
            AutoSize = True
            Padding = New Padding(10, 4, 10, 4)
            Margin = New Padding(0, 2, 0, 0)
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            Text = m_Tab.Text
            Ribbon?.ShowSelected()
        End Sub

        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            MyBase.OnMouseDown(e)
            If e.Button <> MouseButtons.Left OrElse Ribbon Is Nothing Then Return
            If e.Clicks >= 2 Then
                Ribbon.Minimized = Not Ribbon.Minimized
            Else
                Ribbon.SelectTab(m_Tab)
            End If
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If Ribbon IsNot Nothing AndAlso Ribbon.SelectedTab Is m_Tab Then
                e.Graphics.FillRectangle(Brushes.White, ClientRectangle)
                e.Graphics.DrawRectangle(SystemPens.ControlDark, 0, 0, Width - 1, Height)
                TextRenderer.DrawText(e.Graphics, Text, Font, ClientRectangle, Color.Black, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            Else
                MyBase.OnPaint(e)
            End If
        End Sub
    End Class

    ''' <summary>A group: its items in columns of up to three rows (a large button or a separator takes a
    ''' whole column), with the group's text along the bottom.</summary>
    Friend Class GroupPanel
        Inherits Control
        Implements IItemView
        Public Const PanelH As Integer = ContentH + 24
        Private ReadOnly m_Group As RibbonGroup

        Public Sub New(group As RibbonGroup, ribbon As C1Ribbon)
            m_Group = group
            SetStyle(ControlStyles.ResizeRedraw, True)
            Height = PanelH
            Margin = New Padding(0, 2, 0, 0)
            For Each it In group.Items
                Controls.Add(it.NewView(ViewKind.Ribbon, ribbon))
            Next
        End Sub

        Public Sub Sync() Implements IItemView.Sync
            Invalidate()
        End Sub

        Protected Overrides Sub OnLayout(e As LayoutEventArgs)
            MyBase.OnLayout(e)
            Dim x = 4, y = 2, colW = 0
            For Each c As Control In Controls
                If Not DirectCast(c.Tag, RibbonItem).Visible Then Continue For
                If colW > 0 AndAlso y + c.Height > ContentH + 2 Then
                    x += colW + 2 : y = 2 : colW = 0
                End If
                c.Location = New Point(x, y)
                y += c.Height
                colW = Math.Max(colW, c.Width)
            Next
            Dim w = Math.Max(x + colW + 6, TextWidth(m_Group.Text, Font) + 12)
            If Width <> w Then Width = w
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            Dim r As New Rectangle(0, ContentH + 4, Width - 1, PanelH - ContentH - 4)
            TextRenderer.DrawText(e.Graphics, m_Group.Text, Font, r, SystemColors.GrayText, TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
            e.Graphics.DrawLine(SystemPens.ControlDark, Width - 1, 4, Width - 1, PanelH - 4)
        End Sub
    End Class

End Namespace
