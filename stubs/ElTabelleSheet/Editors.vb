' Stand-in for GrapeCity.Win.ElTabelleSheet.Editors (the cell editors of the spreadsheet grid):
' an editor decides what a cell shows and whether it takes typing.
Imports System.Globalization

Namespace GrapeCity.Win.ElTabelleSheet.Editors

    ''' <summary>What every cell editor offers the sheet.</summary>
    Public MustInherit Class Editor
        ''' <summary>The text a cell with this editor shows for the value.</summary>
        Friend MustOverride Function Show(value As Object) As String

        ''' <summary>Whether the cell opens a text box when typed into.</summary>
        Friend Overridable ReadOnly Property Typing As Boolean
            Get
                Return False
            End Get
        End Property

        ''' <summary>Turns typed or assigned text into the cell's value.</summary>
        Friend Overridable Function Parse(text As String, old As Object) As Object
            Return text
        End Function
    End Class

    ''' <summary>A check box (value 0 or 1) with its Text beside it.</summary>
    Public Class CheckBoxEditor
        Inherits Editor
        Public Property Text As String = ""

        Friend Overrides Function Show(value As Object) As String
            Return Text
        End Function

        Friend Shared Function Checked(value As Object) As Boolean
            Return Val(Convert.ToString(value)) <> 0
        End Function
    End Class

    ''' <summary>A push button showing its Text.</summary>
    Public Class ButtonEditor
        Inherits Editor
        Public Property Text As String = ""

        Friend Overrides Function Show(value As Object) As String
            Return Text
        End Function
    End Class

    ''' <summary>A fixed label showing its Text, whatever the cell holds.</summary>
    Public Class LabelEditor
        Inherits Editor
        Public Property Text As String = ""

        Friend Overrides Function Show(value As Object) As String
            Return Text
        End Function
    End Class

    ''' <summary>Plain text.</summary>
    Public Class TextEditor
        Inherits Editor

        Friend Overrides Function Show(value As Object) As String
            Return Convert.ToString(value)
        End Function

        Friend Overrides ReadOnly Property Typing As Boolean
            Get
                Return True
            End Get
        End Property
    End Class

    ''' <summary>A number shown through DisplayFormat; "$" in an affix stands for the currency symbol.</summary>
    Public Class NumberEditor
        Inherits Editor
        Public Property DisplayFormat As New NumberFormat()
        Public Property CurrencySymbol As String = ""

        Friend Overrides Function Show(value As Object) As String
            If value Is Nothing OrElse Not IsNumeric(value) Then Return Convert.ToString(value)
            Dim number = CDec(value)
            Dim symbol = If(CurrencySymbol = "", RegionInfo.CurrentRegion.CurrencySymbol, CurrencySymbol)
            With DisplayFormat
                Dim prefix = If(number < 0, .NegativePrefix, .PositivePrefix)
                Dim suffix = If(number < 0, .NegativeSuffix, .PositiveSuffix)
                Return (prefix & Format(Math.Abs(number), .Digit) & suffix).Replace("$", symbol)
            End With
        End Function

        Friend Overrides ReadOnly Property Typing As Boolean
            Get
                Return True
            End Get
        End Property

        ''' <summary>Empty text clears the cell; text that is no number leaves the old value.</summary>
        Friend Overrides Function Parse(text As String, old As Object) As Object
            Dim number As Decimal
            If text Is Nothing OrElse text.Trim() = "" Then Return Nothing
            Return If(Decimal.TryParse(text, NumberStyles.Any, CultureInfo.CurrentCulture, number), CObj(number), old)
        End Function
    End Class

    ''' <summary>How a NumberEditor writes its number: the format string and the sign affixes.</summary>
    Public Class NumberFormat
        Public Property Digit As String = "0"
        Public Property PositivePrefix As String = ""
        Public Property PositiveSuffix As String = ""
        Public Property NegativePrefix As String = "-"
        Public Property NegativeSuffix As String = ""
    End Class

End Namespace
