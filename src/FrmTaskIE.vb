''' <summary>
''' Declares the FrmTaskIE form class, adding no members or handlers of its own.
''' </summary>
Public Class FrmTaskIE
End Class
