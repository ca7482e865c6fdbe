''' <summary>
''' Declares the FrmWeb form class, adding no members or handlers of its own.
''' </summary>
Public Class FrmWeb
End Class
