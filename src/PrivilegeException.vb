''' <summary>
''' 权限异常
''' </summary>
''' <remarks></remarks>
Public Class PrivilegeException
    Inherits System.Exception

    Sub New()
    End Sub


    ''' <summary>
    ''' Passes the text to System.Exception so it becomes the Message property.
    ''' </summary>
    Sub New(ByVal message As String)
        MyBase.New(message)

    End Sub

End Class
