''' <summary>
''' 关闭计算机：交给系统的 shutdown 命令。
''' </summary>
Public Class ExitWindwos
    Public Sub ShutDown()
        Try
            Process.Start("shutdown", "-h now")
        Catch ex As Exception
            ' Any failure to start shutdown is rethrown as PrivilegeException with its message.
            Throw New PrivilegeException(ex.Message)
        End Try
    End Sub
End Class
