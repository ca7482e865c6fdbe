' Stand-in web site for the hosts the program reads (there is no internet here): an HTTP proxy on
' 127.0.0.1 that answers plain "GET http://host/path" itself and, for "CONNECT host:443", ends TLS
' with a certificate for *.1688.com and 1688.com signed by a CA made at start with the openssl CLI.
' Every page is built from members.txt and the request, in the markup the program's parsers read:
' the 1688 search page and list service, contact, credit and sign-in pages, member web sites, a
' Baidu result page and the vendor's changelog.htm.
' Usage: mono Site.exe <port> [<folder for ca.crt> [<pid>]]; prints "ready <ca.crt>" when it
' listens, then one line per request; with a pid it ends when that process has ended.
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Text

''' <summary>
''' Main loads the member records, has openssl make the certificates, and then serves each accepted
''' connection on its own background thread until the watched process ends. Serve reads one request.
''' For CONNECT it answers 200, wraps the same socket in a TLS stream with the generated
''' certificate, and reads the tunnelled request, taking the host from the CONNECT line when no Host
''' header came. Answer picks a page by host and path. Every 1688 host other than the sign-in host
''' returns the sign-in page until the Cookie header names a session that SignIn stored. Sessions is
''' shared by all connection threads and is only touched under SyncLock. Members is filled before
''' the listener starts and is only read after that. Each connection carries one request, because
''' Serve closes it after the reply.
''' </summary>
Module Site
    Class Member
        Public Id, UserId, LoginId, Company, Contact, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, WebSite, Email, Province, City, CertDate As String
    End Class

    Class Request
        Public Method, Host, Path, Query As String
        Public Https As Boolean
        Public Headers As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Public Body As String = ""
    End Class

    Const SessionCookie As String = "site_session"
    ReadOnly Members As New List(Of Member)
    ReadOnly Sessions As New Dictionary(Of String, String)
    Dim Version As String = ""
    Dim ServerCert As System.Security.Cryptography.X509Certificates.X509Certificate2
    ReadOnly Gb As Encoding = Encoding.GetEncoding("GB2312")

    Sub Main(ByVal args() As String)
        Dim Port As Integer = CInt(args(0))
        Dim Folder As String = If(args.Length > 1, args(1), Path.Combine(Path.GetTempPath(), "site-" & Process.GetCurrentProcess().Id))
        Directory.CreateDirectory(Folder)
        LoadMembers(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "members.txt"))
        ServerCert = MakeCertificates(Folder)
        Dim Listener As New TcpListener(IPAddress.Loopback, Port)
        Listener.Start()
        If args.Length > 2 Then
            Dim W As New Threading.Thread(Sub()
                                              Do While Directory.Exists("/proc/" & CInt(args(2)))
                                                  Threading.Thread.Sleep(1000)
                                              Loop
                                              Environment.Exit(0)
                                          End Sub)
            W.IsBackground = True
            W.Start()
        End If
        Console.WriteLine("ready " & Path.Combine(Folder, "ca.crt"))
        Console.Out.Flush()
        Do
            Dim Client As TcpClient = Listener.AcceptTcpClient()
            Dim T As New Threading.Thread(Sub() Serve(Client))
            T.IsBackground = True
            T.Start()
        Loop
    End Sub

    Sub LoadMembers(ByVal FileName As String)
        For Each Line As String In File.ReadAllLines(FileName, Encoding.UTF8)
            Dim F() As String = Line.Split(ControlChars.Tab)
            If F(0) = "#version" Then Version = F(1)
            If Line = "" OrElse Line.StartsWith("#") Then Continue For
            Members.Add(New Member With {.Id = F(0), .UserId = F(1), .LoginId = F(2), .Company = F(3), .Contact = F(4), .Sex = F(5), .Duty = F(6), .Mobile = F(7), .Phone = F(8), .Fax = F(9), .Address = F(10), .PostCode = F(11), .WebSite = F(12), .Email = F(13), .Province = F(14), .City = F(15), .CertDate = F(16)})
        Next
    End Sub

    ' A CA with a name of its own (so a trust store never holds two CAs of one name) and a server
    ' certificate for *.1688.com signed by it, as a PKCS#12 file Mono can read.
    Function MakeCertificates(ByVal Folder As String) As System.Security.Cryptography.X509Certificates.X509Certificate2
        Dim Unique As String = Process.GetCurrentProcess().Id & "-" & DateTime.UtcNow.Ticks
        File.WriteAllText(Path.Combine(Folder, "san.cnf"), "subjectAltName=DNS:*.1688.com,DNS:1688.com" & vbLf & "basicConstraints=CA:FALSE" & vbLf & "extendedKeyUsage=serverAuth" & vbLf)
        OpenSsl(Folder, "req -x509 -newkey rsa:2048 -nodes -days 30 -keyout ca.key -out ca.crt -subj ""/CN=GetAlibaba stand-in site CA " & Unique & """")
        OpenSsl(Folder, "req -newkey rsa:2048 -nodes -keyout site.key -out site.csr -subj ""/CN=*.1688.com""")
        OpenSsl(Folder, "x509 -req -days 30 -in site.csr -CA ca.crt -CAkey ca.key -set_serial " & DateTime.UtcNow.Ticks & " -extfile san.cnf -out site.crt")
        OpenSsl(Folder, "pkcs12 -export -inkey site.key -in site.crt -out site.pfx -passout pass:site -keypbe PBE-SHA1-3DES -certpbe PBE-SHA1-3DES -macalg sha1")
        Return New System.Security.Cryptography.X509Certificates.X509Certificate2(Path.Combine(Folder, "site.pfx"), "site")
    End Function

    Sub OpenSsl(ByVal Folder As String, ByVal Arguments As String)
        Dim Info As New ProcessStartInfo("openssl", Arguments) With {.WorkingDirectory = Folder, .UseShellExecute = False, .RedirectStandardError = True}
        Dim P As Process = Process.Start(Info)
        Dim Errors As String = P.StandardError.ReadToEnd()
        P.WaitForExit()
        If P.ExitCode <> 0 Then Throw New Exception("openssl " & Arguments & ": " & Errors)
    End Sub

    Sub Serve(ByVal Client As TcpClient)
        Try
            Using Client
                Dim S As Stream = Client.GetStream()
                Dim R As Request = ReadRequest(S)
                If R Is Nothing Then Exit Sub
                If R.Method = "CONNECT" Then
                    Dim Host As String = R.Path.Split(":"c)(0)
                    WriteAscii(S, "HTTP/1.1 200 Connection established" & vbCrLf & vbCrLf)
                    Dim Ssl As New System.Net.Security.SslStream(S, False)
                    Ssl.AuthenticateAsServer(ServerCert, False, System.Security.Authentication.SslProtocols.Tls12, False)
                    S = Ssl
                    R = ReadRequest(S)
                    If R Is Nothing Then Exit Sub
                    R.Https = True
                    If R.Host = "" Then R.Host = Host
                End If
                Answer(S, R)
                S.Flush()
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("site: " & ex.Message)
        End Try
    End Sub

    ' Reads one request: the request line (absolute-form through the proxy, origin-form inside a
    ' tunnel, authority-form for CONNECT), the headers and a Content-Length body.
    Function ReadRequest(ByVal S As Stream) As Request
        Dim Head As New MemoryStream()
        Do
            Dim B As Integer = S.ReadByte()
            If B < 0 Then Return Nothing
            Head.WriteByte(CByte(B))
            Dim N As Long = Head.Length
            If N >= 4 AndAlso Head.GetBuffer()(N - 1) = 10 AndAlso Head.GetBuffer()(N - 2) = 13 AndAlso Head.GetBuffer()(N - 3) = 10 Then Exit Do
        Loop
        Dim Lines() As String = Encoding.UTF8.GetString(Head.ToArray()).Split(New String() {vbCrLf}, StringSplitOptions.RemoveEmptyEntries)
        Dim First() As String = Lines(0).Split(" "c)
        Dim R As New Request With {.Method = First(0), .Path = First(1), .Host = ""}
        For i As Integer = 1 To Lines.Length - 1
            Dim C As Integer = Lines(i).IndexOf(":"c)
            If C > 0 Then R.Headers(Lines(i).Substring(0, C).Trim()) = Lines(i).Substring(C + 1).Trim()
        Next
        If R.Headers.ContainsKey("Host") Then R.Host = R.Headers("Host").Split(":"c)(0)
        If R.Path.StartsWith("http://") Then
            Dim U As New Uri(R.Path)
            R.Host = U.Host
            R.Path = U.PathAndQuery
        End If
        R.Query = ""
        Dim Q As Integer = R.Path.IndexOf("?"c)
        If Q >= 0 Then R.Query = R.Path.Substring(Q + 1) : R.Path = R.Path.Substring(0, Q)
        If R.Headers.ContainsKey("Content-Length") Then
            Dim Body(CInt(R.Headers("Content-Length")) - 1) As Byte
            Dim Got As Integer = 0
            Do While Got < Body.Length
                Dim N As Integer = S.Read(Body, Got, Body.Length - Got)
                If N <= 0 Then Exit Do
                Got += N
            Loop
            R.Body = Encoding.UTF8.GetString(Body, 0, Got)
        End If
        R.Host = R.Host.ToLowerInvariant()
        Return R
    End Function

    Sub WriteAscii(ByVal S As Stream, ByVal Text As String)
        Dim B() As Byte = Encoding.ASCII.GetBytes(Text)
        S.Write(B, 0, B.Length)
    End Sub

    Sub Reply(ByVal S As Stream, ByVal Status As String, ByVal Html As String, ByVal Enc As Encoding, Optional ByVal ContentType As String = "text/html", Optional ByVal ExtraHeader As String = "")
        Dim Body() As Byte = Enc.GetBytes(Html)
        Dim Charset As String = If(Enc Is Gb, "gbk", "utf-8")
        WriteAscii(S, "HTTP/1.1 " & Status & vbCrLf & "Content-Type: " & ContentType & "; charset=" & Charset & vbCrLf & "Content-Length: " & Body.Length & vbCrLf & ExtraHeader & "Connection: close" & vbCrLf & vbCrLf)
        S.Write(Body, 0, Body.Length)
    End Sub

    ' Query values: "%xx" bytes and "+" for a space. The program encodes with the system code page,
    ' so bytes that are not valid UTF-8 are read as GB2312.
    Function Param(ByVal Query As String, ByVal Name As String) As String
        For Each Pair As String In Query.Split("&"c)
            Dim E As Integer = Pair.IndexOf("="c)
            If E > 0 AndAlso Pair.Substring(0, E) = Name Then Return Decode(Pair.Substring(E + 1))
        Next
        Return ""
    End Function

    Function Decode(ByVal Value As String) As String
        Dim Bytes As New List(Of Byte)
        Dim i As Integer = 0
        Do While i < Value.Length
            Dim C As Char = Value(i)
            If C = "%"c AndAlso i + 2 < Value.Length AndAlso Uri.IsHexDigit(Value(i + 1)) AndAlso Uri.IsHexDigit(Value(i + 2)) Then
                Bytes.Add(Convert.ToByte(Value.Substring(i + 1, 2), 16)) : i += 3
            Else
                If C = "+"c Then C = " "c
                Bytes.AddRange(Encoding.UTF8.GetBytes(C.ToString())) : i += 1
            End If
        Loop
        Try
            Return New UTF8Encoding(False, True).GetString(Bytes.ToArray())
        Catch ex As DecoderFallbackException
            Return Gb.GetString(Bytes.ToArray())
        End Try
    End Function

    Function Esc(ByVal Text As String) As String
        Return Text.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;").Replace("""", "&quot;")
    End Function

    Function Json(ByVal Text As String) As String
        Return Text.Replace("\", "\\").Replace("""", "\""")
    End Function

    Function FindMember(ByVal Id As String) As Member
        Return Members.Find(Function(M) M.Id = Id)
    End Function

    ' The session a sign-in set, from the request's Cookie header; Nothing without one.
    Function SessionOf(ByVal R As Request) As String
        If Not R.Headers.ContainsKey("Cookie") Then Return Nothing
        For Each Part As String In R.Headers("Cookie").Split(";"c)
            Dim Kv() As String = Part.Trim().Split(New Char() {"="c}, 2)
            If Kv.Length = 2 AndAlso Kv(0) = SessionCookie Then
                SyncLock Sessions
                    If Sessions.ContainsKey(Kv(1)) Then Return Kv(1)
                End SyncLock
            End If
        Next
        Return Nothing
    End Function

    Sub Answer(ByVal S As Stream, ByVal R As Request)
        Console.WriteLine(R.Method & " " & If(R.Https, "https://", "http://") & R.Host & R.Path & If(R.Query <> "", "?" & R.Query, ""))
        If R.Host = "login.1688.com" Then
            SignIn(S, R)
        ElseIf R.Host = "1688.com" OrElse R.Host.EndsWith(".1688.com") Then
            Dim Session As String = SessionOf(R)
            Dim Enc As Encoding = If(R.Host = "s.1688.com" OrElse R.Host = "search.1688.com", Encoding.UTF8, Gb)
            If Session Is Nothing Then
                Reply(S, "200 OK", LoginPage(R, "", Enc), Enc)
            ElseIf R.Host = "s.1688.com" AndAlso R.Path = "/company/company_search.htm" Then
                Reply(S, "200 OK", SearchPage(R, Session), Enc)
            ElseIf R.Host = "search.1688.com" AndAlso R.Path = "/service/companySearchBusinessService" Then
                Reply(S, "200 OK", ListService(R), Enc, "application/json")
            Else
                Dim M As Member = FindMember(R.Host.Replace(".1688.com", ""))
                If M IsNot Nothing AndAlso (R.Path = "/page/contactinfo.html" OrElse R.Path = "/page/contactinfo.htm") Then
                    Reply(S, "200 OK", ContactPage(M), Enc)
                ElseIf M IsNot Nothing AndAlso R.Path = "/page/creditdetail.htm" Then
                    Reply(S, "200 OK", CreditPage(M), Enc)
                Else
                    Reply(S, "404 Not Found", "<html><head><title>页面不存在</title></head><body><div class=""error""><em>抱歉，您要访问的页面不存在</em><p>" & Esc(R.Host & R.Path) & "</p></div></body></html>", Enc)
                End If
            End If
        ElseIf R.Host = "www.baidu.com" AndAlso R.Path = "/s" Then
            Reply(S, "200 OK", BaiduPage(R), Encoding.UTF8)
        ElseIf R.Host = "www.dalvabex.example" AndAlso R.Path = "/getalibaba/changelog.htm" Then
            Reply(S, "200 OK", "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>更新日志</title></head><body><h3>阿里巴巴会员信息采集软件 更新日志</h3><p>最新版本：V<dalvabexsoftver>" & Esc(Version) & "</dalvabexsoftver></p></body></html>", Encoding.UTF8)
        ElseIf R.Host = "www.dalvabex.example" AndAlso R.Path = "/users/software_reg.asp" Then
            ' The vendor's registration service is a licence server: its stand-in issues no key.
            Reply(S, "200 OK", "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>软件注册</title></head><body><h3>软件注册</h3><p>软件：" & Esc(Param(R.Query, "Software")) & "</p><p>版本：" & Esc(Param(R.Query, "SoftVer")) & "</p><p>用户名：" & Esc(Param(R.Query, "username")) & "</p><p>机器码：" & Esc(Param(R.Query, "RegCode")) & "</p><p>本站不签发注册码，软件仍为未注册版。</p></body></html>", Encoding.UTF8)
        Else
            Dim M As Member = Members.Find(Function(X) X.WebSite <> "" AndAlso New Uri(X.WebSite).Host = R.Host)
            If M IsNot Nothing AndAlso (R.Path = "/" OrElse R.Path = "/index.htm") Then
                Reply(S, "200 OK", MemberSite(M), Encoding.UTF8)
            ElseIf M IsNot Nothing AndAlso R.Path = "/old.htm" Then
                ' A moved home page: its meta refresh leads to the site.
                Reply(S, "200 OK", "<html><head><meta http-equiv=""refresh"" content=""0; URL=/index.htm""><title>" & Esc(M.Company) & "</title></head><body>本站已迁移。</body></html>", Gb)
            Else
                Reply(S, "404 Not Found", "<html><head><title>404 Not Found</title></head><body><h1>Not Found</h1><p>" & Esc(R.Host & R.Path) & "</p></body></html>", Encoding.UTF8)
            End If
        End If
    End Sub

    ' The sign-in stand-in: GET shows the form, POST (or GET with both fields) with a member name
    ' and a password sets the session cookie for .1688.com.
    Sub SignIn(ByVal S As Stream, ByVal R As Request)
        Dim Fields As String = If(R.Method = "POST", R.Body, R.Query)
        Dim LoginId As String = Param(Fields, "loginId")
        ' Any non-empty member name and password open a session here, and the name is never
        ' checked against members.txt; the real sign-in service checks the password against the
        ' account.
        If LoginId <> "" AndAlso Param(Fields, "password") <> "" Then
            Dim Token As String = Guid.NewGuid().ToString("N")
            SyncLock Sessions
                Sessions(Token) = LoginId
            End SyncLock
            Dim Back As String = Param(Fields, "redirectURL")
            Reply(S, "200 OK", "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>登录成功</title></head><body><div id=""loginOk"">" & Esc(LoginId) & "，您已成功登录。</div>" & If(Back <> "", "<a href=""" & Esc(Back) & """>返回</a>", "") & "</body></html>", Encoding.UTF8, "text/html", "Set-Cookie: " & SessionCookie & "=" & Token & "; Domain=.1688.com; Path=/" & vbCrLf)
        Else
            Reply(S, "200 OK", LoginPage(R, If(R.Method = "POST", "请输入会员名和密码", ""), Encoding.UTF8), Encoding.UTF8)
        End If
    End Sub

    Function LoginPage(ByVal R As Request, ByVal Message As String, ByVal Enc As Encoding) As String
        Dim Back As String = If(R.Host = "login.1688.com", Param(R.Query, "redirectURL"), "https://" & R.Host & R.Path & If(R.Query <> "", "?" & R.Query, ""))
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=" & If(Enc Is Gb, "gbk", "utf-8") & """><title>登录</title></head><body>" &
            "<div id=""msgTip"">1688/淘宝会员（仅限会员名）请在此登录</div>" & If(Message <> "", "<div class=""error"">" & Message & "</div>", "") &
            "<form id=""login-form"" method=""post"" action=""https://login.1688.com/member/signin.htm"">" &
            "<input type=""hidden"" name=""redirectURL"" value=""" & Esc(Back) & """>" &
            "<input type=""text"" name=""loginId"" id=""loginId"" value=""""><input type=""password"" name=""password"" id=""password"" value="""">" &
            "<button type=""submit"" id=""submit-btn"">登录</button></form>" &
            "<div class=""tip"">在地址栏输入 https://login.1688.com/member/signin.htm?loginId=会员名&amp;password=密码 后点【浏览】即可登录</div></body></html>"
    End Function

    ' Members whose company holds the keyword, in the province and city asked for (either name may
    ' carry 省 or 市).
    Function Search(ByVal R As Request) As List(Of Member)
        Dim Keyword As String = Param(R.Query, "keywords").Trim()
        Dim Province As String = Param(R.Query, "province").Replace("省", "").Trim()
        Dim City As String = Param(R.Query, "city").Replace("市", "").Trim()
        Return Members.FindAll(Function(M) Keyword <> "" AndAlso M.Company.Contains(Keyword) AndAlso (Province = "" OrElse M.Province.Contains(Province)) AndAlso (City = "" OrElse M.City.Contains(City)))
    End Function

    Function SearchPage(ByVal R As Request, ByVal Session As String) As String
        Dim Found As List(Of Member) = Search(R)
        Dim Page As Integer = Math.Max(1, Val(Param(R.Query, "beginPage")))
        Dim Pages As Integer = (Found.Count + 19) \ 20
        Dim Spm As String = "a26352.13672862.searchbox." & (Math.Abs(R.Query.GetHashCode()) Mod 1000)
        Dim RequestId As String = Guid.NewGuid().ToString("N").Substring(0, 16)
        Dim Html As New StringBuilder()
        Html.Append("<!DOCTYPE html><html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>" & Esc(Param(R.Query, "keywords")) & " - 公司搜索</title></head><body>")
        Html.Append("<script>window.data = {""sessionId"":""" & Session.Substring(0, 12) & """,""keywords"":""" & Json(Param(R.Query, "keywords")) & """,""beginPage"":" & Page & ",""pageSize"":20,""totalCount"":" & Found.Count & ",""pageCount"":" & Pages & ",""offerList"":[]};</script>")
        Html.Append("<ul class=""company-list"">")
        For i As Integer = (Page - 1) * 20 To Math.Min(Found.Count, Page * 20) - 1
            Html.Append("<li class=""company-list-item""><a href=""https://" & Found(i).Id & ".1688.com"" target=""_blank"">" & Esc(Found(i).Company) & "</a> " & Esc(Found(i).Province & " " & Found(i).City) & "</li>")
        Next
        Html.Append("</ul><div class=""sm-report""><a href=""https://s.1688.com/fcaReport.htm?spm=" & Spm & "&requestId=" & RequestId & "&page=" & Page & """>举报</a></div></body></html>")
        Return Html.ToString()
    End Function

    ' The async list service: page beginPage of pageSize entries, less excludeCompanyUserIds, from
    ' startIndex on (counting the excluded ones), asyncCount entries, each in a companyModel.
    Function ListService(ByVal R As Request) As String
        Dim Found As List(Of Member) = Search(R)
        Dim Page As Integer = Math.Max(1, Val(Param(R.Query, "beginPage")))
        Dim Size As Integer = Math.Max(1, Val(Param(R.Query, "pageSize")))
        Dim Start As Integer = Val(Param(R.Query, "startIndex"))
        Dim Count As Integer = Math.Max(1, Val(Param(R.Query, "asyncCount")))
        Dim Excluded As New List(Of String)(Param(R.Query, "excludeCompanyUserIds").Split(","c))
        Dim OnPage As List(Of Member) = Found.GetRange(Math.Min(Found.Count, (Page - 1) * Size), Math.Max(0, Math.Min(Size, Found.Count - (Page - 1) * Size)))
        Dim Skip As Integer = Start - OnPage.FindAll(Function(M) Excluded.Contains(M.UserId)).Count
        OnPage.RemoveAll(Function(M) Excluded.Contains(M.UserId))
        Dim Items As New List(Of String)
        For i As Integer = Math.Max(0, Skip) To Math.Min(OnPage.Count, Math.Max(0, Skip) + Count) - 1
            Dim M As Member = OnPage(i)
            Items.Add("{""companyModel"":{""userId"":""" & M.UserId & """,""loginId"":""" & Json(M.LoginId) & """,""company"":""" & Json(M.Company) & """,""domainUri"":""" & M.Id & ".1688.com"",""province"":""" & Json(M.Province) & """,""city"":""" & Json(M.City) & """}}")
        Next
        Return "{""success"":true,""data"":{""beginPage"":" & Page & ",""totalCount"":" & Found.Count & ",""companyWithOfferLayout"":[" & String.Join(",", Items) & "]}}"
    End Function

    Function ContactPage(ByVal M As Member) As String
        Dim Sp As String = "&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;"
        Dim Html As New StringBuilder()
        Html.Append("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=gbk""><title>" & Esc(M.Company) & " - 联系方式</title></head><body>")
        Html.Append("<div class=""contact-info""><h4>" & Esc(M.Company) & "</h4>")
        Html.Append("<div class=""archive-contact-wangwang"" data-loginid=""" & Esc(M.LoginId) & """ data-referrer="""">旺旺</div><dl>")
        Html.Append("<dt>联&nbsp;系&nbsp;&nbsp;人：</dt><dd><a href=""https://" & M.Id & ".1688.com/page/contactinfo.html"" target=""_blank"">" & Esc(M.Contact) & "</a> " & M.Sex & "（" & Esc(M.Duty) & "）</dd></dl>")
        Html.Append("<dl><dt>移动电话：</dt><dd>" & M.Mobile & "</dd></dl>")
        Html.Append("<dl><dt>电" & Sp & "话：</dt><dd>" & M.Phone & "</dd></dl>")
        Html.Append("<dl><dt>传" & Sp & "真：</dt><dd>" & M.Fax & "</dd></dl>")
        Html.Append("<dl><dt>地" & Sp & "址：</dt><dd class=""address"">" & Esc(M.Address) & "</dd></dl>")
        Html.Append("<dl><dt>邮" & Sp & "编：</dt><dd>" & M.PostCode & "</dd></dl>")
        If M.WebSite <> "" Then Html.Append("<dl><dt>公司主页：</dt><dd><div><a href=""" & M.WebSite & """ target=""_blank"">" & M.WebSite & "</a></div></dd></dl>")
        Html.Append("</div></body></html>")
        Return Html.ToString()
    End Function

    Function CreditPage(ByVal M As Member) As String
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=gbk""><title>" & Esc(M.Company) & " - 诚信档案</title></head><body>" &
            "<div class=""credit""><h4>" & Esc(M.Company) & "</h4><span class=""title-remark"">该信息于" & M.CertDate & "通过第三方专业认证</span>" &
            "<table><tr><td><p>注册地址：</p></td><td><span class=""tb-value-data"">" & Esc(M.Address) & "</span></td></tr></table></div></body></html>"
    End Function

    ' A member's own web site: its company, contact and e-mail address.
    Function MemberSite(ByVal M As Member) As String
        Return "<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>" & Esc(M.Company) & "</title></head><body>" &
            "<h1>" & Esc(M.Company) & "</h1><p>联系人：" & Esc(M.Contact) & " " & M.Sex & "</p><p>电话：" & M.Phone & "</p><p>地址：" & Esc(M.Address) & "</p>" &
            "<p>邮箱：<a href=""mailto:" & M.Email & """>" & M.Email & "</a></p></body></html>"
    End Function

    ' Baidu results for "wd": the members whose company name is in the query, each with its e-mail
    ' address (the words found are marked with <em>, as a search engine does).
    Function BaiduPage(ByVal R As Request) As String
        Dim Wd As String = Param(R.Query, "wd")
        Dim Html As New StringBuilder()
        Html.Append("<html><head><meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8""><title>" & Esc(Wd) & "_百度搜索</title></head><body><div id=""content_left"">")
        Dim Hits As List(Of Member) = Members.FindAll(Function(M) Wd.Contains(M.Company))
        For Each M As Member In Hits
            Html.Append("<div class=""result""><h3><a href=""" & If(M.WebSite <> "", M.WebSite, "https://" & M.Id & ".1688.com") & """><em>" & Esc(M.Company) & "</em></a></h3><div class=""c-abstract"">联系人：" & Esc(M.Contact) & "，电话：" & M.Phone & "，邮箱：" & M.Email.Replace("@", "<em>@</em>") & "</div></div>")
        Next
        If Hits.Count = 0 Then Html.Append("<div class=""nors"">抱歉，没有找到与“" & Esc(Wd) & "”相关的网页。</div>")
        Html.Append("</div></body></html>")
        Return Html.ToString()
    End Function
End Module
