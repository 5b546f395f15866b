' Stand-in for GrapeCity.Win.ElTabelleSheet (the spreadsheet grid): cells, columns, rows, headers,
' ranges, positions and the event arguments of the sheet.
Imports GrapeCity.Win.ElTabelleSheet.Editors

Namespace GrapeCity.Win.ElTabelleSheet

    Public Enum RangeStyle
        ''' <summary>A rectangle of cells.</summary>
        Block
        ''' <summary>Whole rows: the block spans every column.</summary>
        Row
    End Enum

    Public Enum CellNotifyEvents
        LeaveCell = 0
        ClickForButton = 10
        ClickForCheckBox = 11
    End Enum

    Public Enum AlignHorizontal
        Left
        Center
        Right
    End Enum

    Public Enum AlignVertical
        Top
        Center
        Bottom
    End Enum

    Public Class Position
        Public Sub New(column As Integer, row As Integer)
            Me.Column = column
            Me.Row = row
        End Sub
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Row As Integer
    End Class

    Public Class Range
        Public Sub New(leftColumn As Integer, topRow As Integer, rightColumn As Integer, bottomRow As Integer)
            Me.LeftColumn = leftColumn
            Me.TopRow = topRow
            Me.RightColumn = rightColumn
            Me.BottomRow = bottomRow
        End Sub
        Public ReadOnly Property LeftColumn As Integer
        Public ReadOnly Property TopRow As Integer
        Public ReadOnly Property RightColumn As Integer
        Public ReadOnly Property BottomRow As Integer
        Public Property RangeStyle As RangeStyle = RangeStyle.Block
    End Class

    ''' <summary>What the sheet keeps for one cell; unset editor and lock come from the column.</summary>
    Friend Class CellInfo
        Public Value As Object
        Public Editor As Editor
        Public Lock As Boolean?
        Public Enabled As Boolean = True
        Public BackColor As Color
        Public Font As Font
        Public AlignH As AlignHorizontal?
        Public AlignV As AlignVertical?
        ''' <summary>First and last column of the merged cell this cell belongs to (-1: none).</summary>
        Public MergeLeft As Integer = -1
        Public MergeRight As Integer = -1
    End Class

    ''' <summary>One cell of the sheet, as sheet(column, row).</summary>
    Public Class Cell
        Private ReadOnly _sheet As Sheet
        Private ReadOnly _col As Integer
        Private ReadOnly _row As Integer

        Friend Sub New(sheet As Sheet, column As Integer, row As Integer)
            _sheet = sheet
            _col = column
            _row = row
        End Sub

        Private ReadOnly Property Info As CellInfo
            Get
                Return _sheet.Cells(_row)(_col)
            End Get
        End Property

        Private Sub Change(action As Action(Of CellInfo))
            action(Info)
            _sheet.Repaint()
        End Sub

        Public Property Value As Object
            Get
                Return Info.Value
            End Get
            Set(value As Object)
                _sheet.SetValue(_col, _row, value)
            End Set
        End Property

        ''' <summary>What the cell shows; set, the editor turns the text into the value.</summary>
        Public Property Text As String
            Get
                Return Editor.Show(Info.Value)
            End Get
            Set(value As String)
                _sheet.SetValue(_col, _row, Editor.Parse(value, Info.Value))
            End Set
        End Property

        Public Property Editor As Editor
            Get
                Return If(Info.Editor, _sheet.Layouts(_col).Editor)
            End Get
            Set(value As Editor)
                Change(Sub(i) i.Editor = value)
            End Set
        End Property

        ''' <summary>A locked cell takes no typing and no check box clicks.</summary>
        Public Property Lock As Boolean
            Get
                Return If(Info.Lock, _sheet.Layouts(_col).Lock)
            End Get
            Set(value As Boolean)
                Change(Sub(i) i.Lock = value)
            End Set
        End Property

        ''' <summary>A disabled cell is greyed and takes no input at all.</summary>
        Public Property Enabled As Boolean
            Get
                Return Info.Enabled
            End Get
            Set(value As Boolean)
                Change(Sub(i) i.Enabled = value)
            End Set
        End Property

        Public Property BackColor As Color
            Get
                Return If(Info.BackColor.IsEmpty, _sheet.Grid.DefaultCellStyle.BackColor, Info.BackColor)
            End Get
            Set(value As Color)
                Change(Sub(i) i.BackColor = value)
            End Set
        End Property

        Public Property Font As Font
            Get
                Return If(Info.Font, _sheet.Grid.Font)
            End Get
            Set(value As Font)
                Change(Sub(i) i.Font = value)
            End Set
        End Property

        Public WriteOnly Property AlignHorizontal As AlignHorizontal
            Set(value As AlignHorizontal)
                Change(Sub(i) i.AlignH = value)
            End Set
        End Property

        Public WriteOnly Property AlignVertical As AlignVertical
            Set(value As AlignVertical)
                Change(Sub(i) i.AlignV = value)
            End Set
        End Property
    End Class

    Public Class Column
        Private ReadOnly _sheet As Sheet
        Private ReadOnly _col As Integer

        Friend Sub New(sheet As Sheet, column As Integer)
            _sheet = sheet
            _col = column
        End Sub

        Public Property Width As Integer
            Get
                Return _sheet.Grid.Columns(_col).Width
            End Get
            Set(value As Integer)
                _sheet.Grid.Columns(_col).Width = value
            End Set
        End Property

        Public Property Hidden As Boolean
            Get
                Return Not _sheet.Grid.Columns(_col).Visible
            End Get
            Set(value As Boolean)
                _sheet.Grid.Columns(_col).Visible = Not value
            End Set
        End Property

        ''' <summary>The width the widest shown content of the column needs, header included.</summary>
        Public ReadOnly Property MaxContentWidth As Integer
            Get
                Dim g = _sheet.Grid
                Dim width = TextRenderer.MeasureText(g.Columns(_col).HeaderText, If(g.ColumnHeadersDefaultCellStyle.Font, g.Font)).Width
                For r = 0 To _sheet.MaxRows - 1
                    If Not g.Rows(r).Visible Then Continue For
                    Dim c = _sheet(_col, r)
                    Dim box = If(TypeOf c.Editor Is CheckBoxEditor, Sheet.BoxSize + 4, 0)
                    width = Math.Max(width, TextRenderer.MeasureText(c.Text, c.Font).Width + box)
                Next
                Return width + 6
            End Get
        End Property
    End Class

    Public Class Row
        Private ReadOnly _sheet As Sheet
        Private ReadOnly _row As Integer

        Friend Sub New(sheet As Sheet, row As Integer)
            _sheet = sheet
            _row = row
        End Sub

        Public Property Hidden As Boolean
            Get
                Return Not _sheet.Grid.Rows(_row).Visible
            End Get
            Set(value As Boolean)
                _sheet.Grid.Rows(_row).Visible = Not value
            End Set
        End Property

        Public ReadOnly Property Height As Integer
            Get
                Return _sheet.Grid.Rows(_row).Height
            End Get
        End Property
    End Class

    ''' <summary>The column header: one header row whose captions may hold line breaks.</summary>
    Public Class ColumnHeaders
        Private ReadOnly _sheet As Sheet

        Public Event HeaderClick(sender As Object, e As ClickEventArgs)

        Friend Sub New(sheet As Sheet)
            _sheet = sheet
        End Sub

        Public Property Visible As Boolean
            Get
                Return _sheet.Grid.ColumnHeadersVisible
            End Get
            Set(value As Boolean)
                _sheet.Grid.ColumnHeadersVisible = value
            End Set
        End Property

        ''' <summary>Header rows: the DataGridView underneath has one.</summary>
        Public ReadOnly Property MaxRows As Integer
            Get
                Return 1
            End Get
        End Property

        Default Public ReadOnly Property Item(column As Integer) As ColumnHeader
            Get
                Return New ColumnHeader(_sheet, column)
            End Get
        End Property

        Default Public ReadOnly Property Item(column As Integer, row As Integer) As ColumnHeader
            Get
                If row <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(row))
                Return New ColumnHeader(_sheet, column)
            End Get
        End Property

        Friend Sub OnHeaderClick(column As Integer)
            RaiseEvent HeaderClick(_sheet, New ClickEventArgs(column, -1))
        End Sub
    End Class

    Public Class ColumnHeader
        Private ReadOnly _sheet As Sheet
        Private ReadOnly _col As Integer

        Friend Sub New(sheet As Sheet, column As Integer)
            _sheet = sheet
            _col = column
        End Sub

        Public Property Caption As String
            Get
                Return _sheet.Grid.Columns(_col).HeaderText
            End Get
            Set(value As String)
                _sheet.Grid.Columns(_col).HeaderText = value
                _sheet.FitHeaderHeight()
            End Set
        End Property
    End Class

    ''' <summary>The row header: a single column on the left.</summary>
    Public Class RowHeaders
        Private ReadOnly _sheet As Sheet

        Friend Sub New(sheet As Sheet)
            _sheet = sheet
        End Sub

        Public Property Visible As Boolean
            Get
                Return _sheet.Grid.RowHeadersVisible
            End Get
            Set(value As Boolean)
                _sheet.Grid.RowHeadersVisible = value
            End Set
        End Property

        Public ReadOnly Property MaxColumns As Integer
            Get
                Return 1
            End Get
        End Property

        Public Function GetColumn(index As Integer) As RowHeaderColumn
            If index <> 0 Then Throw New ArgumentOutOfRangeException(NameOf(index))
            Return New RowHeaderColumn(_sheet)
        End Function
    End Class

    Public Class RowHeaderColumn
        Private ReadOnly _sheet As Sheet

        Friend Sub New(sheet As Sheet)
            _sheet = sheet
        End Sub

        Public ReadOnly Property Width As Integer
            Get
                Return _sheet.Grid.RowHeadersWidth
            End Get
        End Property
    End Class

    Public Class ClickEventArgs
        Inherits EventArgs
        Friend Sub New(column As Integer, row As Integer)
            Me.Column = column
            Me.Row = row
        End Sub
        Public ReadOnly Property Column As Integer
        Public ReadOnly Property Row As Integer
    End Class

    Public Class ValueChangedEventArgs
        Inherits EventArgs
        Friend Sub New(position As Position)
            Me.Position = position
        End Sub
        Public ReadOnly Property Position As Position
    End Class

    Public Class CellNotifyEventArgs
        Inherits EventArgs
        Friend Sub New(name As CellNotifyEvents, position As Position)
            Me.Name = name
            Me.Position = position
        End Sub
        Public ReadOnly Property Name As CellNotifyEvents
        Public ReadOnly Property Position As Position
    End Class

    Public Class EnterEditEventArgs
        Inherits EventArgs
    End Class

    Public Class LeaveEditEventArgs
        Inherits EventArgs
    End Class

    Public Class RowInsertedEventArgs
        Inherits EventArgs
    End Class

    Public Class RowRemovedEventArgs
        Inherits EventArgs
    End Class

End Namespace
