' Runs a background search over a list of search addresses and turns each one that returns results
' into a task: a copied database file, an XML task file and a row in FrmSetup's task list. Callers
' set T_MakeMSearchUrl, T_MakeMSearchName and GetIFGetGSJS1, then call Go, which starts Search on
' a worker thread. Search never touches controls itself; it posts command strings to AddItem,
' which moves to the UI thread and dispatches on the command name, so SaveTaskToData also runs on
' the UI thread. Closing the form aborts the worker.
Imports System.IO
Public Class FrmBars
    Public T_MakeMSearchName As String
    Public T_MakeMSearchUrl As String
    Private SearchTrue As Boolean
    Private T As Threading.Thread
    ''' <summary>
    ''' Written into each task's IfGetCompanyInfo element and shown as 是 or 否 in the task list row.
    ''' </summary>
    Public GetIFGetGSJS1 As Boolean

    Public Delegate Sub AddCallback(ByVal Str As String, ByVal Str2 As String)
    ''' <summary>
    ''' Str is the command and Str2 its payload, with fields joined by "||" for 进度 and 保存. Off the
    ''' UI thread it re-invokes itself through Invoke, which waits, so the worker pauses until each
    ''' command has been handled.
    ''' </summary>
    Private Sub AddItem(ByVal Str As String, ByVal Str2 As String)
        Try
            If Me.Label1.InvokeRequired Then
                Dim d As New AddCallback(AddressOf AddItem)
                Me.Invoke(d, New Object() {Str, Str2})
            Else
                Select Case Str
                    Case "显示"
                        ' Past 25000 characters the whole log is dropped rather than trimmed,
                        ' keeping the box from growing without limit.
                        If Me.TextBox1.TextLength > 25000 Then
                            Me.TextBox1.Clear()
                        End If
                        Me.TextBox1.AppendText(Str2)
                    Case "进度"
                        Dim MySearchNum As String() = Split(Str2, "||")
                        Dim NowNum As Short = MySearchNum(0)
                        Dim AllNum As Short = MySearchNum(1)
                        Dim BL As Integer
                        ' AllNum is never 0 here, because Search stops early when there are no
                        ' URLs. Example: "2||4" gives 50. Values over the Short range throw and
                        ' are swallowed by the empty Catch.
                        BL = Math.Round(NowNum / AllNum * 100, 2)
                        ' The loop index never passes the total, so the final update is exactly
                        ' 100; the clamp is a guard.
                        If BL > 100 Then
                            BL = 100
                        End If
                        Me.Label1.Text = "共有任务 " & AllNum & " 个,正在生成第 " & NowNum & " 个任务..."
                        Me.ProgressBar1.Value = BL
                    Case "保存"
                        Dim Str3() As String = Split(Str2, "||")
                        ' Field order is search address, page count, result count, task title, as
                        ' joined in Search.
                        SaveTaskToData(Str3(0), Str3(1), Str3(2), Str3(3))
                    Case "完成"
                        SearchTrue = False
                        ' Closing raises FormClosed, which aborts the worker; by this point Search
                        ' has already left its loop.
                        Me.Close()
                        MessageBox.Show("所有任务生成完成！请在列表中选择任务开始采集。", "提示", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                    Case "登录"
                        ' A login or error page was returned: FrmIE opens at that address so the
                        ' user can sign in, and this form closes, stopping the search; tasks saved
                        ' earlier remain.
                        MessageBox.Show(Now & "请重新登录，或是按【浏览】后，刷新网页，滑动验证条，再按右上角的【完成登录】，开始任务继续采集数据。" & vbCrLf & Str2)
                        My.Forms.FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，滑动验证条，再按右上角的【完成登录】，开始任务继续采集数据。"
                        My.Forms.FrmIE.txtUrl.Text = Str2
                        My.Forms.FrmIE.Show()
                        My.Forms.FrmIE.Owner = My.Forms.FrmSetup
                        Me.Close()
                    Case "出错"
                        If Me.TextBox1.TextLength > 25000 Then
                            Me.TextBox1.Clear()
                        End If
                        Me.TextBox1.AppendText(Str2)
                        ' Closing here also ends the search, so later addresses are not fetched.
                        Me.Close()
                        MessageBox.Show("获取数据出错！" & vbCrLf & "请先登录阿里巴巴网站，然后再使用。", "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Builds an ID from the current date-time text by stripping separators, AM/PM markers and
    ''' Chinese date and weekday characters, then appends a random whole number from 1 to 10. Two
    ''' calls in the same second differ only in that suffix.
    ''' </summary>
    Private Function MakeClientNumber() '生成一个客户编号
        On Error Resume Next
        ' Assigning Now to the untyped result converts it with the current culture's date format,
        ' so the markers removed below cover several regional formats.
        MakeClientNumber = Now
        MakeClientNumber = Replace(MakeClientNumber, "-", "")
        MakeClientNumber = Replace(MakeClientNumber, ":", "")
        MakeClientNumber = Replace(MakeClientNumber, "PM", "")
        MakeClientNumber = Replace(MakeClientNumber, "AM", "")
        MakeClientNumber = Replace(MakeClientNumber, "上午", "")
        MakeClientNumber = Replace(MakeClientNumber, "下午", "")
        MakeClientNumber = Replace(MakeClientNumber, "\", "")
        MakeClientNumber = Replace(MakeClientNumber, "/", "")
        MakeClientNumber = Replace(MakeClientNumber, "年", "")
        MakeClientNumber = Replace(MakeClientNumber, "月", "")
        MakeClientNumber = Replace(MakeClientNumber, "日", "")
        MakeClientNumber = Replace(MakeClientNumber, " ", "")
        MakeClientNumber = Replace(MakeClientNumber, ".", "")
        MakeClientNumber = Replace(MakeClientNumber, "星期", "")
        MakeClientNumber = Replace(MakeClientNumber, "一", "")
        MakeClientNumber = Replace(MakeClientNumber, "二", "")
        MakeClientNumber = Replace(MakeClientNumber, "三", "")
        MakeClientNumber = Replace(MakeClientNumber, "四", "")
        MakeClientNumber = Replace(MakeClientNumber, "五", "")
        MakeClientNumber = Replace(MakeClientNumber, "六", "")
        MakeClientNumber = Replace(MakeClientNumber, "日", "")
        MakeClientNumber = MakeClientNumber & Int(10 * Rnd() + 1)
    End Function
    Private Sub FrmBars_FormClosed(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosedEventArgs) Handles Me.FormClosed
        On Error Resume Next
        ' On Error Resume Next absorbs the error when Go was never called and T is still Nothing.
        T.Abort()
    End Sub

    Private Sub FrmBars_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        TextBox1.Text = T_MakeMSearchUrl & vbCrLf & vbCrLf & T_MakeMSearchName
    End Sub
    Public Sub Go()
        ' A background thread does not keep the process alive when the main form exits.
        T = New Threading.Thread(AddressOf Search)
        T.Name = "阿里巴巴中国站"
        T.IsBackground = True
        T.Start()
    End Sub

    Private Sub Search()
        On Error Resume Next
        Dim URL1() As String
        Dim Key1() As String

        URL1 = Split(T_MakeMSearchUrl, "https://")
        Key1 = Split(T_MakeMSearchName, ";")
        Dim UrlNum1 As Integer
        UrlNum1 = UBound(URL1)
        If UrlNum1 = 0 Then
            AddItem("完成", "")
            Exit Sub
        End If
        For I As Integer = 0 To UrlNum1
            ' Progress is posted before the wait, so the first update reads "0||" plus the total.
            AddItem("进度", I & "||" & UrlNum1)
            ' Waits five seconds before each address; entry 0 is the text before the first "https://",
            ' so the first fetch waits too.
            If I > 0 Then '每个搜索之间间隔5秒
                System.Threading.Thread.Sleep(5000)
            End If
            Dim SUrl1 As String
            Dim Key2 As String
            SUrl1 = URL1(I)
            Key2 = Key1(I)
            If SUrl1 = "" Then
            Else
                SUrl1 = "https://" & SUrl1
                Dim MySumGet1 As New SumGetCls
                ' First try is a UTF-8 fetch with the shared cookies; an empty reply or a 400 page
                ' triggers a second fetch as gb2312 using the timeout and proxy settings from
                ' Mod_Main.
                Dim HTMLCode1 As String = MySumGet1.GetHtmlCode(SUrl1, "utf8", Mod_Main.aspcookies, SUrl1)
                If HTMLCode1 = "" Or InStr(HTMLCode1, "<title>400 Bad Request</title>") > 0 Then
                    If IfTrySoft = True Then
                        AddItem("状态", vbCrLf & "★★★ 第2次采集列表页" & vbCrLf)
                    End If
                    HTMLCode1 = MySumGet1.GetPageCode(SUrl1, "gb2312", Mod_Main.HttpTimeout, Mod_Main.chkUseProxy, Mod_Main.txtProxyAddress, Mod_Main.txtProxyPort, Mod_Main.txtUserName, Mod_Main.txtPassword, Mod_Main.txtDomain, Mod_Main.aspcookies)
                End If
                ' Deleting first means 2_Co2.txt only ever holds the last fetched address, cookies
                ' and page.
                If File.Exists(Application.StartupPath & "\2_Co2.txt") Then File.Delete(Application.StartupPath & "\2_Co2.txt")
                File.AppendAllText(Application.StartupPath & "\2_Co2.txt", "网址：" & SUrl1 & vbCrLf & vbCrLf & "Cookies：" & Mod_Main.aspcookies & vbCrLf & vbCrLf & vbCrLf & HTMLCode1)
                ' Either marker means the site wants a login; the search stops there and later
                ' addresses are not processed.
                If InStr(HTMLCode1, "<div id=""msgTip"">1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
                    AddItem("登录", SUrl1)
                    Exit Sub
                End If
                If InStr(HTMLCode1, "<div id=""err"" data-spm=""1997481305"" style=""width:350px"">") > 0 Then
                    AddItem("登录", SUrl1)
                    Exit Sub
                End If
                Dim AllNum, AllPages, SoUrl As String
                ' Counts are read from the text between totalCount": and the next ,"; a trailing }
                ' is stripped for when no comma follows the count. Example: "totalCount":120,"
                ' gives "120".
                AllNum = MySumGet1.GetContent(HTMLCode1, "totalCount"":", ",""", 0).Trim
                AllNum = AllNum.Replace("}", "").Trim
                AllPages = MySumGet1.GetContent(HTMLCode1, "pageCount"":", ",""", 0).Trim
                SoUrl = ""
                SoUrl = SUrl1
                If IfTrySoft = True Then
                    MsgBox("AllNum:" & AllNum & vbCrLf & "AllPages:" & AllPages & vbCrLf & "SoUrl:" & SoUrl)
                End If
                ' A zero or non-numeric count ends the whole search with 出错, not just this
                ' address.
                If AllNum = 0 Or MySumGet1.IsNumber(AllNum) = False Then
                    AddItem("出错", "按您输入的关键词及选择项搜索不到数据，请重新输入选择，网址：" & SUrl1)
                    Exit Sub
                End If
                AddItem("保存", SoUrl & "||" & AllPages & "||" & AllNum & "||" & Key2)
            End If
        Next
        ' Posted only after the loop finishes with no early exit.
        AddItem("完成", "")
    End Sub

    ''' <summary>
    ''' Task file and database are both named after one generated ID, tying them together; DbPath
    ''' inside the XML records the link.
    ''' </summary>
    Private Sub SaveTaskToData(ByVal SoURL1 As String, ByVal AllPages As String, ByVal AllNum As String, ByVal TaskTitle2 As String)
        Dim MyClientNumber As String
        MyClientNumber = MakeClientNumber()
        Try
            Dim TaskPath As String = System.Windows.Forms.Application.StartupPath & "\Task\" & MyClientNumber & ".xml"
            Dim DbPath As String = System.Windows.Forms.Application.StartupPath & "\Data\" & MyClientNumber & ".mdb"
            ' An ID that already has a task file makes the method return silently, with no log
            ' line.
            If Dir(TaskPath) <> "" Then
                Exit Sub
            End If
            ' The database is copied from the Mode.dll template first, so a failed copy leaves no
            ' XML or list entry behind.
            FileCopy(System.Windows.Forms.Application.StartupPath & "\Mode.dll", DbPath)
            Dim writer As New Xml.XmlTextWriter(TaskPath, Nothing)
            writer.Formatting = Xml.Formatting.Indented
            writer.WriteStartDocument()
            writer.WriteComment("阿里巴巴会员信息采集软件任务属性,下载地址：Http://www.vendor-site.example")
            writer.WriteStartElement("Task")
            writer.WriteAttributeString("Version", "10.9")
            Dim TaskName As String = TaskTitle2
            ' Brackets are removed from the list name and TaskName element, while ItemContext
            ' keeps the title as given.
            TaskName = Replace(TaskName, "[", "")
            TaskName = Replace(TaskName, "]", "")
            writer.WriteElementString("TaskName", TaskName)
            writer.WriteElementString("SearchType", "Co")
            writer.WriteElementString("AllNum", AllNum)
            ' A new task starts with zero counters and elapsed time, and TaskState 0.
            writer.WriteElementString("FinishNum", "0")
            writer.WriteElementString("Plan", "0")
            writer.WriteElementString("LossTime", "00:00:00")
            writer.WriteElementString("SoUrl", SoURL1)
            writer.WriteElementString("ItemContext", TaskTitle2 & " 建立时间：" & Now())
            writer.WriteElementString("IfGetCompanyInfo", GetIFGetGSJS1)
            writer.WriteElementString("TaskState", "0")
            writer.WriteElementString("PageNum", "0")
            writer.WriteElementString("InfoNum", "0")
            writer.WriteElementString("GetTime", "0")
            writer.WriteElementString("GetEmail", "0")
            writer.WriteElementString("DbPath", DbPath)
            writer.WriteEndElement()
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            Dim IfGetCompany As String
            If GetIFGetGSJS1 = True Then
                IfGetCompany = "是"
            Else
                IfGetCompany = "否"
            End If
            ' Row columns follow the XML: name, result count, two zero counters, elapsed time,
            ' yes/no, context and database path, then search address and "True"; Tag keeps the XML
            ' path to link the row to its file.
            Dim ListItemX1 As ListViewItem = My.Forms.FrmSetup.Lv_List.Items.Add(TaskName, 0)
            ListItemX1.SubItems.AddRange(New String() {AllNum, 0, 0, "00:00:00", IfGetCompany, TaskTitle2 & " 建立时间：" & Now(), DbPath})
            ListItemX1.SubItems.Add(SoURL1)
            ListItemX1.SubItems.Add("True")
            ListItemX1.Tag = TaskPath
            AddItem("显示", "  建立任务成功！" & vbCrLf)
        Catch ex As Exception
            ' Files written before the failure are left on disk; only the log reports it.
            AddItem("显示", "  建立任务失败！" & ex.Message & vbCrLf)
        End Try
    End Sub
End Class
