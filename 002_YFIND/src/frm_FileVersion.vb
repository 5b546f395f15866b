''' <summary>
''' ファイル情報: frm_main fills the labels from the file's metadata and sizes the form to them.
''' </summary>
Public Class frm_FileVersion
End Class
