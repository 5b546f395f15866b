''' <summary>
''' Shown by frm_main while it waits for the sending program, and closed when the data arrives.
''' </summary>
Public Class frm_starting
End Class
