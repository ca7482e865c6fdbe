' Fetches web pages and pulls pieces out of raw HTML: marked substrings, regex matches, plain
' text, links, e-mail addresses and domain names, plus small text-file read and write helpers.
' Pages come in as strings from GetPageCode or GetHtmlCode. GetContent cuts text between markers
' and is also used by GetHrefA to read href and base values. GetHrefA and GetHref resolve each
' link against the page through FormatUrl and use GetFileExtends to skip file types, and GetEmail
' relies on DELChinese and GetFileExtends. The class has no fields, and every method traps errors
' with On Error Resume Next or Try/Catch, so failures show up as empty, partial or False results
' rather than exceptions.
Imports System.Management
Imports System.Text.RegularExpressions
Imports System.Math
Imports System.Text
Imports System.IO
Imports System.Net

Public Class SumGetCls

    ''' <summary>
    ''' Sends a GET with fixed Accept and User-Agent headers, an optional Cookie header and an
    ''' optional proxy, then reads the whole body as one string. Timeouts is in milliseconds, so the
    ''' default 120000 waits up to two minutes. EncodingStr is matched case-sensitively: only "utf8"
    ''' selects UTF-8, while "gb2312" and every other value decode with Encoding.Default. Under On
    ''' Error Resume Next a failed request skips each later step, so the caller gets Nothing instead
    ''' of an exception.
    ''' </summary>
    Function GetPageCode(ByVal URL As String, Optional ByVal EncodingStr As String = "Default", Optional ByVal Timeouts As Integer = 120000, Optional ByVal UseProxy As Boolean = False, Optional ByVal ProxyAddress As String = "", Optional ByVal ProxyPort As Integer = 0, Optional ByVal UserName As String = "", Optional ByVal PassWord As String = "", Optional ByVal Domain As String = "", Optional ByVal Cookie As String = Nothing) As String
        On Error Resume Next
        Dim TempStr As String
        Dim MyWebReq As System.Net.HttpWebRequest
        Dim MyWebRes As System.Net.WebResponse
        Dim MyWebStream As System.IO.StreamReader
        Dim MyWebProxy As System.Net.WebProxy
        MyWebReq = TryCast(System.Net.WebRequest.Create(URL), System.Net.HttpWebRequest)
        MyWebReq.Accept = "image/gif, image/x-xbitmap, image/jpeg, image/pjpeg, application/vnd.ms-excel, application/msword, application/x-shockwave-flash, */*"
        MyWebReq.UserAgent = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.1; SV1; Maxthon; .NET CLR 2.0.7.1030)"
        If Cookie IsNot Nothing And Cookie <> "" Then
            MyWebReq.Headers.Item("Cookie") = Cookie
        End If
        If UseProxy = True Then
            MyWebProxy = New System.Net.WebProxy(ProxyAddress, ProxyPort)
            ' With a Domain the proxy credentials carry it; otherwise only the user name and
            ' password are sent.
            If Domain <> "" Then
                MyWebProxy.Credentials = New System.Net.NetworkCredential(UserName, PassWord, Domain)
            Else
                MyWebProxy.Credentials = New System.Net.NetworkCredential(UserName, PassWord)
            End If
            MyWebReq.Proxy = MyWebProxy
        End If
        MyWebReq.Method = "GET"
        MyWebReq.Timeout = Timeouts
        MyWebRes = MyWebReq.GetResponse
        Select Case EncodingStr

            Case "gb2312"
                MyWebStream = New System.IO.StreamReader(MyWebRes.GetResponseStream, System.Text.Encoding.Default)
            Case "utf8"
                MyWebStream = New System.IO.StreamReader(MyWebRes.GetResponseStream, System.Text.Encoding.UTF8)
            Case Else
                MyWebStream = New System.IO.StreamReader(MyWebRes.GetResponseStream, System.Text.Encoding.Default)
        End Select
        TempStr = MyWebStream.ReadToEnd()
        ' Closing the reader also closes the response stream it wraps.
        MyWebStream.Close()
        MyWebStream.Dispose()
        Return TempStr
    End Function


    ''' <summary>
    ''' Makes a blocking GET through MSXML2.XMLHTTP60 (the False passed to open waits for
    ''' completion) and decodes the raw responseBody bytes itself, so the server's declared charset
    ''' is not applied. EncodingStr is lower-cased first, so "UTF8" works here, unlike in
    ''' GetPageCode. If the request never reaches readyState 4, the completed state, "" is returned.
    ''' </summary>
    Function GetHtmlCode(ByVal Url As String, Optional ByVal EncodingStr As String = "Default", Optional ByVal Cookie As String = "", Optional ByVal RefererUrl As String = "") As String
        On Error Resume Next
        Dim TempStr As String = ""
        Dim MyHttp As MSXML2.XMLHTTP60
        MyHttp = New MSXML2.XMLHTTP60
        MyHttp.open("GET", Url, False)
        If Cookie <> "" Then
            MyHttp.setRequestHeader("Cookie", Cookie)
            MyHttp.setRequestHeader("Cookie", Cookie)
        End If
        If RefererUrl <> "" Then
            MyHttp.setRequestHeader("Referer", RefererUrl)
        End If
        MyHttp.send("")

        If MyHttp.readyState = 4 Then
            Select Case EncodingStr.ToLower()

                Case "gb2312"
                    TempStr = System.Text.Encoding.GetEncoding("GB2312").GetString(MyHttp.responseBody)
                    Return TempStr
                Case "utf8"
                    TempStr = System.Text.Encoding.UTF8.GetString(MyHttp.responseBody)
                    Return TempStr
                ' An unnamed encoding is first decoded as GB2312. If that text contains
                ' "charset=utf-8" (case-sensitive), the page is fetched a second time as "utf8".
                ' The recursion stops after one level because the "utf8" branch never recurses.
                Case Else
                    TempStr = System.Text.Encoding.GetEncoding("GB2312").GetString(MyHttp.responseBody)
                    If InStr(TempStr, "charset=utf-8") > 0 Then
                        TempStr = GetHtmlCode(Url, "utf8", Cookie, RefererUrl)
                    End If
            End Select
        End If
        Return TempStr
    End Function

    ''' <summary>
    ''' Finds start case-insensitively by comparing lower-cased copies, then cuts by mode n. The
    ''' four arguments are ByRef but never changed. Returns "" for an empty HtmlCode, for both
    ''' markers empty, for start not found, or for n outside 0 to 9.
    ''' </summary>
    Function GetContent(ByRef HtmlCode As String, ByRef start As String, ByRef last As String, ByRef n As Integer) As String
        On Error Resume Next

        If HtmlCode = "" Or (start = "" And last = "") Then
            Return ""
        End If
        Dim tempstr As String
        tempstr = HtmlCode
        If InStr(LCase(tempstr), LCase(start)) > 0 Then
            ' For "a<b>X</b>c" with start "<b>" and last "</b>": 0 gives "X", 1 gives "<b>X</b>",
            ' 2 gives the text after the first start, 3 gives the text from the first start on, 4
            ' and 6 give the text up to and including the last or first start, 5 and 8 give the
            ' text before the last or first start, 7 gives the text from the last start on, and 9
            ' gives the text after the first character of the last occurrence of last ("/b>c").
            Select Case n
                Case 0
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStr(LCase(tempstr), LCase(start)) - Len(start) + 1)
                    ' If last is missing, InStr gives 0 and Left gets a length of -1, which raises
                    ' an error. On Error Resume Next skips this assignment, so case 0 then returns
                    ' everything after start.
                    GetContent = Microsoft.VisualBasic.Left(GetContent, InStr(LCase(GetContent), LCase(last)) - 1)
                Case 1
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStr(LCase(tempstr), LCase(start)) + 1)
                    GetContent = Microsoft.VisualBasic.Left(GetContent, InStr(LCase(GetContent), LCase(last)) + Len(last) - 1)
                Case 2
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStr(LCase(tempstr), LCase(start)) - Len(start) + 1)
                Case 3
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStr(LCase(tempstr), LCase(start)) + 1)
                Case 4
                    GetContent = Microsoft.VisualBasic.Left(tempstr, InStrRev(LCase(tempstr), LCase(start)) + Len(start) - 1)
                Case 5
                    GetContent = Microsoft.VisualBasic.Left(tempstr, InStrRev(LCase(tempstr), LCase(start)) - 1)
                Case 6
                    GetContent = Microsoft.VisualBasic.Left(tempstr, InStr(LCase(tempstr), LCase(start)) + Len(start) - 1)
                Case 7
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStrRev(LCase(tempstr), LCase(start)) + 1)
                Case 8
                    GetContent = Microsoft.VisualBasic.Left(tempstr, InStr(LCase(tempstr), LCase(start)) - 1)
                Case 9
                    GetContent = Microsoft.VisualBasic.Right(tempstr, Len(tempstr) - InStrRev(LCase(tempstr), LCase(last)))
                Case Else
                    Return ""
            End Select
        Else
            Return ""
        End If
        Return GetContent
    End Function


    '''判断是否为数字
    ''' <summary>查是否是正确数字格式，允许任何正负整数和实数</summary>
    ''' <param name="strNumber">要验证是否为合法数字的实数</param>
    ''' <returns>如果合法则返回true</returns>
    Function IsNumber(ByVal strNumber As String) As Boolean
        On Error Resume Next
        Dim strRegex As String


        ' Three filters run before the pattern test. Any character other than a digit, "." or "-"
        ' fails. Because the two patterns below are unanchored, any string with two dots such as
        ' "1.2.3", or two hyphens such as "1-2-3", fails too.
        Dim regexCHZ As System.Text.RegularExpressions.Regex = New Regex("[^0-9.-]")
        Dim regexDate As System.Text.RegularExpressions.Regex = New Regex("[0-9]*[.][0-9]*[.][0-9]*")
        Dim regexNumber As System.Text.RegularExpressions.Regex = New Regex("[0-9]*[-][0-9]*[-][0-9]*")

        ' Accepted, e.g. "-12", "3.5", ".5" and "-.5". A lone "-" or an empty string matches
        ' neither pattern and gives False.
        Dim strRegex2 As String = "^([-]|[.]|[-.]|[0-9])[0-9]*[.]*[0-9]+$"
        ' strRegex2 also needs a digit at the end and allows "-" only first, so "1." and "3-5"
        ' give False.
        Dim strRegex3 As String = "^[-]?[0-9]+$"
        strRegex = "(" + strRegex2 + ")|(" + strRegex3 + ")"

        Dim regexNum As System.Text.RegularExpressions.Regex = New Regex(strRegex)
        Return (Not regexCHZ.IsMatch(strNumber)) AndAlso (Not regexDate.IsMatch(strNumber)) AndAlso (Not regexNumber.IsMatch(strNumber)) AndAlso regexNum.IsMatch(strNumber)
    End Function
    '''正则获取数值
    Function GetRegValue(ByVal HtmlCode As String, ByVal RegexString As String) As String
        On Error Resume Next
        ' Only the first match's full text is returned, or "" when nothing matches. A bad pattern
        ' also leaves "", because the result is set before the Regex is built.
        GetRegValue = ""
        Dim myregex As Regex = New Regex(RegexString)
        Dim mymatch As Match = myregex.Match(HtmlCode)
        If mymatch.Success = True Then
            GetRegValue = mymatch.Value
        End If
    End Function

    '''匹配正则表达式
    Function GetRegexString(ByVal HtmlCode As String, ByVal RegexString As String) As String
        ' Each match value is followed by CRLF, so the result ends with a line break whenever
        ' anything matched. Any exception, such as an invalid pattern, is swallowed and the text
        ' gathered so far is returned.
        Dim ReturnString As String = ""
        Dim m As Match
        Try
            For Each m In System.Text.RegularExpressions.Regex.Matches(HtmlCode, RegexString)
                ReturnString = ReturnString & m.Value & vbCrLf
            Next
        Catch ex As Exception
        End Try
        Return ReturnString
    End Function

    ''' <summary>DELHTML标记</summary>
    ''' <param name="HtmlCode">Html代码</param>
    ''' <returns>string</returns>
    Function DELHtml(ByVal HtmlCode As String) As String
        On Error Resume Next
        ' Scripts are removed first so that their code, and not just the script tags, leaves the
        ' text.
        HtmlCode = DelScript(HtmlCode)
        Dim start, last As Integer
        start = InStr(HtmlCode, "<")
        last = InStr(start + 1, HtmlCode, ">")
        Dim str As String
        ' Each pass deletes the first "<...>" span, up to the first ">" after its "<", and every
        ' identical copy of it. A ">" before the first "<" is text and stays: "a > b <i>c</i>"
        ' gives "a > b c".
        Do While start > 0 And last > 0 And last - start > 0
            ' Each pass removes at least two characters, so the loop ends. A "<" that is plain
            ' text pairs with the next tag's ">": "1 < 2 <b>x</b>" loses "< 2 <b>" and then
            ' "</b>", giving "1 x".
            str = Mid(HtmlCode, start, last - start + 1)
            HtmlCode = Replace(HtmlCode, str, "")
            start = InStr(HtmlCode, "<")
            last = InStr(start + 1, HtmlCode, ">")
        Loop
        DELHtml = HtmlCode
    End Function

    '''删除脚本
    Function DelScript(ByVal HtmlCode As String) As String
        ' Matches are found in the untouched input and then removed from a copy, each one
        ' everywhere it occurs. The pattern is case-sensitive and lazy, so each "<script...>"
        ' block ends at its nearest closing "script>" while "<SCRIPT>" blocks stay. A regex
        ' exception returns the copy as far as it was cleaned.
        Dim HtmlCode2 As String = HtmlCode
        Try
            Dim s As String = "<script.*?>[\s\S]*?</.*?script>"
            For Each m As Match In System.Text.RegularExpressions.Regex.Matches(HtmlCode, s)
                HtmlCode2 = Replace(HtmlCode2, m.Value, "")
            Next
        Catch ex As Exception
        End Try

        Return HtmlCode2
    End Function

    '''去掉空格
    Function DELSpace(ByRef str As String) As String
        ' Trim runs before the entity and line-break removals, so whitespace those removals expose
        ' at the ends stays: "&nbsp; x" gives " x". An empty string or Nothing gives "", because
        ' VB compares Nothing as equal to "".
        On Error Resume Next
        Dim tempstr As String
        If str <> "" Then
            tempstr = str.Trim
            tempstr = Replace(tempstr, vbTab, "")
            tempstr = Replace(tempstr, vbLf, "")
            tempstr = Replace(tempstr, vbCr, "")
            tempstr = Replace(tempstr, Chr(255), "")
            tempstr = Replace(tempstr, "&nbsp;", "")
            ' "&nbsp;" and "&amp;" are dropped entirely, not turned into a space or "&".
            tempstr = Replace(tempstr, "&amp;", "")
            ' Each run of three spaces goes; Replace does not overlap, so four spaces leave
            ' one behind, and single or double spaces stay.
            tempstr = Replace(tempstr, "   ", "")
            Return tempstr
        Else
            Return ""
        End If
    End Function

    '''文本文件写入
    Function TextWrite(ByVal msg As String, ByVal filepath As String, Optional ByVal opi As Integer = 0) As Boolean
        On Error Resume Next

        Dim fm As FileMode
        Dim fs As FileStream
        Dim sw As StreamWriter
        If filepath = "" Then
            TextWrite = False
            Exit Function
        End If
        ' opi 1 appends; 0, 2 and any other value replace the file's contents. WriteLine adds a
        ' line break, so each call writes one line. Encoding.Default is used here and in TextRead,
        ' so text written here reads back the same way.
        Select Case opi
            Case 1
                fm = FileMode.Append
            Case 2
                fm = FileMode.Create
            Case Else
                fm = FileMode.Create
        End Select
        ' A missing file is created empty first, so the FileStream below opens an existing file in
        ' either mode.
        If Not File.Exists(filepath) Then
            Dim fc As StreamWriter = File.CreateText(filepath)
            fc.Close()
        End If
        fs = New FileStream(filepath, fm)
        sw = New StreamWriter(fs, System.Text.Encoding.Default)
        sw.WriteLine(msg)
        sw.Close()
        fs.Close()
        ' An empty path or any I/O error gives False.
        TextWrite = (Err.Number = 0)
    End Function
    '''读取文本
    Function TextRead(ByVal filepath As String) As String
        On Error Resume Next
        Dim fs As FileStream
        Dim sr As StreamReader
        If filepath = "" Then
            TextRead = ""
            Exit Function
        End If
        If File.Exists(filepath) Then
            ' FileShare.ReadWrite lets the file be read while another handle has it open for
            ' writing.
            fs = New FileStream(filepath, FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
            sr = New StreamReader(fs, System.Text.Encoding.Default)
            Dim msg As String
            msg = sr.ReadToEnd()
            sr.Close()
            fs.Close()
            Return msg
        Else
            Return ""
        End If
    End Function
    ''' <summary>获取所有超链接</summary>
    ''' <param name="HtmlCode">要处理的字符串 </param>
    ''' <param name="PageUrl">链接地址</param>
    ''' <param name="FlagStr">过滤标识</param>
    ''' <returns>hashtable</returns>
    Function GetHrefA(ByVal HtmlCode As String, ByVal PageUrl As String, Optional ByVal FlagStr As String = Nothing) As Collections.Hashtable
        On Error Resume Next
        ' Only opening <a ...href...> tags are scanned. Chat, mailto, "#" and "/" links and
        ' filtered file types are dropped, and the rest are resolved with FormatUrl and stored
        ' with the resolved URL as both key and value. urlTemp holds lower-cased URLs, each
        ' wrapped in line feeds, so duplicates are judged case-insensitively. This also keeps
        ' Hashtable.Add from meeting a repeated key.
        Dim returnhashtable As New Collections.Hashtable
        Dim regextr As String
        If HtmlCode <> "" Then
            Dim baseurl, urlTemp As String
            ' The base href is read from the lower-cased page, so baseurl is lower-case. When it
            ' is present, each link is resolved against it instead of the page address.
            baseurl = GetContent(HtmlCode.ToLower(), "<base href=""", """", 0)
            If baseurl = "" Then
                baseurl = GetContent(HtmlCode.ToLower(), "<base href='", "'", 0)
            End If
            urlTemp = ""
            regextr = "<[A|a]\s+[^>]*(h|H)(r|R)(e|E)(f|F)=['""]{0,1}(?<url>[^""'<>]*)['""]{0,1}(|\s+[^>]*)>"
            For Each m As Match In System.Text.RegularExpressions.Regex.Matches(HtmlCode, regextr)
                Dim ATag As String
                ATag = m.Value
                Dim HrefStr As String
                ' The href is tried double-quoted, then single-quoted, then unquoted up to ">",
                ' and finally up to a space. GetContent's case-insensitive search also finds
                ' "HREF=".
                HrefStr = GetContent(ATag, "href=""", """", 0)
                If HrefStr = "" Then
                    HrefStr = GetContent(ATag, "href='", "'", 0)
                End If
                If HrefStr = "" Then
                    HrefStr = GetContent(ATag, "href=", ">", 0)
                    If HrefStr = "" Then
                        HrefStr = GetContent(ATag, "href=", " ", 0)
                    End If
                End If
                ' Removes "amp;" so "&amp;" in a query string becomes "&".
                HrefStr = Replace(HrefStr, "amp;", "").Trim()
                Dim FileExt As String = GetFileExtends(HrefStr)
                Dim FilterExtensions As String = ".png.bmp.jpg.jpeg.gif.doc.zip.rar.exe.mpg.mp3.rm.asf.avi.mpge.swf.pdf"
                If (InStr(HrefStr, "msnim:chat?") = 0) And
                    (InStr(HrefStr, "mailto:") = 0) And
                    (HrefStr <> "#") And
                    (HrefStr <> "/") Then
                    ' A link with no dot has no extension to filter and goes straight to
                    ' resolution. Apart from the extension filter, both branches do the same work.
                    If FileExt <> "" Then
                        ' Wrapping both sides in dots makes this a whole-entry test: "jpg" finds
                        ' ".jpg." but "jp" finds nothing, and the appended "." lets the last entry
                        ' "pdf" match. The extension is whatever follows the URL's last dot, so
                        ' "x.jpg?s=1" gives "jpg?s=1" and is kept.
                        If InStr(FilterExtensions & ".", "." & FileExt & ".") = 0 Then
                            If baseurl = "" Then
                                HrefStr = FormatUrl(HrefStr, PageUrl)
                            Else
                                HrefStr = FormatUrl(HrefStr, baseurl)
                            End If
                            ' FlagStr <> Nothing is also False for "", so an empty FlagStr means
                            ' no filter. Otherwise the resolved URL must contain FlagStr, with
                            ' case counted.
                            If FlagStr <> Nothing Then
                                If InStr(HrefStr, FlagStr) > 0 Then
                                    If InStr(urlTemp, vbLf & HrefStr.ToLower & vbLf) = 0 Then
                                        urlTemp = urlTemp & vbLf & HrefStr.ToLower & vbLf
                                        returnhashtable.Add(HrefStr, HrefStr)
                                    End If
                                End If
                            Else
                                If InStr(urlTemp, vbLf & HrefStr.ToLower & vbLf) = 0 Then
                                    urlTemp = urlTemp & vbLf & HrefStr.ToLower & vbLf
                                    returnhashtable.Add(HrefStr, HrefStr)
                                End If
                            End If
                        End If
                    Else
                        If baseurl = "" Then
                            HrefStr = FormatUrl(HrefStr, PageUrl)
                        Else
                            HrefStr = FormatUrl(HrefStr, baseurl)
                        End If
                        If FlagStr <> Nothing Then
                            If InStr(HrefStr, FlagStr) > 0 Then
                                If InStr(urlTemp, vbLf & HrefStr.ToLower & vbLf) = 0 Then
                                    urlTemp = urlTemp & vbLf & HrefStr.ToLower & vbLf
                                    returnhashtable.Add(HrefStr, HrefStr)
                                End If
                            End If
                        Else
                            If InStr(urlTemp, vbLf & HrefStr.ToLower & vbLf) = 0 Then
                                urlTemp = urlTemp & vbLf & HrefStr.ToLower & vbLf
                                returnhashtable.Add(HrefStr, HrefStr)
                            End If
                        End If
                    End If
                End If
            Next
        End If
        GetHrefA = returnhashtable
    End Function

    ''' <summary>获取所有超链接</summary>
    ''' <param name="HtmlCode">要处理的字符串 </param>
    ''' <param name="PageUrl">链接地址</param>
    ''' <param name="FlagStr">过滤标识</param>
    ''' <returns>hashtable</returns>
    Function GetHref(ByVal HtmlCode As String, ByVal PageUrl As String, Optional ByVal FlagStr As String = Nothing) As Collections.Hashtable
        ' This works like GetHrefA with these differences. The pattern needs the whole anchor
        ' through its closing tag, and no base href is read, so links are always resolved against
        ' PageUrl. xls and txt are filtered as well. Each value is the trimmed href as written,
        ' before "amp;" is removed, while the key is the resolved URL.
        On Error Resume Next
        Dim returnhashtable As New Collections.Hashtable
        Dim regextr As String
        If HtmlCode <> "" Then
            Dim tempHtml, urlTemp As String
            tempHtml = Replace(HtmlCode, "title=", "")
            urlTemp = ""
            ' The inner part allows tags around a single run of text. An anchor such as <a
            ' href=x>a<b>b</b></a>, with text on both sides of a nested tag, does not match, and
            ' its link is not collected.
            regextr = "<[A|a]\s+[^>]*(h|H)(r|R)(e|E)(f|F)=['""]{0,1}(?<url>[^""'<>]*)['""]{0,1}(|\s+[^>]*)>(?:(?:<[^<>]+>)*(?<title>[^<>]*)(?:<[^<>]+>)*)</[a|A]>"
            For Each m As Match In System.Text.RegularExpressions.Regex.Matches(tempHtml, regextr)
                Dim birturl As String
                birturl = m.Groups("url").Value.Trim
                Dim TitleUrl = birturl
                ' The extension is taken from the trimmed href before "amp;" is removed.
                Dim FileExt As String = GetFileExtends(birturl)
                Dim FilterExtensions As String = ".png.bmp.jpg.jpeg.gif.doc.xls.txt.zip.rar.exe.mpg.mp3.rm.asf.avi.mpge.swf.pdf"
                birturl = Replace(birturl, "amp;", "")
                If (InStr(birturl, "msnim:chat?") = 0) And
                    (InStr(birturl, "mailto:") = 0) And
                    (birturl <> "#") And
                    (birturl <> "/") Then
                    If FileExt <> "" Then
                        If InStr(FilterExtensions & ".", "." & FileExt & ".") = 0 Then
                            birturl = FormatUrl(birturl, PageUrl)
                            If FlagStr <> Nothing Then
                                If InStr(birturl, FlagStr) > 0 Then
                                    If InStr(urlTemp, vbLf & birturl.ToLower & vbLf) = 0 Then
                                        urlTemp = urlTemp & vbLf & birturl.ToLower & vbLf
                                        returnhashtable.Add(birturl, TitleUrl)
                                    End If
                                End If
                            Else
                                If InStr(urlTemp, vbLf & birturl.ToLower & vbLf) = 0 Then
                                    urlTemp = urlTemp & vbLf & birturl.ToLower & vbLf
                                    returnhashtable.Add(birturl, TitleUrl)
                                End If
                            End If
                        End If
                    Else
                        birturl = FormatUrl(birturl, PageUrl)
                        If FlagStr <> Nothing Then
                            If InStr(birturl, FlagStr) > 0 Then
                                If InStr(urlTemp, vbLf & birturl.ToLower & vbLf) = 0 Then
                                    urlTemp = urlTemp & vbLf & birturl.ToLower & vbLf
                                    returnhashtable.Add(birturl, TitleUrl)
                                End If
                            End If
                        Else
                            If InStr(urlTemp, vbLf & birturl.ToLower & vbLf) = 0 Then
                                urlTemp = urlTemp & vbLf & birturl.ToLower & vbLf
                                returnhashtable.Add(birturl, TitleUrl)
                            End If
                        End If
                    End If
                End If
            Next
        End If
        GetHref = returnhashtable
    End Function

    ''' <summary>URL地址处理</summary>
    ''' <param name="PrimitiveUrl">原始地址</param>
    ''' <param name="PageUrl">原始地址所在页面地址</param>
    ''' <returns>URL地址</returns>
    Function FormatUrl(ByVal PrimitiveUrl As String, ByVal PageUrl As String) As String
        ' Absolute http or https links come back unchanged. Anything else is joined to PageUrl
        ' according to its form: rooted "/", "./", "../", a path whose first segment holds a dot
        ' (taken as a host), a bare dotted name, or a bare word. Empty input or the "$False$"
        ' marker returns "$False$" at once, while a later empty result comes back as "". A joined
        ' result loses one trailing "/".
        On Error Resume Next
        If InStr(PrimitiveUrl, "https://") > 0 Or InStr(PrimitiveUrl, "http://") > 0 Then
            Return PrimitiveUrl
        End If
        Dim WebUrl As String = ""
        Dim strUrl As String = PageUrl
        Dim Url() As String
        Dim strUrl2 As String
        Dim n As Integer
        If PrimitiveUrl = "" Or strUrl = "" Or PrimitiveUrl = "$False$" Or strUrl = "$False$" Then
            WebUrl = "$False$"
            Return WebUrl
        End If
        PrimitiveUrl = Replace(PrimitiveUrl, "https://", "http://")
        ' A protocol-relative link such as "//cdn.x/a.js" gets an http scheme and is then handled
        ' as absolute.
        If Left(LCase(PrimitiveUrl), 2) = "//" Then
            PrimitiveUrl = "http:" & PrimitiveUrl
        End If
        If Left(LCase(strUrl), 7) <> "http://" And Left(LCase(strUrl), 8) <> "https://" Then
            strUrl = "http://" & strUrl
        End If
        strUrl = Replace(strUrl, "\", "/")
        ' The scheme's "://" is masked as ":\\" so that the "//"-to-"/" collapse and the Split on
        ' "/" leave it intact. It is restored near the end.
        strUrl = Replace(strUrl, "://", ":\\")
        PrimitiveUrl = Replace(PrimitiveUrl, "\", "/")
        If Right(strUrl, 1) <> "/" Then
            If InStr(strUrl, "/") > 0 Then
                If InStr(Right(strUrl, Len(strUrl) - InStrRev(strUrl, "/")), ".") > 0 Then
                Else
                    strUrl = strUrl & "/"
                End If
            Else
                strUrl = strUrl & "/"
            End If
        End If
        ' Url(0) is the scheme and host, for example "http:\\a.com".
        Url = Split(strUrl, "/")
        If Left(LCase(PrimitiveUrl), 7) = "http://" Then
            WebUrl = Replace(PrimitiveUrl, "://", ":\\")
        ElseIf Left((PrimitiveUrl), 1) = "/" Then
            WebUrl = Url(0) & PrimitiveUrl
        ElseIf Left((PrimitiveUrl), 2) = "./" Then
            PrimitiveUrl = Right(PrimitiveUrl, Len(PrimitiveUrl) - 2)
            If Right(strUrl, 1) = "/" Then
                WebUrl = strUrl & PrimitiveUrl
            Else
                WebUrl = Left(strUrl, InStrRev(strUrl, "/")) & PrimitiveUrl
            End If
        ElseIf Left((PrimitiveUrl), 3) = "../" Then
            Do While Left((PrimitiveUrl), 3) = "../"
                PrimitiveUrl = Right(PrimitiveUrl, Len(PrimitiveUrl) - 3)
                n = n + 1
            Loop
            For i = 0 To (UBound(Url) - 1 - n)
                If WebUrl <> "" Then
                    WebUrl = WebUrl & "/" & Url(i)
                Else
                    WebUrl = Url(i)
                End If
            Next
            WebUrl = WebUrl & "/" & PrimitiveUrl
        ElseIf InStr(PrimitiveUrl, "/") > 0 Then
            Dim TempUrl2 As String()
            TempUrl2 = Split(PrimitiveUrl, "/")
            If InStr(TempUrl2(0), ".") > 0 Then
                If Right(PrimitiveUrl, 1) = "/" Then
                    WebUrl = "http:\\" & PrimitiveUrl
                ElseIf InStr(TempUrl2(UBound(TempUrl2) - 1), ".") > 0 Then
                    WebUrl = "http:\\" & PrimitiveUrl
                Else
                    WebUrl = "http:\\" & PrimitiveUrl & "/"
                End If
            Else
                If Right(strUrl, 1) = "/" Then
                    WebUrl = strUrl & PrimitiveUrl
                Else
                    WebUrl = Left(strUrl, InStrRev(strUrl, "/")) & PrimitiveUrl
                End If
            End If
        ElseIf InStr(PrimitiveUrl, ".") > 0 Then
            If Right(strUrl, 1) = "/" Then
                If Right(LCase(PrimitiveUrl), 3) = ".cn" Or Right(LCase(PrimitiveUrl), 3) = "com" Or Right(LCase(PrimitiveUrl), 3) = "net" Or Right(LCase(PrimitiveUrl), 3) = "org" Then
                    WebUrl = "http:\\" & PrimitiveUrl & "/"
                Else
                    WebUrl = strUrl & PrimitiveUrl
                End If
            Else
                If Right(LCase(PrimitiveUrl), 3) = ".cn" Or Right(LCase(PrimitiveUrl), 3) = "com" Or Right(LCase(PrimitiveUrl), 3) = "net" Or Right(LCase(PrimitiveUrl), 3) = "org" Then
                    WebUrl = "http:\\" & PrimitiveUrl & "/"
                Else
                    WebUrl = Left(strUrl, InStrRev(strUrl, "/")) & "/" & PrimitiveUrl
                End If
            End If
        Else
            If Right(strUrl, 1) = "/" Then
                WebUrl = strUrl & PrimitiveUrl & "/"
            Else
                WebUrl = Left(strUrl, InStrRev(strUrl, "/")) & "/" & PrimitiveUrl & "/"
            End If
        End If
        If Left(WebUrl, 1) = "/" Then
            WebUrl = Right(WebUrl, Len(WebUrl) - 1)
        End If
        If WebUrl <> "" Then
            WebUrl = Replace(WebUrl, "//", "/")
            WebUrl = Replace(WebUrl, ":\\", "://")
        Else
            WebUrl = "$False$"
        End If
        strUrl2 = WebUrl
        ' Mid starting at the last position returns the final character, so at most one trailing
        ' "/" is removed.
        If Mid(strUrl2, strUrl2.Length, strUrl2.Length + 1) = "/" Then
            strUrl2 = Mid(strUrl2, 1, strUrl2.Length - 1)
        End If
        Dim n2 As Integer = InStr(strUrl, "https://")
        If n2 > 0 Then
            strUrl2 = Mid(strUrl2, n2, strUrl2.Length)
        End If
        If strUrl2 = "$False$" Then
            strUrl2 = ""
        End If
        If Left(LCase(strUrl), 8) = "https://" Then
            PrimitiveUrl = Replace(PrimitiveUrl, "http://", "https://")
        End If
        Return strUrl2
    End Function

    ''' <summary>获取网站域名地址</summary>
    ''' <param name="Url">网址</param>
    ''' <returns>域名地址</returns>
    Function GetDomainName(ByVal Url As String) As String
        On Error Resume Next
        Dim str As String = ""
        Dim suffix As String = "com.tw|com.hk|com.ru|net.tw|net.hk|net.ru|info|com.cn|net.cn|org.cn|gov.cn|mobi|name|sh|ac|la|travel|tm|us|cc|tv|jobs|asia|hn|lc|hk|bz|com.hk|ws|tel|io|tw|ac.cn|bj.cn|sh.cn|tj.cn|cq.cn|he.cn|sx.cn|nm.cn|ln.cn|jl.cn|hl.cn|js.cn|zj.cn|ah.cn|fj.cn|jx.cn|sd.cn|ha.cn|hb.cn|hn.cn|gd.cn|gx.cn|hi.cn|sc.cn|gz.cn|yn.cn|xz.cn|sn.cn|gs.cn|qh.cn|nx.cn|xj.cn|tw.cn|hk.cn|mo.cn|org.hk|is|edu|mil|au|jp|int|kr|de|vc|ag|in|me|edu.cn|co.kr|gd|vg|co.uk|be|sg|it|ro|com.mo|com|net|org|gov|biz|cn|网络|公司|中国"
        Dim r As New Regex("^(\w*://)?\w*\.?(\w*\.(" & suffix & ")).*$")
        Dim m As Match = r.Match(Url.ToLower)
        str = m.Groups(2).ToString()
        Return str
    End Function


    ''' <summary>获取Email</summary>
    ''' <param name="HtmlCode">要处理的字符串</param>
    ''' <returns>Email;（分隔符)</returns>
    Function GetEmail(ByVal HtmlCode As String) As String
        On Error Resume Next
        Dim tempstr As String = ""
        ' The separator class [@|#] accepts "@", "#" or "|". Only "#" is turned into "@" below,
        ' and only text that then holds an "@" is kept.
        Dim regextr As String = "([a-zA-Z]|[0-9])\w+([-+.]\w+)*[@|#]((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,3}|[0-9]{1,3})"
        For Each m As Match In System.Text.RegularExpressions.Regex.Matches(HtmlCode, regextr)
            Dim birtemail = m.Value
            birtemail = DELChinese(birtemail).ToLower
            ' Duplicates are checked against the lower-cased, CJK-stripped form before "#" is
            ' replaced. The result holds one address per CRLF-ended line.
            If InStr(vbCrLf & tempstr, vbCrLf & birtemail & vbCrLf) <= 0 Then
                birtemail = Replace(birtemail, "#", "@")
                If InStr(birtemail, "@") > 0 Then
                    Dim MailSuffixes As String = ".com|.ac|.net|.cn|.org|.edu|.gov|.biz|.cc|.info|.tv|.name|.其它|.hk|co.uk|.中国|.公司|.网络|.政务|.公益|.中國|.com.cn|.net.cn|.org.cn|.gov.cn|.edu.cn|.ac.cn|.bj.cn|.sh.cn|.tj.cn|.cq.cn|.he.cn|.sx.cn|.nm.cn|.ln.cn|.jl.cn|.hl.cn|.js.cn|.zj.cn|.ah.cn|.fj.cn|.jx.cn|.sd.cn|.ha.cn|.hb.cn|.hn.cn|.gd.cn|.gx.cn|.hi.cn|.sc.cn|.gz.cn|.yn.cn|.xz.cn|.sn.cn|.gs.cn|.qh.cn|.nx.cn|.xj.cn|.tw.cn|.hk.cn|.mo.cn|.其它.cn|.mil.cn|.政務|.網絡|.政务.cn|.公益.cn|.政務.中國|.公益.中國|.政务.中国|.公益.中国|.政務.cn|.政务.中國|.政務.中国|.com|.ad|.ae|.aero|.af|.ag|.ai|.al|.am|.an|.ao|.aq|.ar|.arpa|.as|.asia|.at|.au|.aw|.ax|.az|.ba|.bb|.bd|.be|.bf|.bg|.bh|.bi|.bj|.bm|.bn|.bo|.br|.bs|.bt|.bv|.bw|.by|.bz|.ca|.cat|.cd|.cf|.cg|.ch|.ci|.ck|.cl|.cm|.co|.coop|.cr|.cu|.cv|.cx|.cy|.cz|.de|.dj|.dk|.dm|.do|.dz|.ec|.ee|.eg|.er|.es|.et|.eu|.fi|.fj|.fk|.fm|.fo|.fr|.ga|.gb|.gd|.ge|.gf|.gg|.gh|.gi|.gl|.gm|.gn|.gp|.gq|.gr|.gs|.gt|.gu|.gw|.gy|.hm|.hn|.hr|.ht|.hu|.id|.ie|.il|.im|.in|.int|.io|.iq|.ir|.is|.it|.je|.jm|.jo|.jobs|.jp|.ke|.kg|.kh|.ki|.km|.kn|.kp|.kr|.kw|.ky|.kz|.la|.lb|.lc|.li|.lk|.lr|.ls|.lt|.lu|.lv|.ly|.ma|.mc|.md|.me|.mg|.mh|.mil|.mk|.ml|.mm|.mn|.mo|.mobi|.mp|.mq|.mr|.ms|.mt|.mu|.museum|.mv|.mw|.mx|.my|.mz|.na|.nc|.ne|.nf|.ng|.ni|.nl|.no|.np|.nr|.nu|.nz|.om|.pa|.pe|.pf|.pg|.ph|.pk|.pl|.pm|.pn|.pr|.pro|.ps|.pt|.pw|.py|.qa|.re|.ro|.rs|.ru|.rw|.sa|.sb|.sc|.sd|.se|.sg|.sh|.si|.sj|.sk|.sl|.sm|.sn|.so|.sr|.st|.su|.sv|.sy|.sz|.tc|.td|.tel|.tf|.tg|.th|.tj|.tk|.tl|.tm|.tn|.to|.tp|.tr|.travel|.tt|.tw|.tz|.ua|.ug|.uk|.us|.uy|.uz|.va|.vc|.ve|.vg|.vi|.vn|.vu|.wf|.ws|.ye|.yt|.za|.zm|.zw|.com.hk|.com.tw|.com.sg|.com.au"
                    Dim mailExtends As String = GetFileExtends(birtemail)
                    ' InStr is a plain substring test on the list, so the text after the address's
                    ' last dot passes if it appears anywhere in it, for example "com" or "om".
                    If InStr(MailSuffixes, mailExtends) > 0 Then
                        tempstr = tempstr & birtemail & vbCrLf
                    End If
                End If
            End If
        Next
        Return tempstr
    End Function


    ''' <summary>获取文件后缀</summary>
    ''' <param name="filename">文件名 </param>
    ''' <returns>文件名后缀</returns>
    Function GetFileExtends(ByVal filename As String) As String
        On Error Resume Next
        Dim str As String = ""
        If filename.IndexOf("."c) > 0 Then
            Dim farr As String() = filename.Split(".")

            str = farr(farr.Length - 1)
        End If
        Return str.ToLower
    End Function


    ''' <summary>DEL汉字</summary>
    ''' <param name="HtmlCode">要处理的字符串</param>
    ''' <returns></returns>
    Function DELChinese(ByVal HtmlCode As String) As String
        On Error Resume Next
        Dim tempstr As String = HtmlCode
        ' The range U+4E00 to U+9FA5 covers the common CJK ideographs, so Chinese punctuation and
        ' other characters outside it stay. Each matched character is removed everywhere at once,
        ' so later matches of the same character have nothing left to replace.
        Dim regextr As String = "[\u4e00-\u9fa5]"
        For Each m As Match In System.Text.RegularExpressions.Regex.Matches(HtmlCode, regextr)
            tempstr = Replace(tempstr, m.Value, "")
        Next
        Return tempstr
    End Function


    ''' <summary>将utf-8编码url转为gb2312编码 </summary>
    ''' <param name="strParameter"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Function ChangeURL_gb2312_utf8(ByVal strParameter As String, ByVal EncodingStr As String) As String
        On Error Resume Next
        ChangeURL_gb2312_utf8 = ""
        Dim i As Integer
        Dim c As Integer
        Dim bytes() As Byte
        ' EncodingStr is case-sensitive: only "utf8" uses UTF-8, and every other value uses the
        ' default encoding. Empty input gives "" because UBound of an empty array is -1 and the
        ' loop never runs.
        Select Case EncodingStr
            Case "gb2312"
                bytes = System.Text.Encoding.Default.GetBytes(strParameter)
            Case "utf8"
                bytes = System.Text.Encoding.UTF8.GetBytes(strParameter)
            Case Else
                bytes = System.Text.Encoding.Default.GetBytes(strParameter)
        End Select
        For i = 0 To UBound(bytes)
            c = bytes(i)
            ' Bytes 45 to 58 ("-", ".", "/", digits, ":"), ASCII letters, "?", "&", "%" and "="
            ' are copied as characters, so an already percent-encoded query passes through
            ' unchanged. And binds tighter than Or, so each range pair is tested as written.
            ' Anything else, such as "_", becomes "%5F".
            If c >= 45 And c <= 58 Or c >= 65 And c <= 90 Or c >= 97 And c <= 122 Or c = 63 Or c = 38 Or c = 37 Or c = 61 Then
                ChangeURL_gb2312_utf8 = ChangeURL_gb2312_utf8 & Chr(c)
            ElseIf c = 32 Then
                ChangeURL_gb2312_utf8 = ChangeURL_gb2312_utf8 & "+"
            Else
                ' Two hex digits a byte: byte 10 becomes "%0A". For UTF-8, "中" gives
                ' "%E4%B8%AD", and a space becomes "+".
                ChangeURL_gb2312_utf8 = ChangeURL_gb2312_utf8 & "%" & Hex(c).PadLeft(2, "0"c)
            End If
        Next
    End Function

End Class
