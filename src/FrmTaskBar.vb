' Turns a semicolon-separated list of search URLs and names into saved crawl tasks. For each URL a
' background thread downloads the listing page and reads the total item count and page count,
' using left and right text markers loaded from a site rule XML. It then derives a page-URL
' template from the "next page" link. Results return to the UI thread through AddItem, whose 保存
' case writes a task XML, copies a database template and adds a row to FrmSetup.Lv_List.
' GoGetTaskInfo must be called after the public fields are set; it loads the rules first and, when
' cookies are required, waits for WebBrowser1 before starting the thread.
Option Strict Off
Option Explicit On
Imports System.Collections.Generic
Imports System.Threading
Imports System.Data.OleDb
Imports System.Management
Imports System.Xml
Public Class FrmTaskBar
    ''' <summary>
    ''' Set by the caller before GoGetTaskInfo. Search skips element 0 when splitting the name and
    ''' URL lists, so both strings are expected to start with ";" and list names and URLs in the
    ''' same order.
    ''' </summary>
    Public T_MakeMSearchName As String
    Public T_MakeMSearchUrl As String
    Public T_SiteName As String
    Public T_GetXmlFilePath As String
    Public T_TaskTitle As String
    Public T_TxtContext As String
    Public T_StratPages As String
    ''' <summary>
    ''' Matches AddItem's signature, so AddItem can pass itself to Invoke.
    ''' </summary>
    Public Delegate Sub AddCallback(ByVal Str As String, ByVal Str2 As String)
    '定义变量
    Dim Charset As String
    ''' <summary>
    ''' LoadXml fills these from the site rule file; several are kept as strings and converted with
    ''' CBool or CInt where they are used.
    ''' </summary>
    Dim IFGetInfoCount As String
    Dim InfoCountCodeIFRex As Boolean
    Dim InfoCountCodeL As String
    Dim InfoCountCodeR As String
    Dim IFGetPageCount As String
    Dim GetPageCountCodeIFRex As String
    Dim GetPageCountCodeL As String
    Dim GetPageCountCodeR As String
    Dim GetListPageURLCodeIFRex As Boolean
    Dim GetListPageURLCodeL As String
    Dim GetListPageURLCodeR As String
    Dim GetListPageURLFlag As String
    Dim GetListPageURLFlag2 As String
    Dim MaxOnePageInfo As Integer
    Dim MaxPages As Integer
    Dim GetListPageUpdateNum As Integer
    Dim GetListPageStartID As Integer
    Dim IFGetCookies As Boolean
    Dim GetCookiesOpenUrl As String
    Dim GetHttpMethod As String
    Dim PostDatas As String

    Dim SiteCookes As String = "" '新增cookies值，用于采集详细信息跟踪访问
    ''' <summary>
    ''' Running flag shared by the UI and the worker thread. GoGetTaskInfo sets it; a rule-load
    ''' failure, the end of Search and the 完成 case clear it. While it is False, gettaskinfo returns
    ''' at once and closing the form does not prompt.
    ''' </summary>
    Dim SearchTrue As Boolean
    ''' <summary>
    ''' Stays Nothing until GetStart runs, which is how DocumentCompleted tells the first completed
    ''' page from later ones.
    ''' </summary>
    Dim T As Thread
    ''' <summary>
    ''' Per-URL results reused across the loop in Search; they are written on the worker thread and
    ''' T_Infos is read again by SaveTaskToData on the UI thread.
    ''' </summary>
    Dim T_Pages As String
    Dim T_Infos As String
    ''' <summary>
    ''' Single message dispatcher keyed by Str. Off the UI thread it re-enters itself through
    ''' Invoke, which blocks the worker until the UI has handled the message, so saves happen in URL
    ''' order. Every exception is swallowed, so a failed save or display stays silent.
    ''' </summary>
    Private Sub AddItem(ByVal Str As String, ByVal Str2 As String)
        Try
            If Label1.InvokeRequired Then
                Dim d As New AddCallback(AddressOf AddItem)
                Me.Invoke(d, New Object() {Str, Str2})
            Else
                Select Case Str
                    Case "完成"
                        SearchTrue = False
                        MessageBox.Show("所有任务生成完成！请在列表中选择任务开始采集。", "提示", MessageBoxButtons.OK, MessageBoxIcon.None, MessageBoxDefaultButton.Button1)
                    Case "显示"
                        ' The log box is emptied once it passes 25000 characters so it cannot grow
                        ' without bound; the new text is appended after the clear.
                        If TextBox1.TextLength > 25000 Then
                            TextBox1.Clear()
                        End If
                        TextBox1.AppendText(Str2)
                    Case "进度"
                        Label1.Text = Str2
                    Case "出错"
                        If TextBox1.TextLength > 25000 Then
                            TextBox1.Clear()
                        End If
                        TextBox1.AppendText(Str2)
                    Case "保存"
                        Dim Temp() As String
                        ' The payload is SoURL||Pages||Infos||Name as built in gettaskinfo. With
                        ' fewer than four parts, Temp(3) throws and the Catch below swallows it.
                        Temp = Split(Str2, "||")
                        SaveTaskToData(Temp(0), Temp(1), Temp(2), Temp(3))
                End Select
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Function MakeClientNumber()
        ' Strips separators and AM/PM markers from the current time's text, so the digits depend
        ' on the system date format, then adds a random 1 to 10 (Int(10 * Rnd() + 1)). Two calls
        ' in the same second can therefore still return the same number.
        MakeClientNumber = Int(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Replace(Now, "-", ""), " ", ""), ":", ""), "PM", ""), "AM", ""), "上午", ""), "下午", ""), "\", ""), "/", "")) + Int((10 * Rnd()) + 1)
    End Function
    Private Sub SaveTaskToData(ByVal SoURL1 As String, ByVal T_Pages1 As String, ByVal T_Infos1 As String, ByVal TaskTitle2 As String)
        Try
            ' One number names both the task XML and its database, so the two files pair up by
            ' name.
            Dim ClientsNumber As String = MakeClientNumber()
            Dim xmlfile As String = Application.StartupPath & "\Task\" & ClientsNumber & ".xml"
            Dim TaskDb As String = Application.StartupPath & "\Data\" & ClientsNumber & ".mdb"
            Dim IfGetCompany As String
            ' Dir returns "" when the file is absent, so only a name collision asks before
            ' overwriting.
            If Dir(xmlfile) <> "" Then
                If MessageBox.Show("此任务已存在,确定将覆盖原任务!", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) <> Windows.Forms.DialogResult.OK Then Exit Sub
                Try
                    ' Finds the list row whose Tag holds this XML path; any error while deleting
                    ' the old files is ignored.
                    For i As Integer = 0 To CShort(FrmSetup.Lv_List.Items.Count - 1)
                        If FrmSetup.Lv_List.Items(i).Tag = xmlfile Then
                            ' The row goes first, so a missing or locked file cannot leave it
                            ' beside the new one. Sub-item 7 is the database path, matching the
                            ' column order added further down.
                            Dim Old As ListViewItem = FrmSetup.Lv_List.Items(i)
                            FrmSetup.Lv_List.Items.RemoveAt(i)
                            Kill(Old.Tag)
                            Kill(Old.SubItems(7).Text)
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            End If
            ' The new task database is a copy of Mode.dll. It is copied first, so a failed copy
            ' leaves no task file or list entry behind.
            FileCopy(Application.StartupPath & "\Mode.dll", TaskDb)
            ' Passing Nothing as the encoding makes the writer use UTF-8, and an existing file at
            ' this path is overwritten.
            Dim writer As New Xml.XmlTextWriter(xmlfile, Nothing)
            writer.Formatting = Xml.Formatting.Indented
            '开始创建文档
            writer.WriteStartDocument()
            writer.WriteComment("阿里巴巴会员信息采集软件任务属性,下载地址：Http://www.software-download.example")

            '创建根节点
            writer.WriteStartElement("Task")
            writer.WriteAttributeString("Version", "10.0")

            '创建子节点
            '任务名称
            writer.WriteElementString("TaskName", TaskTitle2)
            '总数
            writer.WriteElementString("AllNum", T_Infos)
            '已采集
            writer.WriteElementString("FinishNum", "0")
            '百份比
            writer.WriteElementString("Plan", "0")
            '已经过时间
            writer.WriteElementString("LossTime", "00:00:00")
            '原地址
            writer.WriteElementString("SoUrl", SoURL1)
            '备注
            writer.WriteElementString("ItemContext", TaskTitle2)


            '是否获取公司信息
            writer.WriteElementString("IfGetCompanyInfo", "True")

            '任务状态
            writer.WriteElementString("TaskState", "0")
            '已采集页数
            writer.WriteElementString("PageNum", "0")

            '已采集信息数
            writer.WriteElementString("InfoNum", "0")
            '获取耗时
            writer.WriteElementString("GetTime", "0")
            '通过Email验证
            writer.WriteElementString("GetEmail", "0")

            '数据库地址
            writer.WriteElementString("DbPath", TaskDb)

            writer.WriteEndElement()
            '结束创建文档
            writer.WriteEndDocument()
            writer.Flush()
            writer.Close()
            ' Always 是 here, matching the IfGetCompanyInfo value written above.
            IfGetCompany = "是"
            '添加到任务管理列表
            Dim lvt As ListViewItem = FrmSetup.Lv_List.Items.Add(TaskTitle2, 0)
            ' Column order is count, 0, 0, time, company info (是/否), title, database path. Code
            ' elsewhere reads the path back as index 7, so keep this order.
            lvt.SubItems.AddRange(New String() {T_Infos, 0, 0, "00:00:00", IfGetCompany, TaskTitle2, TaskDb})
            ' Appended after the database path, so the source URL lands at index 8 and the flag at
            ' index 9.
            lvt.SubItems.Add(SoURL1)
            lvt.SubItems.Add("True")
            ' The overwrite lookup earlier in this method matches rows on this Tag.
            lvt.Tag = xmlfile
            AddItem("显示", "  建立任务成功！" & vbCrLf)
        Catch ex As Exception
            ' A failure at any step, including the template copy or the XML write, ends up here
            ' with only the message logged.
            AddItem("显示", "  建立任务失败！" & ex.Message & vbCrLf)
        End Try
    End Sub
    Private Sub FrmTaskBar_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        ' If no thread was ever started, T is Nothing and T.Abort raises, which Resume Next skips.
        On Error Resume Next
        If SearchTrue = True Then
            Dim Abort As MsgBoxResult = MessageBox.Show("任务属性还没有获取完成，中途关闭可能会出错" & vbCrLf & vbCrLf & "您确定要关闭吗？", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Exclamation)
            If Abort = Windows.Forms.DialogResult.Cancel Then
                ' Cancelling keeps the form open while the worker is still generating.
                e.Cancel = True
                Exit Sub
            End If
        End If
        T.Abort()
        Exit Sub
    End Sub

    Private Sub FrmTaskBar_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Shows the raw URL and name lists until GetStart replaces the text.
        TextBox1.Text = T_MakeMSearchUrl & vbCrLf & vbCrLf & T_MakeMSearchName
    End Sub
    Public Sub GoGetTaskInfo()
        SearchTrue = True
        LoadXml()
        ' LoadXml clears SearchTrue when the rule file cannot be read or converted.
        If SearchTrue = False Then
            MessageBox.Show("系统性错误！请重新安装软件。", "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Me.Close()
            Exit Sub
        End If
        If IFGetCookies = True Then
            ' In cookie mode the search starts later, from DocumentCompleted, after the page has
            ' loaded.
            WebBrowser1.Navigate(GetCookiesOpenUrl)
            Exit Sub
        Else
            GetStart()
        End If
    End Sub
    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' IsBusy screens out completions of frames while the main page is still loading.
        If WebBrowser1.IsBusy = False Then
            SiteCookes = WebBrowser1.Document.Cookie
            ' Only the first completed page starts the search; a redirect or refresh fires again.
            If SiteCookes <> "" And T Is Nothing Then
                GetStart()
            End If
        End If
    End Sub
    Private Sub GetStart()
        TextBox1.Text = "任务正在开始:" & Now
        ' A background thread does not keep the process alive after the form closes; it is named
        ' after the site.
        T = New Thread(AddressOf Search)
        T.Name = T_SiteName
        T.IsBackground = True
        T.Start()
    End Sub
    Private Sub LoadXml()
        Try
            Dim MyDoc As New Xml.XmlDocument
            ' With no resolver, external resources such as DTDs are not fetched while loading.
            MyDoc.XmlResolver = Nothing
            MyDoc.Load(Application.StartupPath & "\SiteList\getalibabacom.xml")
            '读取信息
            '开始处理关键参数
            IFGetInfoCount = MyDoc.SelectSingleNode("Doc/IFGetInfoCount").InnerText
            ' A missing node fails with a null reference and bad text fails in CBool or CInt; both
            ' reach the Catch, which clears SearchTrue.
            InfoCountCodeIFRex = CBool(MyDoc.SelectSingleNode("Doc/InfoCountCodeIFRex").InnerText)
            InfoCountCodeL = MyDoc.SelectSingleNode("Doc/InfoCountCodeL").InnerText
            InfoCountCodeR = MyDoc.SelectSingleNode("Doc/InfoCountCodeR").InnerText
            IFGetPageCount = MyDoc.SelectSingleNode("Doc/IFGetPageCount").InnerText
            GetPageCountCodeIFRex = MyDoc.SelectSingleNode("Doc/GetPageCountCodeIFRex").InnerText
            GetPageCountCodeL = MyDoc.SelectSingleNode("Doc/GetPageCountCodeL").InnerText
            GetPageCountCodeR = MyDoc.SelectSingleNode("Doc/GetPageCountCodeR").InnerText
            GetListPageURLCodeIFRex = CBool(MyDoc.SelectSingleNode("Doc/GetListPageURLCodeIFRex").InnerText)
            GetListPageURLCodeL = MyDoc.SelectSingleNode("Doc/GetListPageURLCodeL").InnerText
            GetListPageURLCodeR = MyDoc.SelectSingleNode("Doc/GetListPageURLCodeR").InnerText
            GetListPageURLFlag = MyDoc.SelectSingleNode("Doc/GetListPageURLFlag").InnerText
            GetListPageURLFlag2 = MyDoc.SelectSingleNode("Doc/GetListPageURLFlag2").InnerText
            MaxOnePageInfo = CInt(MyDoc.SelectSingleNode("Doc/MaxOnePageInfo").InnerText)
            MaxPages = CInt(MyDoc.SelectSingleNode("Doc/MaxPages").InnerText)
            GetListPageUpdateNum = CInt(MyDoc.SelectSingleNode("Doc/GetListPageUpdateNum").InnerText)
            GetListPageStartID = CInt(MyDoc.SelectSingleNode("Doc/GetListPageStartID").InnerText)
            IFGetCookies = CBool(MyDoc.SelectSingleNode("Doc/IFGetCookies").InnerText)
            GetCookiesOpenUrl = MyDoc.SelectSingleNode("Doc/GetCookiesOpenUrl").InnerText
            GetHttpMethod = MyDoc.SelectSingleNode("Doc/GetHttpMethod").InnerText
            PostDatas = MyDoc.SelectSingleNode("Doc/PostDatas").InnerText
            MyDoc = Nothing
        Catch ex As Exception
            SearchTrue = False
            MsgBox("读取任务规则出错！原因：" & ex.Message)
        End Try

    End Sub
    Private Sub Search()
        Dim urllist() As String
        ' Example: ";u1;u2" splits to {"", "u1", "u2"}, UBound is 2 and the loop handles indexes 1
        ' and 2. namelist is read at the same index, so it needs at least as many entries.
        urllist = Split(T_MakeMSearchUrl, ";")

        Dim namelist() As String
        namelist = Split(T_MakeMSearchName, ";")
        Dim SearchPages As Integer
        '查询列表页
        SearchPages = UBound(urllist)
        For i As Integer = 1 To SearchPages
            If urllist(i) <> "" Then
                ' Empty URL entries are skipped but still counted in the total shown.
                AddItem("进度", "共有任务 " & SearchPages & " 个,正在生成第 " & i & " 个任务...")
                gettaskinfo(urllist(i), namelist(i))
                ' One second pause between search pages.
                Thread.Sleep(1000)
            End If
        Next
        ' Cleared before 完成 is posted, so closing no longer prompts.
        SearchTrue = False
        AddItem("完成", "完成")
    End Sub
    Private Sub gettaskinfo(ByVal URLstr As String, ByVal str2 As String)
        ' Every failure below logs through 出错 and 显示 and returns without saving; only a complete
        ' result posts 保存.
        If SearchTrue = False Then Exit Sub
        Dim GetStr As String
        Dim MySumGet As New SumGetCls
        GetStr = MySumGet.ChangeURL_gb2312_utf8(URLstr, Charset)
        AddItem("显示", str2 & ".开始获取数据....")
        Dim GetCodes As String = MySumGet.GetPageCode(GetStr, Charset, 120000, False, "", 0, "", "", "", Nothing)
        ' An empty page counts as unreachable.
        If GetCodes = "" Then
            AddItem("出错", "◇=========================" & vbCrLf & "出错函数：" & "gettaskinfo" & vbCrLf & "时间：" & Now & vbCrLf & "网站名称：" & T_SiteName & vbCrLf & "访问网页：" & GetStr & vbCrLf & "出错原因：" & "无法访问网页！" & vbCrLf & "=========================")
            AddItem("显示", "无法访问网页" & GetStr)
            Exit Sub
        End If

        If CBool(IFGetInfoCount) = True Then
            If InfoCountCodeIFRex = True Then
                '正则表达式模式
                T_Infos = ""
            Else
                '非正则表达式
                T_Infos = MySumGet.GetContent(GetCodes, InfoCountCodeL, InfoCountCodeR, 0)
            End If
        End If
        T_Infos = MySumGet.DELSpace(MySumGet.DELHtml(T_Infos))
        '数据信息总数判断
        If MySumGet.IsNumber(T_Infos) = False Then
            AddItem("出错", "◇=========================" & vbCrLf & "时间：" & Now & vbCrLf & "网站名称：" & T_SiteName & vbCrLf & "访问网页：" & GetStr & vbCrLf & "出错原因：" & "获取不到任务数据总量！" & "[" & T_Infos & "]" & vbCrLf & "=========================")
            AddItem("显示", "获取不到任务数据总量！")
            Exit Sub
        End If

        '获取总页数
        If CBool(IFGetPageCount) = True Then
            If CBool(GetPageCountCodeIFRex) = True Then
                '正则表达式模式
                T_Pages = ""
            Else
                '非正则表达式
                T_Pages = MySumGet.GetContent(GetCodes, GetPageCountCodeL, GetPageCountCodeR, 0)

            End If
        Else
            '通过数据总数计算,必须大于0，不然出错
            T_Pages = Math.Ceiling(T_Infos / MaxOnePageInfo)
        End If
        ' If pages are computed rather than scraped, they are the item count divided by the page
        ' size and rounded up: 95 items at 20 per page gives 4.75, so 5 pages.
        T_Pages = MySumGet.DELSpace(MySumGet.DELHtml(T_Pages))
        If MySumGet.IsNumber(T_Pages) = True Then
            ' MaxPages of 0 means no cap; otherwise 150 pages with MaxPages 100 becomes 100.
            If CInt(T_Pages) > MaxPages And MaxPages <> 0 Then
                T_Pages = MaxPages
            End If
        Else
            AddItem("出错", "◇=========================" & vbCrLf & "时间：" & Now & vbCrLf & "网站名称：" & T_SiteName & vbCrLf & "访问网页：" & GetStr & vbCrLf & "出错原因：" & "获取总页码出错！" & vbCrLf & "=========================")
            AddItem("显示", "获取总页码出错！")
            Exit Sub
        End If
        Dim SoURL As String
        ' Matches only a next-page anchor that points to beginPage 2, takes its href, and turns it
        ' into a template: "...&beginPage=2" becomes "...&beginPage={page}".
        Dim RegStr As String = MySumGet.GetRegValue(GetCodes, "<a href=""[^""]*"" target=""_self"" class=""page-next"" trace=""pageNode"" beginPage=""2"" rel=""nofollow"">下一页</a>")
        RegStr = MySumGet.GetContent(RegStr, "<a href=""", """", 0)
        SoURL = Replace(RegStr, "beginPage=2", "beginPage={page}")
        AddItem("显示", "SoURL：" & SoURL & vbCrLf & "T_Pages：" & T_Pages & vbCrLf & "T_Infos：" & T_Infos)

        ' No matching anchor leaves SoURL empty, and the task is not saved.
        If SoURL = "" Then
            AddItem("出错", "◇=========================" & vbCrLf & "时间：" & Now & vbCrLf & "网站名称：" & T_SiteName & vbCrLf & "访问网页：" & GetStr & vbCrLf & "出错原因：" & "列表页模块获取出错！" & vbCrLf & "=========================")
            AddItem("显示", "列表页模块获取出错！")
            Exit Sub
        Else
            '到完成新任务添加
            AddItem("保存", SoURL & "||" & T_Pages & "||" & T_Infos & "||" & str2)
        End If
    End Sub

End Class
