' Stand-in for GrapeCity.Win.ElTabelleSheet (the spreadsheet grid): the Sheet control. The sheet keeps
' its cells itself and shows them through a DataGridView in virtual mode.
Imports System.ComponentModel
Imports GrapeCity.Win.ElTabelleSheet.Editors

Namespace GrapeCity.Win.ElTabelleSheet

    Public Class Sheet
        Inherits UserControl
        Implements ISupportInitialize

        Friend Const BoxSize As Integer = 13
        Friend ReadOnly Grid As SheetGrid
        Friend ReadOnly Layouts As New List(Of ColumnLayout)
        ''' <summary>One array of cells per row.</summary>
        Friend ReadOnly Cells As New List(Of CellInfo())
        Private _redraw As Boolean = True
        Private _entering As Boolean

        Public Event EnteredCell(sender As Object, e As EventArgs)
        Public Event ValueChanged(sender As Object, e As ValueChangedEventArgs)
        Public Event CellNotify(sender As Object, e As CellNotifyEventArgs)
        Public Event CellClick(sender As Object, e As ClickEventArgs)
        Public Event EnterEdit(sender As Object, e As EnterEditEventArgs)
        Public Event LeaveEdit(sender As Object, e As LeaveEditEventArgs)
        Public Event RowInserted(sender As Object, e As RowInsertedEventArgs)
        Public Event RowRemoved(sender As Object, e As RowRemovedEventArgs)

        Public Sub New()
            Grid = New SheetGrid(Me)
            ColumnHeaders = New ColumnHeaders(Me)
            RowHeaders = New RowHeaders(Me)
            Controls.Add(Grid)
        End Sub

        Public ReadOnly Property ColumnHeaders As ColumnHeaders
        Public ReadOnly Property RowHeaders As RowHeaders
        ''' <summary>A protected sheet takes no typing; check boxes and buttons still work.</summary>
        Public Property Protect As Boolean
        ''' <summary>The range CellLock, CellBackColor and ValueBlock act on.</summary>
        Public Property CellRange As New Range(0, 0, 0, 0)

        ''' <summary>Lays the sheet out anew: columns, headers and rows, all cells empty.</summary>
        Public WriteOnly Property Data As SheetData
            Set(value As SheetData)
                Grid.Rows.Clear()
                Cells.Clear()
                Grid.Columns.Clear()
                Layouts.Clear()
                For Each c In value.Columns
                    Layouts.Add(c)
                    Grid.Columns.Add(New DataGridViewTextBoxColumn With {.HeaderText = c.Caption, .Width = c.Width, .Visible = Not c.Hidden,
                                                                         .SortMode = DataGridViewColumnSortMode.NotSortable})
                Next
                ColumnHeaders.Visible = value.ColumnHeader
                RowHeaders.Visible = value.RowHeaderWidth > 0
                If value.RowHeaderWidth > 0 Then Grid.RowHeadersWidth = value.RowHeaderWidth
                FitHeaderHeight()
                MaxRows = value.Rows
            End Set
        End Property

        Default Public ReadOnly Property Item(column As Integer, row As Integer) As Cell
            Get
                Return New Cell(Me, column, row)
            End Get
        End Property

        Public ReadOnly Property Columns(index As Integer) As Column
            Get
                Return New Column(Me, index)
            End Get
        End Property

        Public ReadOnly Property Rows(index As Integer) As Row
            Get
                Return New Row(Me, index)
            End Get
        End Property

        Public ReadOnly Property MaxColumns As Integer
            Get
                Return Layouts.Count
            End Get
        End Property

        Public Property MaxRows As Integer
            Get
                Return Cells.Count
            End Get
            Set(value As Integer)
                If value > Cells.Count Then AddRows(Cells.Count, value - Cells.Count)
                If value < Cells.Count Then DropRows(value, Cells.Count - value)
            End Set
        End Property

        ''' <summary>Off: the sheet is not repainted until it is turned on again.</summary>
        Public Property Redraw As Boolean
            Get
                Return _redraw
            End Get
            Set(value As Boolean)
                _redraw = value
                Repaint()
            End Set
        End Property

        Friend Sub Repaint()
            If _redraw Then Grid.Invalidate()
        End Sub

        ' The last argument of the row methods is not needed: the grid repaints as Redraw says.
        Public Sub InsertRow(row As Integer, count As Integer, redraw As Boolean)
            AddRows(row, count)
            RaiseEvent RowInserted(Me, New RowInsertedEventArgs())
        End Sub

        Public Sub InsertRow(row As Integer, redraw As Boolean)
            InsertRow(row, 1, redraw)
        End Sub

        Public Sub RemoveRow(row As Integer, count As Integer, redraw As Boolean)
            DropRows(row, count)
            RaiseEvent RowRemoved(Me, New RowRemovedEventArgs())
        End Sub

        Public Sub RemoveRow(row As Integer, redraw As Boolean)
            RemoveRow(row, 1, redraw)
        End Sub

        Private Sub AddRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            Cells.InsertRange(row, Enumerable.Range(0, count).Select(Function(i) Layouts.Select(Function(c) New CellInfo()).ToArray()))
            Grid.Rows.Insert(row, count)
        End Sub

        ''' <summary>The grid rows go first, so handlers of the leave events still find their cells.</summary>
        Private Sub DropRows(row As Integer, count As Integer)
            If count <= 0 Then Return
            If count = Grid.Rows.Count Then
                Grid.Rows.Clear()
            Else
                For i = 1 To count
                    Grid.Rows.RemoveAt(row)
                Next
            End If
            Cells.RemoveRange(row, count)
        End Sub

        ''' <summary>Each row of the range becomes one merged cell showing its leftmost cell.</summary>
        Public Sub Merge(range As Range)
            For row = range.TopRow To range.BottomRow
                For col = range.LeftColumn To range.RightColumn
                    Cells(row)(col).MergeLeft = range.LeftColumn
                    Cells(row)(col).MergeRight = range.RightColumn
                Next
            Next
            Repaint()
        End Sub

        Friend Sub SetValue(col As Integer, row As Integer, value As Object)
            Dim info = Cells(row)(col)
            If Object.Equals(info.Value, value) OrElse (info.Value IsNot Nothing AndAlso value IsNot Nothing AndAlso info.Value.ToString() = value.ToString()) Then Return
            info.Value = value
            Repaint()
            RaiseEvent ValueChanged(Me, New ValueChangedEventArgs(New Position(col, row)))
        End Sub

        Private Sub ForRange(action As Action(Of CellInfo))
            Dim r = CellRange
            For row = r.TopRow To r.BottomRow
                For col = r.LeftColumn To r.RightColumn
                    action(Cells(row)(col))
                Next
            Next
            Repaint()
        End Sub

        Public WriteOnly Property CellLock As Boolean
            Set(value As Boolean)
                ForRange(Sub(c) c.Lock = value)
            End Set
        End Property

        Public WriteOnly Property CellBackColor As Color
            Set(value As Color)
                ForRange(Sub(c) c.BackColor = value)
            End Set
        End Property

        ''' <summary>Writes the rows of values over CellRange from its top left cell.</summary>
        Public WriteOnly Property ValueBlock As Object()()
            Set(value As Object()())
                ' Handlers of ValueChanged may move CellRange while the block is written.
                Dim r = CellRange
                For i = 0 To Math.Min(value.Length, r.BottomRow - r.TopRow + 1) - 1
                    For j = 0 To Math.Min(value(i).Length, r.RightColumn - r.LeftColumn + 1) - 1
                        SetValue(r.LeftColumn + j, r.TopRow + i, value(i)(j))
                    Next
                Next
            End Set
        End Property

        ''' <summary>The selection as rectangles; hidden cells, which cannot be selected, join the blocks around them.</summary>
        Public Function GetBlocks() As Range()
            Dim sel As New HashSet(Of Point)(Grid.SelectedCells.Cast(Of DataGridViewCell).Select(Function(c) New Point(c.ColumnIndex, c.RowIndex)))
            Dim inBlock = Function(x As Integer, y As Integer) x < MaxColumns AndAlso y < MaxRows AndAlso
                              (sel.Contains(New Point(x, y)) OrElse Not Grid.Columns(x).Visible OrElse Not Grid.Rows(y).Visible)
            Dim blocks As New List(Of Range)
            For Each p In sel.OrderBy(Function(q) q.Y).ThenBy(Function(q) q.X).ToList()
                If Not sel.Contains(p) Then Continue For
                Dim right = p.X
                Dim bottom = p.Y
                While inBlock(right + 1, p.Y)
                    right += 1
                End While
                While Enumerable.Range(p.X, right - p.X + 1).All(Function(x) inBlock(x, bottom + 1))
                    bottom += 1
                End While
                For y = p.Y To bottom
                    For x = p.X To right
                        sel.Remove(New Point(x, y))
                    Next
                Next
                blocks.Add(New Range(p.X, p.Y, right, bottom) With {.RangeStyle = If(p.X = 0 AndAlso right = MaxColumns - 1, RangeStyle.Row, RangeStyle.Block)})
            Next
            Return blocks.ToArray()
        End Function

        Public Sub UIClearAllSelection()
            Grid.ClearSelection()
        End Sub

        ''' <summary>The current cell; (-1, -1) when there is none.</summary>
        Public ReadOnly Property ActivePosition As Position
            Get
                Return New Position(Grid.CurrentCellAddress.X, Grid.CurrentCellAddress.Y)
            End Get
        End Property

        Public ReadOnly Property ActiveCell As Cell
            Get
                Return If(Grid.CurrentCell Is Nothing, Nothing, Item(Grid.CurrentCellAddress.X, Grid.CurrentCellAddress.Y))
            End Get
        End Property

        ''' <summary>The current cell; setting it moves the current cell.</summary>
        Public Property CellPosition As Position
            Get
                Return ActivePosition
            End Get
            Set(value As Position)
                Grid.CurrentCell = Grid(value.Column, value.Row)
            End Set
        End Property

        Public ReadOnly Property CellEditor As Editor
            Get
                Return ActiveCell.Editor
            End Get
        End Property

        Public ReadOnly Property CellValue As Object
            Get
                Return ActiveCell.Value
            End Get
        End Property

        Public ReadOnly Property CellText As String
            Get
                Return ActiveCell.Text
            End Get
        End Property

        ''' <summary>True starts typing in the current cell; False ends it and keeps what was typed.</summary>
        Public Property EditState As Boolean
            Get
                Return Grid.IsCurrentCellInEditMode
            End Get
            Set(value As Boolean)
                If Not value Then
                    Grid.EndEdit()
                ElseIf Not _entering Then
                    Grid.BeginEdit(True)
                End If
            End Set
        End Property

        ' What the grid reports, raised as the sheet's events.

        Friend Sub Notify(name As CellNotifyEvents, col As Integer, row As Integer)
            RaiseEvent CellNotify(Me, New CellNotifyEventArgs(name, New Position(col, row)))
        End Sub

        Friend Sub OnEnteredCell()
            RaiseEvent EnteredCell(Me, EventArgs.Empty)
        End Sub

        Friend Sub OnCellClick(col As Integer, row As Integer)
            RaiseEvent CellClick(Me, New ClickEventArgs(col, row))
            Dim cell = Item(col, row)
            If Not cell.Enabled Then Return
            If TypeOf cell.Editor Is CheckBoxEditor AndAlso Not cell.Lock Then
                cell.Value = If(CheckBoxEditor.Checked(cell.Value), 0, 1)
                Notify(CellNotifyEvents.ClickForCheckBox, col, row)
            ElseIf TypeOf cell.Editor Is ButtonEditor Then
                Notify(CellNotifyEvents.ClickForButton, col, row)
            End If
        End Sub

        ''' <summary>Whether the cell takes typing; raises EnterEdit when it does.</summary>
        Friend Function OnEnterEdit(col As Integer, row As Integer) As Boolean
            Dim cell = Item(col, row)
            If Protect OrElse cell.Lock OrElse Not cell.Enabled OrElse Not cell.Editor.Typing Then Return False
            ' EnterEdit handlers set EditState True again: the edit is starting already.
            _entering = True
            Try
                RaiseEvent EnterEdit(Me, New EnterEditEventArgs())
            Finally
                _entering = False
            End Try
            Return True
        End Function

        Friend Sub OnLeaveEdit()
            RaiseEvent LeaveEdit(Me, New LeaveEditEventArgs())
        End Sub

        Friend Sub OnGridKeyDown(e As KeyEventArgs)
            OnKeyDown(e)
        End Sub

        ''' <summary>The header is as high as its caption with the most lines needs.</summary>
        Friend Sub FitHeaderHeight()
            Dim lines = Grid.Columns.Cast(Of DataGridViewColumn).Select(Function(c) c.HeaderText.Split(ControlChars.Lf).Length).DefaultIfEmpty(1).Max()
            Grid.ColumnHeadersHeight = lines * Grid.Font.Height + 8
        End Sub

        Protected Overrides Sub OnFontChanged(e As EventArgs)
            MyBase.OnFontChanged(e)
            FitHeaderHeight()
        End Sub

        Protected Overrides Sub OnContextMenuStripChanged(e As EventArgs)
            MyBase.OnContextMenuStripChanged(e)
            Grid.ContextMenuStrip = ContextMenuStrip
        End Sub

        ''' <summary>Mono's DrawToBitmap paints no child controls, so the sheet paints its grid under it.</summary>
        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            MyBase.OnPaint(e)
            If Grid.Width <= 0 OrElse Grid.Height <= 0 Then Return
            Using b As New Bitmap(Grid.Width, Grid.Height)
                Grid.DrawToBitmap(b, New Rectangle(0, 0, Grid.Width, Grid.Height))
                e.Graphics.DrawImage(b, Grid.Location)
            End Using
        End Sub

        Protected Overrides Sub OnGotFocus(e As EventArgs)
            MyBase.OnGotFocus(e)
            Grid.Focus()
        End Sub

        Public Sub BeginInit() Implements ISupportInitialize.BeginInit
        End Sub

        Public Sub EndInit() Implements ISupportInitialize.EndInit
        End Sub
    End Class

    ''' <summary>The DataGridView under a sheet: paints the sheet's cells and hands user actions to it.</summary>
    Friend Class SheetGrid
        Inherits DataGridView

        Private ReadOnly _sheet As Sheet

        Public Sub New(sheet As Sheet)
            _sheet = sheet
            Dock = DockStyle.Fill
            VirtualMode = True
            AllowUserToAddRows = False
            AllowUserToDeleteRows = False
            AllowUserToResizeRows = False
            ClipboardCopyMode = DataGridViewClipboardCopyMode.Disable
            ColumnHeadersHeightSizeMode = DataGridViewColumnHeadersHeightSizeMode.DisableResizing
            BackgroundColor = SystemColors.Window
            EditMode = DataGridViewEditMode.EditOnKeystrokeOrF2
        End Sub

        Protected Overrides Sub OnPaint(e As PaintEventArgs)
            If _sheet.Redraw Then MyBase.OnPaint(e)
        End Sub

        Private Function Known(e As DataGridViewCellEventArgs) As Boolean
            Return e.ColumnIndex >= 0 AndAlso e.RowIndex >= 0 AndAlso e.RowIndex < _sheet.MaxRows
        End Function

        Protected Overrides Sub OnCellValueNeeded(e As DataGridViewCellValueEventArgs)
            If e.RowIndex < _sheet.MaxRows Then e.Value = _sheet(e.ColumnIndex, e.RowIndex).Text
        End Sub

        Protected Overrides Sub OnCellValuePushed(e As DataGridViewCellValueEventArgs)
            _sheet(e.ColumnIndex, e.RowIndex).Text = Convert.ToString(e.Value)
        End Sub

        Private Shared Function AlignOf(info As CellInfo, editor As Editor) As (h As Integer, v As Integer)
            Return (If(info.AlignH, If(TypeOf editor Is NumberEditor, AlignHorizontal.Right, AlignHorizontal.Left)), If(info.AlignV, AlignVertical.Center))
        End Function

        Protected Overrides Sub OnCellFormatting(e As DataGridViewCellFormattingEventArgs)
            MyBase.OnCellFormatting(e)
            If e.ColumnIndex < 0 OrElse e.RowIndex < 0 OrElse e.RowIndex >= _sheet.MaxRows Then Return
            Dim cell = _sheet(e.ColumnIndex, e.RowIndex)
            Dim info = _sheet.Cells(e.RowIndex)(e.ColumnIndex)
            e.CellStyle.BackColor = cell.BackColor
            e.CellStyle.Font = cell.Font
            If Not info.Enabled Then e.CellStyle.ForeColor = SystemColors.GrayText
            ' DataGridViewContentAlignment: left, centre, right are 1, 2, 4, shifted 4 bits per row.
            Dim a = AlignOf(info, cell.Editor)
            e.CellStyle.Alignment = CType((1 << a.h) << (4 * a.v), DataGridViewContentAlignment)
        End Sub

        Protected Overrides Sub OnCellPainting(e As DataGridViewCellPaintingEventArgs)
            MyBase.OnCellPainting(e)
            If e.ColumnIndex < 0 OrElse e.RowIndex >= _sheet.MaxRows Then Return
            Dim r = e.CellBounds
            If e.RowIndex < 0 Then
                ' Header captions may hold line breaks.
                e.PaintBackground(e.ClipBounds, False)
                TextRenderer.DrawText(e.Graphics, Columns(e.ColumnIndex).HeaderText, e.CellStyle.Font, r, e.CellStyle.ForeColor,
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
                Return
            End If
            Dim cell = _sheet(e.ColumnIndex, e.RowIndex)
            Dim info = _sheet.Cells(e.RowIndex)(e.ColumnIndex)
            If info.MergeLeft >= 0 Then
                ' Each part of a merged cell paints its share of the leftmost cell's text.
                Dim all = r
                For c = info.MergeLeft To info.MergeRight
                    If c = e.ColumnIndex OrElse Not Columns(c).Visible Then Continue For
                    If c < e.ColumnIndex Then all.X -= Columns(c).Width
                    all.Width += Columns(c).Width
                Next
                Dim anchor = _sheet(info.MergeLeft, e.RowIndex)
                Using back As New SolidBrush(anchor.BackColor), line As New Pen(GridColor)
                    e.Graphics.FillRectangle(back, r)
                    e.Graphics.DrawLine(line, r.Left, r.Bottom - 1, r.Right - 1, r.Bottom - 1)
                    If e.ColumnIndex = info.MergeRight Then e.Graphics.DrawLine(line, r.Right - 1, r.Top, r.Right - 1, r.Bottom - 1)
                End Using
                Dim a = AlignOf(_sheet.Cells(e.RowIndex)(info.MergeLeft), anchor.Editor)
                Dim clip = e.Graphics.Clip
                e.Graphics.SetClip(r)
                TextRenderer.DrawText(e.Graphics, anchor.Text, anchor.Font, all, e.CellStyle.ForeColor, CType(a.h Or (a.v * 4), TextFormatFlags))
                e.Graphics.Clip = clip
                e.Handled = True
            ElseIf TypeOf cell.Editor Is CheckBoxEditor Then
                e.PaintBackground(e.ClipBounds, True)
                Dim text = cell.Text
                Dim box As New Rectangle(If(text = "", r.X + (r.Width - Sheet.BoxSize) \ 2, r.X + 3), r.Y + (r.Height - Sheet.BoxSize) \ 2, Sheet.BoxSize, Sheet.BoxSize)
                Dim look = If(Not info.Enabled, ButtonState.Inactive, If(cell.Lock, ButtonState.Flat, ButtonState.Normal))
                ControlPaint.DrawCheckBox(e.Graphics, box, look Or If(CheckBoxEditor.Checked(info.Value), ButtonState.Checked, ButtonState.Normal))
                Dim selected = (e.State And DataGridViewElementStates.Selected) <> 0
                TextRenderer.DrawText(e.Graphics, text, e.CellStyle.Font, New Rectangle(box.Right + 2, r.Y, r.Right - box.Right - 2, r.Height),
                                      If(selected, e.CellStyle.SelectionForeColor, e.CellStyle.ForeColor), TextFormatFlags.VerticalCenter)
                e.Handled = True
            ElseIf TypeOf cell.Editor Is ButtonEditor Then
                e.PaintBackground(e.ClipBounds, False)
                Dim face = New Rectangle(r.X + 1, r.Y + 1, r.Width - 3, r.Height - 3)
                ControlPaint.DrawButton(e.Graphics, face, If(info.Enabled, ButtonState.Normal, ButtonState.Inactive))
                TextRenderer.DrawText(e.Graphics, cell.Text, e.CellStyle.Font, face, If(info.Enabled, SystemColors.ControlText, SystemColors.GrayText),
                                      TextFormatFlags.HorizontalCenter Or TextFormatFlags.VerticalCenter)
                e.Handled = True
            End If
        End Sub

        Protected Overrides Sub OnCellClick(e As DataGridViewCellEventArgs)
            MyBase.OnCellClick(e)
            If Known(e) Then _sheet.OnCellClick(e.ColumnIndex, e.RowIndex)
        End Sub

        Protected Overrides Sub OnColumnHeaderMouseClick(e As DataGridViewCellMouseEventArgs)
            MyBase.OnColumnHeaderMouseClick(e)
            _sheet.ColumnHeaders.OnHeaderClick(e.ColumnIndex)
        End Sub

        ''' <summary>LeaveCell comes while the cell being left is still the current cell.</summary>
        Protected Overrides Sub OnCellLeave(e As DataGridViewCellEventArgs)
            MyBase.OnCellLeave(e)
            If Not Known(e) Then Return
            If IsCurrentCellInEditMode Then EndEdit()
            _sheet.Notify(CellNotifyEvents.LeaveCell, e.ColumnIndex, e.RowIndex)
        End Sub

        Protected Overrides Sub OnCellEnter(e As DataGridViewCellEventArgs)
            MyBase.OnCellEnter(e)
            If Known(e) Then _sheet.OnEnteredCell()
        End Sub

        Protected Overrides Sub OnCellBeginEdit(e As DataGridViewCellCancelEventArgs)
            MyBase.OnCellBeginEdit(e)
            If Not e.Cancel Then e.Cancel = Not _sheet.OnEnterEdit(e.ColumnIndex, e.RowIndex)
        End Sub

        Protected Overrides Sub OnCellEndEdit(e As DataGridViewCellEventArgs)
            MyBase.OnCellEndEdit(e)
            _sheet.OnLeaveEdit()
        End Sub

        ''' <summary>A right click keeps the selection, which the context menu then acts on.</summary>
        Protected Overrides Sub OnMouseDown(e As MouseEventArgs)
            If e.Button <> MouseButtons.Right Then MyBase.OnMouseDown(e)
        End Sub

        Protected Overrides Sub OnKeyDown(e As KeyEventArgs)
            _sheet.OnGridKeyDown(e)
            If Not e.Handled Then MyBase.OnKeyDown(e)
        End Sub
    End Class

End Namespace
