' Stand-in for GrapeCity.Win.ElTabelleSheet.SheetData (the layout of a spreadsheet grid), written as
' plain text in a form's .resx and read through a TypeConverter from string.
'
' The text: a first line of settings, then one line per column.
'   rows=0 header=1 rowheader=0         initial rows, column header shown (1/0), row header width (0: hidden)
'   caption|editor|width[|hidden][|lock]
' editor: check[:text], button:text, label[:text], text, number:format (e.g. number:0.000).
' "\n" in a caption is a line break.
Imports System.ComponentModel
Imports System.Globalization
Imports GrapeCity.Win.ElTabelleSheet.Editors

Namespace GrapeCity.Win.ElTabelleSheet

    <TypeConverter(GetType(SheetDataConverter))>
    Public Class SheetData
        Friend Rows As Integer
        Friend ColumnHeader As Boolean = True
        Friend RowHeaderWidth As Integer
        Friend ReadOnly Columns As New List(Of ColumnLayout)

        Friend Shared Function Parse(text As String) As SheetData
            Dim lines = text.Split({ControlChars.Cr, ControlChars.Lf}, StringSplitOptions.RemoveEmptyEntries).Select(Function(l) l.Trim()).Where(Function(l) l <> "").ToList()
            Dim data As New SheetData()
            For Each setting In lines(0).Split({" "c}, StringSplitOptions.RemoveEmptyEntries).Select(Function(s) s.Split("="c))
                Dim value = Integer.Parse(setting(1), CultureInfo.InvariantCulture)
                Select Case setting(0)
                    Case "rows" : data.Rows = value
                    Case "header" : data.ColumnHeader = value <> 0
                    Case "rowheader" : data.RowHeaderWidth = value
                    Case Else : Throw New FormatException("SheetData: unknown setting " & setting(0))
                End Select
            Next
            For Each line In lines.Skip(1)
                Dim f = line.Split("|"c)
                Dim editor = f(1).Split({":"c}, 2)
                Dim arg = If(editor.Length > 1, editor(1), "")
                data.Columns.Add(New ColumnLayout With {
                    .Caption = f(0).Replace("\n", vbCrLf),
                    .Width = Integer.Parse(f(2), CultureInfo.InvariantCulture),
                    .Hidden = f.Skip(3).Contains("hidden"),
                    .Lock = f.Skip(3).Contains("lock"),
                    .Editor = MakeEditor(editor(0), arg)})
            Next
            Return data
        End Function

        Private Shared Function MakeEditor(kind As String, arg As String) As Editor
            Select Case kind
                Case "check" : Return New CheckBoxEditor With {.Text = arg}
                Case "button" : Return New ButtonEditor With {.Text = arg}
                Case "label" : Return New LabelEditor With {.Text = arg}
                Case "text" : Return New TextEditor()
                Case "number" : Return New NumberEditor With {.DisplayFormat = New NumberFormat With {.Digit = arg}}
            End Select
            Throw New FormatException("SheetData: unknown editor " & kind)
        End Function
    End Class

    ''' <summary>One column of a layout.</summary>
    Friend Class ColumnLayout
        Public Caption As String
        Public Editor As Editor
        Public Width As Integer
        Public Hidden As Boolean
        Public Lock As Boolean
    End Class

    ''' <summary>Reads a SheetData from its text (how a .resx hands it over).</summary>
    Friend Class SheetDataConverter
        Inherits TypeConverter

        Public Overrides Function CanConvertFrom(context As ITypeDescriptorContext, sourceType As Type) As Boolean
            Return sourceType Is GetType(String) OrElse MyBase.CanConvertFrom(context, sourceType)
        End Function

        Public Overrides Function ConvertFrom(context As ITypeDescriptorContext, culture As CultureInfo, value As Object) As Object
            If TypeOf value Is String Then Return SheetData.Parse(CStr(value))
            Return MyBase.ConvertFrom(context, culture, value)
        End Function
    End Class

End Namespace
