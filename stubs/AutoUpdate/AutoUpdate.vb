' Stand-in for the vendor's updater AutoUpdate.exe, which FrmSetup starts beside the program (检查更新,
' 更新): it reads the vendor's changelog.htm through the system proxy (http_proxy) and shows the
' version listed there between <dalvabexsoftver> tags. It downloads and installs nothing.
Module AutoUpdate
    Sub Main()
        Dim Version As String = ""
        Try
            Dim Request As Net.WebRequest = Net.WebRequest.Create("http://www.dalvabex.example/getalibaba/changelog.htm")
            Using Reader As New IO.StreamReader(Request.GetResponse().GetResponseStream(), Text.Encoding.UTF8)
                Dim Page As String = Reader.ReadToEnd()
                Dim Start As Integer = Page.IndexOf("<dalvabexsoftver>")
                Dim Last As Integer = Page.IndexOf("</dalvabexsoftver>")
                If Start >= 0 And Last > Start Then Version = Page.Substring(Start + 17, Last - Start - 17).Trim()
            End Using
        Catch ex As Exception
        End Try
        If Version = "" Then
            MessageBox.Show("无法读取更新信息，请检查网络连接。", "软件升级", MessageBoxButtons.OK, MessageBoxIcon.Error)
        Else
            MessageBox.Show("更新日志列出的最新版本：V" & Version, "软件升级", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub
End Module
