''' <summary>
''' 1.2.10 のような点区切りの版数。部分ごとに数として比べる(System.Version による)。
''' </summary>
Public Class VersionNumber
    Implements IComparable(Of VersionNumber)

    ''' <summary>
    ''' A VersionNumber built without TryParse compares as 0.0.
    ''' </summary>
    Private m_Version As New Version(0, 0)

    ''' <summary>読めれば result に入れて True。読めなければ result はそのまま。</summary>
    Public Shared Function TryParse(text As String, ByRef result As VersionNumber) As Boolean
        Dim v As Version = Nothing
        ' Version.TryParse needs two to four numeric parts, so text such as "1" alone fails.
        If Not Version.TryParse(text, v) Then Return False
        result = New VersionNumber With {.m_Version = v}
        Return True
    End Function

    Public Function CompareTo(other As VersionNumber) As Integer Implements IComparable(Of VersionNumber).CompareTo
        ' Version compares major, minor, build and revision in that order, and compares each part
        ' as a number. So 1.2.10 is greater than 1.2.9, and a missing part sorts lower, which puts
        ' 1.2 before 1.2.0.
        Return m_Version.CompareTo(other.m_Version)
    End Function

End Class
