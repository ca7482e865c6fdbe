' Stand-in for the COM class MSXML2.XMLHTTP60 (there is no COM here): only the members
' SumGetCls.GetHtmlCode calls, doing the request with HttpWebRequest and the default proxy.
Namespace Global.MSXML2
    Public Class XMLHTTP60
        Private Request As System.Net.HttpWebRequest
        Public readyState As Integer = 0
        Public responseBody As Byte()

        ''' <summary>
        ''' The Async argument is ignored and send always blocks, while MSXML's XMLHTTP60 can send
        ''' asynchronously.
        ''' </summary>
        Public Sub open(ByVal Method As String, ByVal Url As String, Optional ByVal Async As Boolean = False)
            Request = System.Net.WebRequest.Create(Url)
            Request.Method = Method
            readyState = 1
        End Sub

        Public Sub setRequestHeader(ByVal Name As String, ByVal Value As String)
            If Name = "Referer" Then
                Request.Referer = Value
            Else
                Request.Headers(Name) = Value
            End If
        End Sub

        Public Sub send(Optional ByVal Body As Object = Nothing)
            Dim Response As System.Net.WebResponse
            Try
                Response = Request.GetResponse()
            Catch ex As System.Net.WebException When ex.Response IsNot Nothing
                Response = ex.Response
            End Try
            Dim Buffer As New IO.MemoryStream()
            Response.GetResponseStream().CopyTo(Buffer)
            Response.Close()
            responseBody = Buffer.ToArray()
            readyState = 4
        End Sub
    End Class
End Namespace
