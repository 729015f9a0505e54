' One supported archive type, read from a line of the FileTypes resource.
Public Class clsFileType
    Public Extension As String
    Public Name As String
    Public Description As String
    ' The index of the type's image in frmMain's imlFiles.
    Public IconID As Integer
    Public IconPath As String
End Class
