' Stand-in for System.Management (WMI), whose Mono build throws NotImplementedException.
' Answers the program's Win32_UserAccount query from this machine's account database.
Imports System.IO
Imports System.Text.RegularExpressions

''' <summary>WQLの問合せを実行する。答えられるのは Win32_UserAccount の Name と Domain による検索。</summary>
Public Class ManagementObjectSearcher : Inherits ComponentModel.Component

    Private ReadOnly _query As String

    ''' <summary>
    ''' The scope argument is ignored here, while System.Management uses it as the WMI namespace to
    ''' query.
    ''' </summary>
    Public Sub New(scope As String, queryString As String)
        _query = queryString
    End Sub

    Public Function [Get]() As ManagementObjectCollection
        Const Lit As String = "'((?:\\.|[^'\\])*)'"
        Dim m = Regex.Match(_query, "FROM\s+Win32_UserAccount\s+WHERE\s+Name\s*=\s*" & Lit & "\s+AND\s+Domain\s*=\s*" & Lit,
                            RegexOptions.IgnoreCase)
        ' Other queries throw NotSupportedException here, whereas WMI runs any valid WQL.
        If Not m.Success Then Throw New NotSupportedException("WQL: " & _query)
        Dim name = Regex.Replace(m.Groups(1).Value, "\\(.)", "$1")
        Dim domain = Regex.Replace(m.Groups(2).Value, "\\(.)", "$1")

        Dim result As New ManagementObjectCollection
        Dim uid = FindUid(name)
        If uid IsNot Nothing AndAlso String.Equals(domain, Environment.UserDomainName, StringComparison.OrdinalIgnoreCase) Then
            Dim mo As New ManagementObject
            ' Only SID is filled, built from /etc/machine-id and the passwd uid, while WMI reports
            ' the account's Windows SID.
            mo.Properties.Add("SID", New PropertyData("SID", MachineSidPrefix() & "-" & uid))
            result.Add(mo)
        End If
        Return result
    End Function

    ''' <summary>アカウントの数値ID（getent passwd、無ければ /etc/passwd）。見つからなければNothing</summary>
    Private Shared Function FindUid(name As String) As String
        Dim lines As IEnumerable(Of String)
        Try
            Dim psi As New Diagnostics.ProcessStartInfo("getent", "passwd") With {.UseShellExecute = False, .RedirectStandardOutput = True}
            Using p = Diagnostics.Process.Start(psi)
                lines = p.StandardOutput.ReadToEnd().Split(ChrW(10))
                p.WaitForExit()
            End Using
        Catch ex As ComponentModel.Win32Exception
            lines = File.ReadAllLines("/etc/passwd")
        End Try
        For Each line In lines
            Dim f = line.Split(":"c)
            If f.Length > 2 AndAlso f(0) = name Then Return f(2)
        Next
        Return Nothing
    End Function

    ''' <summary>このマシンの /etc/machine-id の先頭96ビットから作る S-1-5-21-a-b-c</summary>
    Private Shared Function MachineSidPrefix() As String
        Dim id = File.ReadAllText("/etc/machine-id").Trim()
        Dim parts As New List(Of String)
        For i = 0 To 2
            parts.Add(Convert.ToUInt32(id.Substring(i * 8, 8), 16).ToString())
        Next
        Return "S-1-5-21-" & String.Join("-", parts)
    End Function

End Class

Public Class ManagementObjectCollection : Inherits List(Of ManagementObject) : Implements IDisposable
    Public Sub Dispose() Implements IDisposable.Dispose
    End Sub
End Class

Public Class ManagementObject
    Public ReadOnly Property Properties As New PropertyDataCollection
End Class

Public Class PropertyDataCollection : Inherits Dictionary(Of String, PropertyData)
    Public Sub New()
        MyBase.New(StringComparer.OrdinalIgnoreCase)
    End Sub
End Class

Public Class PropertyData
    Public ReadOnly Property Name As String
    Public ReadOnly Property Value As Object

    Public Sub New(name As String, value As Object)
        Me.Name = name
        Me.Value = value
    End Sub
End Class
