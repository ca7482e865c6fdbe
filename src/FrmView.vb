''' <summary>
''' Declares the FrmView form class, adding no members or handlers of its own.
''' </summary>
Public Class FrmView
End Class
