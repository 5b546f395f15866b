''' <summary>
''' コンボボックスの項目。表示は Text、値は Data。
''' </summary>
Public Class ComboBoxItem(Of T)

    Public ReadOnly Property Text As String
    Public ReadOnly Property Data As T

    Public Sub New(text As String, data As T)
        Me.Text = text
        Me.Data = data
    End Sub

    ''' <summary>
    ''' A ComboBox shows each item's ToString, so the list displays Text and Data never appears on
    ''' screen.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Text
    End Function

End Class
