' Looks up e-mail addresses for one member on a background thread and writes the result to that
' member's row in the DataList table. Go starts the thread. The thread fetches the member's site
' pages and the pages they link to, falls back to Baidu result pages when enabled, and every path
' ends in SaveEmailToData, whether or not an address was found. Each status line and result row
' reaches FrmSearchEmail2 through AddItem, which hands the call to the UI thread. The "完成" message
' closes this form and re-enables that form's TimerGo for the next member. Timer1 counts ticks up
' to GetEmailMaxTime and gives the member up with "无" unless the shared StopSearchTrue flag is
' already set.
Imports System.Threading
Public Class SearchEmail
    ''' <summary>
    ''' OLE DB connection string; each database call opens and disposes its own connection with it.
    ''' </summary>
    Public EStrconn As String
    ''' <summary>
    ''' Row id of the member being searched; Search receives it through Go, and Timer1 writes to it
    ''' when time runs out.
    ''' </summary>
    Public Eid As Integer
    Public EConame As String
    Public EURL As String
    ''' <summary>
    ''' Separator appended after every saved address, so a stored list ends with it, e.g. "a@x"
    ''' &amp; compart &amp; "b@y" &amp; compart.
    ''' </summary>
    Public compart As String
    ''' <summary>
    ''' Cap on linked pages fetched per site page; 0 or less means no cap.
    ''' </summary>
    Public MaxInt As Integer
    ''' <summary>
    ''' Pause in seconds after saving, before "完成" starts the next member; 0 skips it.
    ''' </summary>
    Public SleepInt As Integer
    Public IfSearchBaidu As Boolean = False
    Public IfSaveAll As Boolean = True
    Dim Td As Thread
    ''' <summary>
    ''' Set once a result is saved or the form closes, so Timer1 no longer writes "无" over the
    ''' record.
    ''' </summary>
    Dim StopSearchTrue As Boolean = False
    ''' <summary>
    ''' Tick counter that Timer1 compares with GetEmailMaxTime.
    ''' </summary>
    Dim n As Integer
    ''' <summary>
    ''' This flag and the next select which of the two Baidu queries SearchToBaidu runs.
    ''' </summary>
    Public IFSearchCom As Boolean
    Public IFSearchLinkMan As Boolean

    Delegate Sub AddItemCallback(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String, ByVal Str3 As String)
    Private Sub AddItem(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String, ByVal Str3 As String)
        On Error Resume Next
        ' Calls from the search thread are passed to the UI thread with Invoke, which blocks the
        ' worker until the branch below has run.
        If Me.TextBox1.InvokeRequired Then
            Dim d As New AddItemCallback(AddressOf AddItem)
            Me.Invoke(d, New Object() {StrType, Str1, Str2, Str3})
        Else
            ' Sets the flag before closing so Timer1 cannot reach its timeout path, then restarts
            ' the outer loop through TimerGo.
            If StrType = "完成" Then
                StopSearchTrue = True
                Me.Close()
                ' The shared log is cleared once it passes 25000 characters, so it cannot grow
                ' without bound across members.
                If FrmSearchEmail2.TextBox1.TextLength > 25000 Then
                    FrmSearchEmail2.TextBox1.Clear()
                End If
                FrmSearchEmail2.TextBox1.AppendText(Str1 & "完成,继续下一个会员..." & vbCrLf & _
                "-----------------------------" & vbCrLf)
                FrmSearchEmail2.TimerGo.Enabled = True
            ElseIf StrType = "显示" Then
                ' Adds a result row holding the company name with image index 0 and the addresses
                ' as its one subitem.
                With FrmSearchEmail2.ListView1.Items.Add(Str1, 0)
                    .SubItems.AddRange(New String() {Str2})
                End With
            ElseIf StrType = "状态" Then
                If FrmSearchEmail2.TextBox1.TextLength > 25000 Then
                    FrmSearchEmail2.TextBox1.Clear()
                End If
                FrmSearchEmail2.TextBox1.AppendText(Str1 & Str2 & vbCrLf & _
                                 "-----------------------------" & vbCrLf)
            End If
        End If
    End Sub

    Private Sub SearchEmail_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' Closing from any path sets the flag and aborts the worker; errors such as Td still being
        ' Nothing because Go never ran are skipped.
        On Error Resume Next
        StopSearchTrue = True
        Td.Abort()
    End Sub
    Private Sub SearchEmail_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    End Sub
    Public Sub Go()
        On Error Resume Next
        Td = New Thread(AddressOf SearchEmailGo)
        ' Background thread, so it does not keep the process alive once the foreground threads
        ' end.
        Td.IsBackground = True
        Td.Start()
    End Sub
    Private Sub SearchEmailGo()
        ' Thread entry point; the member fields must be set before Go is called.
        Search(Eid, EConame, EURL)
    End Sub
    Private Sub Search(ByVal ID As Integer, ByVal CompanyNameStr As String, ByVal SiteUrl As String)
        On Error Resume Next
        ' With no site the search either goes straight to Baidu or records "无" at once.
        If SiteUrl = "" Then
            If IfSearchBaidu Then
                AddItem("状态", "该会员没有企业网站，转到百度进行搜索.", "", "")
                SearchToBaidu(ID, CompanyNameStr)
            Else
                AddItem("状态", CompanyNameStr & " 该会员没有企业网站，继续下一个", "", "")
                SaveEmailToData("无", ID, CompanyNameStr)
            End If
        Else
            Dim cls As New SumGetCls

            AddItem("状态", CompanyNameStr & ":" & SiteUrl, "", "")
            If InStr(SiteUrl, "https://") > 0 Then
                SiteUrl = Replace(SiteUrl, "https://", "http://")
            End If

            Dim SiteUrlArr() As String = Split(SiteUrl, "http://")
            Dim Getcodes As String
            For i As Integer = 0 To UBound(SiteUrlArr)
                Dim Gstr As String = SiteUrlArr(i)
                If CheckUrl(Gstr) Then
                    Dim s As String = "http://" & Gstr
                    AddItem("状态", CompanyNameStr & ",采集网址:", s, "")
                    AddItem("状态", CompanyNameStr & ":" & s, "", "")
                    Dim DomainStr As String = cls.GetDomainName(s)
                    ' The first fetch decodes as gb2312; a page declaring utf-8 is fetched again
                    ' as utf8 below.
                    Getcodes = cls.GetPageCode(s, "gb2312", HttpTimeout, False, "", 0, "", "", "", Nothing)
                    If Getcodes <> "" Then
                        Dim str As String
                        ' A meta refresh is followed once: the URL= value inside its content
                        ' attribute is resolved against the current page with FormatUrl.
                        If InStr(Getcodes, "<meta http-equiv=""refresh"" content=") > 0 Then
                            Dim urlStr As String
                            urlStr = cls.GetContent(Getcodes, "<meta http-equiv=""refresh"" content=", ">", 0)
                            urlStr = cls.GetContent(urlStr, "URL=", """", 0)
                            urlStr = cls.FormatUrl(urlStr, s)
                            ' The followed page stands for the site from here on.
                            s = urlStr
                            Getcodes = cls.GetPageCode(urlStr, "", HttpTimeout, False, "", 0, "", "", "", Nothing)
                        End If
                        ' Lower-casing makes the charset test case-insensitive; after a redirect
                        ' the refetch uses s, which by then is the followed page.
                        If InStr(Getcodes.ToLower, "charset=utf-8") > 0 Then
                            Getcodes = cls.GetPageCode(s, "utf8", HttpTimeout, False, "", 0, "", "", "", Nothing)
                        End If
                        ' GetEmail's result is split on vbCrLf by HasNewEmail and SaveEmailToData.
                        str = cls.GetEmail(Getcodes)
                        ' The first page yielding an address not yet saved for any member ends the
                        ' whole search, skipping the search-engine fallback.
                        If HasNewEmail(str) Then
                            SaveEmailToData(str, ID, CompanyNameStr)
                            Exit Sub
                        Else
                            Dim h As Hashtable
                            ' Each link GetHrefA returns, taken from the hashtable keys, is
                            ' fetched in turn until one yields a new address.
                            h = cls.GetHrefA(Getcodes, s, DomainStr)
                            Dim NumInt As Integer = 0
                            For Each de As DictionaryEntry In h
                                Dim u As String = de.Key
                                If CheckUrl(u) Then
                                    ' Only links passing CheckUrl count toward MaxInt; with MaxInt
                                    ' 3 the fourth such link exits the loop before it is fetched.
                                    If MaxInt > 0 Then
                                        NumInt = NumInt + 1
                                        If NumInt > MaxInt Then
                                            Exit For
                                        End If
                                    End If
                                    AddItem("状态", CompanyNameStr & " " & u, "", "")
                                    Dim Getcode As String = cls.GetPageCode(u, "", HttpTimeout, False, "", 0, "", "", "", Nothing)
                                    Dim str2 As String = cls.GetEmail(Getcode)
                                    If HasNewEmail(str2) Then
                                        SaveEmailToData(str2, ID, CompanyNameStr)
                                        Exit Sub
                                    End If
                                End If
                            Next
                        End If
                    End If
                End If
            Next
            ' Reached only when no fetched page yielded a new address.
            If IfSearchBaidu Then
                AddItem("状态", CompanyNameStr & " 会员企业网站搜索不到邮箱，转到百度进行搜索...", "", "")
                SearchToBaidu(ID, CompanyNameStr)
            Else
                AddItem("状态", CompanyNameStr & " 搜索不到邮箱，继续下一个", "", "")
                SaveEmailToData("无", ID, CompanyNameStr)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Rejects empty or dash URLs, any URL containing one of the fixed substrings, and any URL
    ''' containing a non-empty line of EmailReURLstr; because matching is by substring, a pattern
    ''' also blocks longer hosts that contain it.
    ''' </summary>
    Private Function CheckUrl(ByVal URL As String) As Boolean
        On Error Resume Next
        If URL = "" Or URL = "—" Then
            CheckUrl = False
        Else
            Dim str1 As String = URL
            Dim str2 As String = "alibaba.com|/athena/|365e.com|xx.com|taobao.com|hc360.com"
            For Each i0 As String In Split(str2, "|")
                If InStr(str1, i0) > 0 Then
                    CheckUrl = False
                    Exit Function
                End If
            Next
            ' CRLF is turned into LF so either line ending yields the same patterns; blank lines
            ' are skipped because InStr with an empty pattern returns 1 and would reject every
            ' URL.
            For Each i0 As String In Split(Replace(EmailReURLstr, vbCrLf, vbLf), vbLf)
                If i0 <> "" Then
                    If InStr(str1, i0) > 0 Then
                        CheckUrl = False
                        Exit Function
                    End If
                End If
            Next
            CheckUrl = True
        End If
    End Function
    ''' <summary>
    ''' The addresses on a Baidu result page, or "" when none of them is new (HasNewEmail). Highlight
    ''' tags are stripped so an address broken up by them reads as one string for GetEmail.
    ''' </summary>
    Private Function BaiduEmail(ByVal co As String) As String
        co = Replace(co.ToLower, "<font color=#C60A00>", "")
        co = Replace(co, "<font color=""#c60a00"">", "")
        co = Replace(co, "</font>", "")
        co = Replace(co, "<em>", "")
        co = Replace(co, "</em>", "")
        Dim Found As String = New SumGetCls().GetEmail(co)
        Return If(HasNewEmail(Found), Found, "")
    End Function
    Private Sub SearchToBaidu(ByVal ID As Integer, ByVal CompanyNameStr As String)
        ' Runs the company-name query when IFSearchCom is set, and the second query only when the
        ' first found no new address and IFSearchLinkMan is set; a disabled query leaves co as "".
        On Error Resume Next
        Dim UrlStr As String
        Dim cls As New SumGetCls
        Dim co As String
        If IFSearchCom Then
            ' The company name is percent-escaped with Uri.EscapeDataString and followed by an
            ' encoded mailto "@" term.
            UrlStr = "http://www.baidu.com/s?lm=0&si=&rn=50&ie=gb2312&ct=0&wd=" & Uri.EscapeDataString(CompanyNameStr) & "%20mailto%20""@""&pn=0&ver=0&cl=3&uim=3&usm=0"
            AddItem("状态", "以公司名称为关键词查询：" & UrlStr, "", "")
            co = cls.GetPageCode(UrlStr, "", HttpTimeout, False, "", 0, "", "", "", Nothing)
        Else
            co = ""
        End If
        Dim str As String = BaiduEmail(co)
        If str = "" Then
            If IFSearchLinkMan Then
                UrlStr = "http://www.baidu.com/s?lm=0&si=&rn=50&ie=gb2312&ct=0&wd=" & Uri.EscapeDataString(CompanyNameStr) & "%20mailto%20""@""&pn=0&ver=0&cl=3&uim=3&usm=0"
                AddItem("状态", "以公司名称为关键词查不到邮箱，将以个人姓名为关键词查询:" & UrlStr, "", "")
                co = cls.GetPageCode(UrlStr, "", HttpTimeout, False, "", 0, "", "", "", Nothing)
                str = BaiduEmail(co)
            Else
                co = ""
            End If
        End If
        If str <> "" Then
            SaveEmailToData(str, ID, CompanyNameStr)
        Else
            AddItem("状态", CompanyNameStr & " 搜索不到邮箱，继续下一个", "", "")
            SaveEmailToData("无", ID, CompanyNameStr)
        End If
    End Sub

    Private Sub SaveEmailToData(ByVal EmailStr As String, ByVal ID As String, ByVal CompanyNameStr As String)
        ' Every search path ends here: the found list is filtered to addresses not yet saved, the
        ' result or "无" is written, then the method pauses and signals "完成".
        On Error Resume Next
        Dim EAll As String = ""
        If EmailStr <> "无" Then
            ' Each line is checked again with SelectData; with compart ";" and new addresses a and
            ' b, EAll becomes "a;b;".
            For Each i0 As String In Split(EmailStr, vbCrLf)
                If i0 <> "" Then
                    If SelectData(i0) Then
                        If EAll <> "" Then
                            EAll = EAll & i0 & compart
                        Else
                            EAll = i0 & compart
                        End If
                    Else
                        AddItem("状态", i0.ToLower & " " & "此邮箱已经存在...", "", "")
                    End If
                End If
            Next
            ' Splitting on compart puts the first address in Eaa(0), e.g. "a" from "a;b;"; if no
            ' line passed SelectData, EAll is "" and Split returns one empty element, so "" is
            ' stored.
            If IfSaveAll = False Then
                Dim Eaa() As String = Split(EAll, compart)
                Dim Eoneaddress As String = Eaa(0)
                SaveData(ID, Eoneaddress)
                AddItem("显示", CompanyNameStr, Eoneaddress, "")
                AddItem("状态", CompanyNameStr, _
                        "共有邮箱：" & EAll & vbCrLf & vbCrLf & _
                        "未选中保存多个，当前只保存一个：" & Eoneaddress, "")
            Else
                SaveData(ID, EAll)
                AddItem("显示", CompanyNameStr, EAll, "")
                AddItem("状态", CompanyNameStr, EAll, "")
            End If
        Else
            EAll = "无"
            SaveData(ID, "无")
            AddItem("状态", CompanyNameStr, " 查不到邮件继续下一个会员...", "")
        End If
        ' Saved: Timer1 no longer abandons the record (and overwrites it with "无") during the pause.
        StopSearchTrue = True
        ' The sleep runs on the worker thread, so the UI keeps responding while the next member
        ' waits.
        If SleepInt > 0 Then
            AddItem("状态", "暂停　" & SleepInt & " 秒后继续下一个会员", "", "")
            Thread.Sleep(SleepInt * 1000)
        End If
        ' Sent last, so the next member starts only after the save and the pause.
        AddItem("完成", CompanyNameStr, "", "")
    End Sub
    ''' <summary>
    ''' True when one address of the vbCrLf-separated list is not yet saved for any member; an
    ''' address already saved is no find for this one.
    ''' </summary>
    Private Function HasNewEmail(ByVal EmailStr As String) As Boolean
        For Each i0 As String In Split(EmailStr, vbCrLf)
            ' Stops at the first new address, so lines after a hit are never queried.
            If i0 <> "" AndAlso SelectData(i0) Then Return True
        Next
        Return False
    End Function
    Private Function SelectData(ByVal Email As String) As Boolean
        Try
            Dim Conn As New System.Data.OleDb.OleDbConnection(EStrconn)
            Conn.Open()
            Dim Strsql As String = "select * from [DataList] where email like ?"
            Dim Dbcomd As New System.Data.OleDb.OleDbCommand(Strsql, Conn)
            Dbcomd.Parameters.AddWithValue("?", "%" & Email & "%")
            Dim SelectRows As Integer = 0
            ' ExecuteScalar returns Nothing when the query yields no rows, which is the case where
            ' the address is not yet stored.
            If Dbcomd.ExecuteScalar Is Nothing Then
                SelectRows = 1
            Else
                SelectRows = 0
            End If
            Conn.Close()
            Conn.Dispose()
            If SelectRows = 1 Then
                Return True
            Else
                Return False
            End If
        Catch ex As Exception
            AddItem("状态", "数据库查询出错,可能不能正常保存邮箱...", "", "")
            Return True
        End Try
    End Function
    ''' <summary>
    ''' Overwrites the email column of row ID; OLE DB parameters are positional, so the two
    ''' AddWithValue calls must stay in SET-then-WHERE order.
    ''' </summary>
    Private Sub SaveData(ByVal ID As Integer, ByVal Email As String)
        Try
            Dim Conn As New System.Data.OleDb.OleDbConnection(EStrconn)
            Conn.Open()
            Dim Strsql As String = "update [DataList] set email=? where id =?"
            Dim Dbcomd As New System.Data.OleDb.OleDbCommand(Strsql, Conn)
            Dbcomd.Parameters.AddWithValue("?", Email)
            Dbcomd.Parameters.AddWithValue("?", ID)
            Dbcomd.ExecuteNonQuery()
            Dbcomd.Dispose()
            Strsql = Nothing
            Conn.Close()
            Conn.Dispose()
        Catch ex As Exception
            AddItem("状态", "SaveData出错 " & ex.Message, "", "")
        End Try
    End Sub
    ''' <summary>
    ''' Each tick advances n and shows n/GetEmailMaxTime. The first tick past the limit with no
    ''' result saved stores "无", closes the form (which aborts the worker) and restarts TimerGo;
    ''' with a limit of 60, tick 61 does this.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        n += 1
        TextBox1.Text = n & "/" & GetEmailMaxTime
        If n > GetEmailMaxTime And Not StopSearchTrue Then
            StopSearchTrue = True
            SaveData(Eid, "无")
            Me.Close()
            FrmSearchEmail2.TextBox1.AppendText("达到最大用时仍未填补到邮箱，继续下一个会员..." & vbCrLf & vbCrLf & vbCrLf)
            FrmSearchEmail2.TimerGo.Enabled = True
        End If
    End Sub
End Class
