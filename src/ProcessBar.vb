''' <summary>
''' Declares ProcessBar, which has no members of its own here.
''' </summary>
Public Class ProcessBar

End Class
