Public Class FrmSearchEmail2
    Public TaskName As String
    Public TaskDataFilePath As String
End Class
