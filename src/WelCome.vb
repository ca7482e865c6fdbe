''' <summary>
''' Declares the WelCome form class, adding no members or handlers of its own.
''' </summary>
Public Class WelCome
End Class
