''' <summary>
''' Holds two public strings, ReUrl and KeyWords, for other code to fill in.
''' </summary>
Public Class FrmBar
    Public ReUrl As String
    Public KeyWords As String
End Class
