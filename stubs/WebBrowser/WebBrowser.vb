' Stand-in for the browser engine behind System.Windows.Forms.WebBrowser, which Mono lacks: a
' read-only text box that fetches the page with HttpWebRequest through the default proxy, keeps
' the cookies the sites set (one jar for the process, as the system browser keeps them), shows
' the page's text, and raises StatusTextChanged and DocumentCompleted on the UI thread once the
' page has loaded. HtmlDocument and HtmlElement here replace the framework's for the program's
' code. Only the members the program's files call.
Imports System.Net
Imports System.Text
Imports System.Text.RegularExpressions

Namespace Global.System.Windows.Forms
    Public Class WebBrowser
        Inherits TextBox
        Private Shared ReadOnly Jar As New CookieContainer
        Private Loads As Integer
        Private Page As Byte() = {}
        Public Property ScriptErrorsSuppressed As Boolean
        Public Property IsWebBrowserContextMenuEnabled As Boolean = True
        Public Property WebBrowserShortcutsEnabled As Boolean = True
        Public ReadOnly Property Url As Uri
        Public ReadOnly Property Document As HtmlDocument
        Public ReadOnly Property IsBusy As Boolean
        Public ReadOnly Property StatusText As String = ""
        Public Event DocumentCompleted As WebBrowserDocumentCompletedEventHandler
        Public Event StatusTextChanged As EventHandler

        Public Sub New()
            Multiline = True
            [ReadOnly] = True
            ScrollBars = Forms.ScrollBars.Both
        End Sub

        Public ReadOnly Property DocumentStream As IO.Stream
            Get
                Return New IO.MemoryStream(Page)
            End Get
        End Property

        ''' <summary>Loads the page on a pool thread; a later Navigate supersedes an earlier one.</summary>
        Public Sub Navigate(ByVal urlString As String)
            Dim UiThread As Threading.SynchronizationContext = If(Threading.SynchronizationContext.Current, New Threading.SynchronizationContext)
            Loads += 1
            Dim Number As Integer = Loads
            _IsBusy = True
            Threading.ThreadPool.QueueUserWorkItem(Sub() Fetched(UiThread, Number, urlString))
        End Sub

        Private Sub Fetched(ByVal UiThread As Threading.SynchronizationContext, ByVal Number As Integer, ByVal urlString As String)
            Dim Address As Uri = Nothing, Body As Byte() = {}, ContentType As String = "", Status As String = "完成"
            Try
                Address = New Uri(urlString)
                Dim Request As WebRequest = WebRequest.Create(Address)
                If TypeOf Request Is HttpWebRequest Then CType(Request, HttpWebRequest).CookieContainer = Jar
                Dim Response As WebResponse
                Try
                    Response = Request.GetResponse()
                Catch ex As WebException When ex.Response IsNot Nothing
                    Response = ex.Response
                    Status = ex.Message
                End Try
                Dim Buffer As New IO.MemoryStream()
                Response.GetResponseStream().CopyTo(Buffer)
                Response.Close()
                Address = Response.ResponseUri
                ContentType = Response.ContentType
                Body = Buffer.ToArray()
            Catch ex As Exception
                Status = ex.Message
                Body = Encoding.UTF8.GetBytes(ex.Message)
            End Try
            UiThread.Post(Sub() Loaded(Number, Address, Body, ContentType, Status), Nothing)
        End Sub

        Private Sub Loaded(ByVal Number As Integer, ByVal Address As Uri, ByVal Body As Byte(), ByVal ContentType As String, ByVal Status As String)
            If IsDisposed OrElse Number <> Loads Then Return
            ' The charset comes from the Content-Type header, else from the page's meta tag.
            Dim Found As Match = Regex.Match(ContentType & Encoding.ASCII.GetString(Body, 0, Math.Min(Body.Length, 2048)), "charset=[""']?([\w-]+)", RegexOptions.IgnoreCase)
            Dim Decoder As Encoding = Encoding.UTF8
            If Found.Success Then
                Try
                    Decoder = Encoding.GetEncoding(Found.Groups(1).Value)
                Catch ex As Exception
                End Try
            End If
            Page = Body
            _Url = Address
            _Document = New HtmlDocument(Address, Decoder.GetString(Body))
            Text = _Document.Body.InnerText
            _IsBusy = False
            _StatusText = Status
            RaiseEvent StatusTextChanged(Me, EventArgs.Empty)
            RaiseEvent DocumentCompleted(Me, New WebBrowserDocumentCompletedEventArgs(Address))
        End Sub

        Friend Shared Function Cookies(ByVal Address As Uri) As String
            If Address Is Nothing OrElse Not Address.Scheme.StartsWith("http") Then Return ""
            Return String.Join("; ", From C As Cookie In Jar.GetCookies(Address) Where Not C.HttpOnly Select C.Name & "=" & C.Value)
        End Function
    End Class

    Public Class HtmlDocument
        Private ReadOnly Address As Uri
        Public ReadOnly Property Body As HtmlElement

        Friend Sub New(ByVal Address As Uri, ByVal Html As String)
            Me.Address = Address
            Dim Part As Match = Regex.Match(Html, "<body[^>]*>(.*?)(</body>|$)", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
            _Body = New HtmlElement(If(Part.Success, Part.Groups(1).Value, Html))
        End Sub

        ''' <summary>The cookies the page's address can read from script (document.cookie).</summary>
        Public ReadOnly Property Cookie As String
            Get
                Return WebBrowser.Cookies(Address)
            End Get
        End Property

        ''' <summary>There is no script engine here.</summary>
        Public Function InvokeScript(ByVal scriptName As String, ByVal args As Object()) As Object
            Throw New NotSupportedException("no script engine: " & scriptName)
        End Function
    End Class

    Public Class HtmlElement
        Private ReadOnly Html As String

        Friend Sub New(ByVal Html As String)
            Me.Html = Html
        End Sub

        ''' <summary>The markup without scripts, styles and tags, block ends as line breaks.</summary>
        Public ReadOnly Property InnerText As String
            Get
                Dim S As String = Regex.Replace(Html, "<(script|style)\b.*?</\1>|<!--.*?-->", "", RegexOptions.IgnoreCase Or RegexOptions.Singleline)
                S = Regex.Replace(S, "\s+", " ")
                S = Regex.Replace(S, "<(br|/p|/div|/tr|/li|/h\d|/table|/d[ltd])\b[^>]*>", vbCrLf, RegexOptions.IgnoreCase)
                S = Regex.Replace(S, "<[^>]*>", "")
                Return WebUtility.HtmlDecode(Regex.Replace(S, "( *\r\n *)+", vbCrLf)).Trim()
            End Get
        End Property
    End Class
End Namespace
