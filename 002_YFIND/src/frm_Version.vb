''' <summary>
''' バージョン情報: frm_main fills the labels from My.Application.Info before showing it.
''' </summary>
Public Class frm_Version
End Class
