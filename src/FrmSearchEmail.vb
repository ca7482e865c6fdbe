' Fills empty email fields in task databases by scraping web pages. On load, each .xml file in the
' Task folder becomes a row of ListView1 holding the task name, the finish count, the fill count
' and the database path, with the file path kept in Tag. Button2 copies the selected row's
' settings into fields and starts a background thread. That thread reads the [DataList] rows whose
' email is null, tries each row's site URLs and the pages linked from them, then two Baidu
' queries, and writes every result back through SaveData. The worker reaches the UI only through
' AddItem, which marshals onto the form thread and keeps the task XML's GetEmail count in step,
' while the shared flag Strue stops the worker.
Imports System.Threading
Imports System.Text.RegularExpressions
Imports System.Data.OleDb
Imports System.Xml
Imports System.IO
Public Class FrmSearchEmail
    ''' <summary>
    ''' Has the same signature as AddItem, so Invoke can re-enter AddItem on the form thread with
    ''' the same three arguments.
    ''' </summary>
    Delegate Sub AddItemCallback(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String)  '增加显示值
    Public TaskFilePaths As String '任务路径
    Private TaskFilePath As String = Application.StartupPath + "\Task\" '任务路径
    Private GetTaskFilePath As String '任务路径
    Private Strconn As String '数据库连接字符串
    Private IfGetAll As Boolean '是否保存全部E-mail
    Private compart As String '分隔符
    ''' <summary>
    ''' Button2 sets this flag and Button1 or the completion branch clears it; the worker polls it
    ''' between rows, between URL pieces and at the start of each search.
    ''' </summary>
    Private Strue As Boolean '运行判断
    Private Td As Thread
    Private SleepNum As Integer '暂停时间
    Private GetEmailNum As Integer '收集email数量
    ''' <summary>
    ''' Starts from the selected row's fill-count column, and the worker adds one for each processed
    ''' row, whether or not an address was found.
    ''' </summary>
    Private GetAllEmailNum As Integer '所有收集email数量
    ''' <summary>
    ''' The index of the running task's row, so AddItem and Button1 update that row even if the
    ''' selection has moved.
    ''' </summary>
    Private LvIDInt As Short
    Private h As Integer '采集小时
    Private m As Integer '采集分钟
    Private s As Integer '采集秒
    Private DoTimes As String '采集时间
    ''' <summary>
    ''' SearchSite fetches at most this many linked pages for each URL piece.
    ''' </summary>
    Private MaxInt As Short = 30 '一个搜索过程中，搜索的最大值
    Delegate Sub Dg(ByVal Str As String) '显示到窗口
    ''' <summary>
    ''' StrType picks the mode: 显示 adds a found address, TxtBar shows a status line cut to 100
    ''' characters, and 完成 marks the task finished and resets the buttons.
    ''' </summary>
    Private Sub AddItem(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String) '向listview添加一项
        On Error Resume Next
        ' All controls live on the form thread, so checking TextBox2 is enough; Invoke blocks the
        ' worker until the UI work is done.
        If Me.TextBox2.InvokeRequired Then                    '判断调用线程是否和控件建立线程不同,如果不同，则进行委托封送处理，否则直接如文本框
            Dim d As New AddItemCallback(AddressOf AddItem)  '定义和主线程签名一致的委托
            Me.Invoke(d, New Object() {StrType, Str1, Str2})    '封送处理：将控件显示处理提交到主线程上进行
        Else
            If StrType = "显示" Then
                Me.TxtBar.Text = Str1
                For i As Integer = 0 To ListView2.Items.Count - 1
                    ' Only the address column is compared, so an address found for two companies
                    ' is listed once, though SaveData still stores it for both rows.
                    If Str2 = ListView2.Items(i).SubItems(1).Text Then Exit Sub
                Next
                Dim LvStr = ListView2.Items.Add(Str1, 0)
                LvStr.SubItems.AddRange(New String() {Str2})
                ListView1.Items(LvIDInt).SubItems(2).Text = GetAllEmailNum
                EditTaskXml(GetTaskFilePath, GetAllEmailNum)
            ElseIf StrType = "TxtBar" Then
                Me.TxtBar.Text = Mid(Str1, 1, 100)
            ElseIf StrType = "完成" Then
                ' Image index 2 is the finished icon, which Button2 refuses to run again.
                ListView1.Items(LvIDInt).SubItems(2).Text = GetAllEmailNum + 1
                EditTaskXml(GetTaskFilePath, GetAllEmailNum + 1)
                ListView1.Items(LvIDInt).ImageIndex = 2
                Strue = False
                Timer1.Enabled = False
                Button2.Enabled = True
                Button1.Enabled = False
                MessageBox.Show("填补Email地址完成！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            End If
        End If
    End Sub
    ''' <summary>
    ''' Expects a root named Task with a GetEmail child; if either is missing, Item returns Nothing,
    ''' the exception is swallowed and the file stays unchanged. Each found address reloads and
    ''' rewrites the whole file.
    ''' </summary>
    Private Sub EditTaskXml(ByVal TaskFileStr As String, ByVal int As String) '编辑任务XML文件
        Try
            Dim xmlDocument As New XmlDocument
            xmlDocument.Load(TaskFileStr)
            xmlDocument.Item("Task").Item("GetEmail").InnerText = int
            xmlDocument.Save(TaskFileStr)
        Catch ex As Exception
        End Try
    End Sub
    Private Sub FrmSearchEmail_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ListView1.Items.Clear()
        ListFiles(TaskFilePath)
        ListView1.SmallImageList = FrmSetup.Img_Lv_List
    End Sub
    ''' <summary>
    ''' Only top-level files are read, and the extension is compared case-insensitively; the "*"
    ''' prefix keeps a file with no extension from matching. A missing folder leaves the list empty.
    ''' </summary>
    Private Sub ListFiles(ByVal Patha As String) '读取文件列表
        Try
            Dim di As New IO.DirectoryInfo(Patha)
            Dim aryFi As IO.FileInfo() = di.GetFiles()
            Dim fi As IO.FileInfo
            For Each fi In aryFi
                If (LCase("*" & Path.GetExtension(fi.FullName))) = "*.xml" Then ReadXml(Path.GetDirectoryName(fi.FullName) & "\" & fi.Name)
            Next
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>
    ''' Any missing node or non-numeric count throws, and that file gets no row. The icon is 2 when
    ''' FinishNum &lt;= GetEmail: 120 and 120 gives 2, 120 and 45 gives 0. The sub-item order
    ''' matters, because Button2 reads column 2 as the count and column 3 as the database path.
    ''' </summary>
    Private Sub ReadXml(ByVal fileName As String) '读取任务XML文件
        Try
            Dim xmlDocument As New XmlDocument
            xmlDocument.Load(fileName)
            Dim Task As String = xmlDocument.SelectSingleNode("Task/TaskName").InnerText '任务名
            Dim DbPath As String = xmlDocument.SelectSingleNode("Task/DbPath").InnerText '数据库路径
            Dim FinishNum As String = xmlDocument.SelectSingleNode("Task/FinishNum").InnerText '采集邮箱数
            Dim GetEmail As String = xmlDocument.SelectSingleNode("Task/GetEmail").InnerText '采集全部邮箱数
            If GetEmail = "<error>" Or GetEmail = "" Then
                GetEmail = 0
                GetAllEmailNum = 0
            End If
            Dim ImgInt As Short
            If CInt(FinishNum) <= CInt(GetEmail) Then
                ImgInt = 2
            Else
                ImgInt = 0
            End If
            Dim LvStr = ListView1.Items.Add(Task, ImgInt)
            LvStr.SubItems.AddRange(New String() {FinishNum, GetEmail, DbPath})
            LvStr.Tag = fileName
        Catch ex As Exception
        End Try
    End Sub
    Private Sub Button2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            '判断是否需要判断的条件
            If ListView1.SelectedItems.Count = 0 Then
                MessageBox.Show("请选择需要运行的任务！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            If SoftRegTrue = False Or SumTrue = False Then
                MessageBox.Show("未注册用户不能填补Email地址！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
                Exit Sub
            End If
            ' Only the first selected row is run.
            Dim ListID As Integer = ListView1.SelectedItems(0).Index
            If ListView1.Items(ListID).ImageIndex = 2 Then
                MessageBox.Show("该任务已经完成邮箱填补功能，或还没有可用数据！", "", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If
            ' Image index 1 marks the row as running.
            ListView1.Items(ListID).ImageIndex = 1
            '以下为线程需要使用的数据
            Strconn = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" + ListView1.Items(ListID).SubItems(3).Text
            ' Collect-all mode makes GetMail return every distinct address joined by the
            ' separator, rather than the first one found.
            IfGetAll = CheckBox1.Checked '是否保存全部e-mail
            compart = TextBox2.Text '分隔符
            Strue = True  '运行判断
            TxtBar.Text = "正在运行中..."
            ' A non-numeric count throws here, and the outer handler shows the message before any
            ' thread starts.
            GetAllEmailNum = CInt(ListView1.Items(ListID).SubItems(2).Text)
            LvIDInt = ListID
            ' The path is built from the row's task name, so count updates reach the file only
            ' when its name equals its TaskName element; otherwise EditTaskXml fails quietly.
            GetTaskFilePath = TaskFilePath + ListView1.Items(ListID).Text + ".xml"
            ' Converts seconds to milliseconds, so 2.5 becomes 2500; NumericUpDown1_ValueChanged
            ' also updates the value while a run is active.
            SleepNum = Convert.ToInt32(NumericUpDown1.Value * 1000) '暂停时间
            ' A worker stopped during a fetch or a pause has not seen Strue yet: it ends here.
            If Td IsNot Nothing AndAlso Td.IsAlive Then Td.Abort()
            Td = New Thread(AddressOf Go)
            Td.IsBackground = True
            Td.Start()
            '开始计时
            h = 0
            m = 0
            s = 0
            Button2.Enabled = False
            Button1.Enabled = True
            Timer1.Enabled = True
        Catch ex As Exception
            MessageBox.Show("出错原因：" & ex.Message, "出错!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub
    Private Sub CheckBox1_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CheckBox1.CheckedChanged
        ' The separator only matters in collect-all mode.
        TextBox2.Enabled = CheckBox1.Checked
    End Sub
    Private Sub Go() '采集
        LoadData(Strconn)
    End Sub
    ''' <summary>
    ''' Fill loads every null-email row into memory before the loop, so SaveData's updates do not
    ''' change the set being walked. Columns are read by position: ID, CompanyName, SiteUrl,
    ''' LinkMan. Any exception, such as a missing file or table, ends the worker without the
    ''' completion message.
    ''' </summary>
    Private Sub LoadData(ByVal strConTask As String) '加载数据库
        Try
            Dim oleDbconAll As New OleDbConnection(strConTask)
            oleDbconAll.Open()
            '只修复email字段为空的数据
            Dim sql As String = "select ID,CompanyName,SiteUrl,LinkMan from [DataList] where email is null "
            Dim adp As New OleDbDataAdapter(sql, oleDbconAll)
            Dim ds As New DataSet()
            adp.Fill(ds, "DataList")
            Dim dtAll As DataTable = ds.Tables("DataList")
            Dim sdv As New DataView
            sdv.Table = dtAll
            Dim i As Integer
            For i = 0 To sdv.Count - 1
                ' Strue is the only stop signal. The worker sees it at these checks, so a page
                ' fetch already under way is not cut short, unless a new start ends the worker.
                If Not Strue Then oleDbconAll.Close() : Exit Sub
                Dim id As String = ""
                Dim CompanyName As String = ""
                Dim SiteUrl As String = ""
                Dim LinkManStr As String = ""
                id = sdv.Item(i).Row(0).ToString
                CompanyName = sdv.Item(i).Row(1).ToString
                SiteUrl = sdv.Item(i).Row(2).ToString
                LinkManStr = sdv.Item(i).Row(3).ToString
                SearchSite(SiteUrl, CompanyName, id, LinkManStr)
                GetAllEmailNum += 1
            Next
            oleDbconAll.Close()
            oleDbconAll.Dispose()
            ' Reached only when the loop runs to the end; a stop through Strue leaves earlier.
            AddItem("完成", Now & " " & "填补邮箱全部完成～", "")
        Catch ex As Exception
        End Try
    End Sub
    Private Sub SearchSite(ByVal SiteUrl As String, ByVal CompanyName As String, ByVal id As String, ByVal LinkManStr As String) '搜索会员中的邮箱
        On Error Resume Next
        If Not Strue Then Exit Sub
        Dim SumGet As New SumGetCls
        Dim StrValue As String = SumGet.DELSpace(SiteUrl).Trim
        Dim strArray() As String
        strArray = Split(StrValue, "http://")
        For iint As Short = 0 To UBound(strArray)
            If Not Strue Then Exit Sub
            Dim str1 As String = strArray(iint)
            If str1 <> "" And InStr(str1, "alibaba.com") = 0 And InStr(str1, "/athena/") = 0 And InStr(str1, "365e.com") = 0 And InStr(str1, ".mpg") = 0 And InStr(str1, "xx.com") = 0 Then
                str1 = "http://" & str1
                AddItem("TxtBar", "正在搜索:" + str1, "")
                Dim StrHtml As String = SumGet.GetPageCode(str1, "Default", 120000, False, "", 0, "", "", "", Nothing)
                ' A page carrying this stylesheet is skipped entirely, including its links.
                If InStr(StrHtml, "http://style.china.alibaba.com/css/danai/") = 0 Then '不能是阿里巴巴自建的网站
                    Dim StrEmail As String = ""
                    StrEmail = GetMail(StrHtml)
                    ' The extracted domain is only handed to GetHref together with the page and
                    ' its URL.
                    Dim DomainName As String = SumGet.GetRegValue(str1, "[\w-]*.(com.cn|com|net.cn|net|org.cn|org|gov.cn|gov|mobi|me|info|name|biz|cc|tv|asia|hk|网络|公司|中国|.cn)")
                    If StrEmail <> "" Then '会员主页存在Email地址
                        SaveData(StrEmail, id, CompanyName)
                        AddItem("TxtBar", "继续下一个会员...", "")
                        Exit Sub
                    Else
                        '跟会员主页采集一批连接
                        Dim hashGetHref As Hashtable = SumGet.GetHref(StrHtml, str1, DomainName)
                        Dim MaxNum As Short = 0

                        For Each de As DictionaryEntry In hashGetHref '变量连接集合，获得Email
                            Dim str As String = de.Key
                            If InStr(str, "alibaba.com") = 0 And InStr(str, "/athena/") = 0 Then
                                AddItem("TxtBar", "采集会员网站：" + str, "")
                                MaxNum += 1
                                ' The count rises before this test, so 30 links are fetched and
                                ' the 31st ends the loop before its fetch.
                                If MaxNum > MaxInt Then
                                    MaxNum = 0
                                    Exit For
                                End If
                                Dim StrHtmlb As String = SumGet.GetPageCode(str, "Default", 120000, False, "", 0, "", "", "", Nothing)
                                Dim StrEmailb As String = GetMail(StrHtmlb)
                                If StrEmailb <> "" Then
                                    SaveData(StrEmailb, id, CompanyName)
                                    Exit Sub
                                End If
                            End If
                        Next
                    End If
                End If
            End If
        Next
        ' Also reached when SiteUrl is empty or every piece is filtered out.
        AddItem("TxtBar", "会员网站中查询不到邮箱,转到百度搜索引擎查询...", "")
        SearchGo(CompanyName, id, LinkManStr)
    End Sub
    Private Function GetMail(ByVal _HtmlCode As String) As String '获取邮箱
        On Error Resume Next
        Dim StrEmail As String
        If IfGetAll = True Then
            StrEmail = GetRegexString(_HtmlCode, "\w+([-+.]\w+)*@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,3}|[0-9]{1,3})(\]?)")
            ' In multi-address mode GetRegexString ends every match with compart, so the trailing
            ' separator is cut here. With no match and a separator the length is negative, Mid
            ' raises, On Error Resume Next skips the line and StrEmail stays empty.
            StrEmail = Mid(StrEmail, 1, StrEmail.Length - compart.Length)
        Else
            StrEmail = GetRegValue(_HtmlCode, "\w+([-+.]\w+)*@((\[[0-9]{1,3}\.[0-9]{1,3}\.[0-9]{1,3}\.)|(([\w-]+\.)+))([a-zA-Z]{2,3}|[0-9]{1,3})(\]?)")
        End If
        StrEmail = RepGB2312(StrEmail)
        Return StrEmail
    End Function
    ''' <summary>
    ''' If the automated-request notice appears, nothing is saved, so the email stays null and the
    ''' row is picked up again on the next run. When both queries fail with SleepNum 3000, the
    ''' pauses add up to 9 seconds: one here, one in SearchGo1 and the trailing one.
    ''' </summary>
    Private Sub SearchGo(ByVal KeyWords As String, ByVal ID As String, ByVal LinkManStr As String) '搜索
        If Not Strue Then Exit Sub
        On Error Resume Next
        Dim StrHtml1, StrUrl1 As String
        ' The company name is escaped and followed by the keyword, and rn=50 asks for 50 results
        ' on one page.
        StrUrl1 = "http://www.baidu.com/s?lm=0&si=&rn=50&ie=gb2312&ct=0&wd=" & Uri.EscapeDataString(KeyWords) & "%20" & "邮箱:" & "&pn=0&ver=0&cl=3&uim=3&usm=0"
        Dim SumGet As New SumGetCls
        StrHtml1 = SumGet.GetPageCode(StrUrl1, "Default", 120000, False, "", 0, "", "", "", Nothing)
        If InStr(StrHtml1, "您的查询看起来类似于来自计算机软件的自动请求") > 0 Then
            Exit Sub
        End If
        Dim StrEmail As String = GetMail(StrHtml1)
        If StrEmail = "" Then
            If SleepNum > 0 Then
                AddItem("TxtBar", "暂停. " & SleepNum / 1000 & " 秒后继续...", "")
                Thread.Sleep(SleepNum)
            End If
            SearchGo1(KeyWords, ID, LinkManStr)
        Else
            SaveData(StrEmail, ID, KeyWords)
        End If
        If SleepNum > 0 Then
            AddItem("TxtBar", "暂停 " & SleepNum / 1000 & " 秒后继续...", "")
            Thread.Sleep(SleepNum)
        End If
    End Sub
    Private Sub SearchGo1(ByVal KeyWords As String, ByVal ID As String, ByVal LinkManStr As String) '搜索
        If Not Strue Then Exit Sub
        On Error Resume Next
        Dim StrHtml1, StrUrl1 As String
        StrUrl1 = "http://www.baidu.com/s?lm=0&si=&rn=50&ie=gb2312&ct=0&wd=" & LinkManStr & "%20" & "邮箱:" & "&pn=0&ver=0&cl=3&uim=3&usm=0"
        Dim SumGet As New SumGetCls
        ' Without a contact name there is nothing to search for: the row is saved as "无" below.
        If LinkManStr <> "" Then StrHtml1 = SumGet.GetPageCode(StrUrl1, "Default", 120000, False, "", 0, "", "", "", Nothing)
        If InStr(StrHtml1, "您的查询看起来类似于来自计算机软件的自动请求") > 0 Then
            Exit Sub
        End If
        Dim StrEmail As String = GetMail(StrHtml1)
        If StrEmail = "" Then
            ' "0" is the marker that SaveData stores as 无, so the row is no longer null and is not
            ' searched again.
            SaveData("0", ID, KeyWords)
            AddItem("TxtBar", "百度中查询不到该会员的邮箱，继续下一个会员", "")
        Else
            SaveData(StrEmail, ID, KeyWords)
        End If
        If SleepNum > 0 Then
            AddItem("TxtBar", "暂停 " & SleepNum / 1000 & " 秒后继续...", "")
            Thread.Sleep(SleepNum)
        End If
    End Sub
    Private Sub SaveData(ByVal Email As String, ByVal ID As String, ByVal company As String) '保存数据到数据库
        On Error Resume Next
        Dim email2 As String = ""
        If Email <> "0" Then
            Dim strArray() As String
            strArray = Split(Email, compart)
            For iint2 As Integer = 0 To UBound(strArray)
                Dim str2 As String = strArray(iint2)
                If str2 <> "" Then
                    If email2 <> "" Then
                        email2 = email2 & str2 & compart
                    Else
                        email2 = str2 & compart
                    End If
                    AddItem("显示", company, str2.ToLower)
                End If
            Next
        Else
            email2 = "无"
        End If
        Dim oleDbConn2 As OleDbConnection
        Dim sqlString2 As String
        Dim oleDbUpdateCmd2 As OleDbCommand
        oleDbConn2 = New OleDbConnection(Strconn)
        oleDbConn2.Open()
        ' OleDb placeholders are positional: the parameter names are ignored, and the AddWithValue
        ' calls must keep this order.
        sqlString2 = "update [DataList] set email=? where id =?"
        oleDbUpdateCmd2 = New OleDbCommand(sqlString2, oleDbConn2)
        oleDbUpdateCmd2.Parameters.AddWithValue("@email", email2)
        oleDbUpdateCmd2.Parameters.AddWithValue("@id", CLng(ID))
        oleDbUpdateCmd2.ExecuteNonQuery()
        oleDbUpdateCmd2.Dispose()
        sqlString2 = Nothing
        oleDbConn2.Close()
        oleDbConn2.Dispose()
    End Sub
    Private Function GetRegexString(ByVal HtmlCode As String, ByVal RegexString As String) As String '获取HTML中的所有字符
        Dim str As String = ""
        Try
            For Each match2 As Match In Regex.Matches(HtmlCode, RegexString)
                Dim ke As String = match2.Value
                If InStr(compart & str, compart & ke & compart) = 0 Then str = str & match2.Value & compart
            Next match2
        Catch ex1 As Exception
        End Try
        Return str
    End Function
    ''' <summary>
    ''' Returns the first match, or an empty string if there is no match or the pattern is invalid.
    ''' </summary>
    Private Function GetRegValue(ByVal HtmlCode As String, ByVal RegexString As String) As String '根据正则表达式，获取指定的值
        Dim str As String = ""
        Try
            Dim reg As Regex = New Regex(RegexString)
            Dim RegexMatch As Match = reg.Match(HtmlCode)
            If RegexMatch.Success Then str = RegexMatch.Value
        Catch ex As Exception
        End Try
        Return str
    End Function
    ''' <summary>
    ''' Acts only when some row is selected, but resets the running row LvIDInt to icon 0 so it can
    ''' be started again.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles Button1.Click
        If ListView1.SelectedItems.Count <> 0 Then
            ListView1.Items(LvIDInt).ImageIndex = 0
            Strue = False
            Button2.Enabled = True
            Button1.Enabled = False
            TxtBar.Text = "就绪"
            '停止计时
            Timer1.Enabled = False
        End If
    End Sub
    ''' <summary>
    ''' Removes every character in the range U+4E00 to U+9FA5. Repeated matches only repeat a
    ''' replace that has already been done.
    ''' </summary>
    Private Function RepGB2312(ByVal HtmlCode As String) As String  '删除GB2312字符
        Dim StrValue As String = HtmlCode
        Dim regexstr As String = "[\u4e00-\u9fa5]"
        Try
            For Each match2 As Match In Regex.Matches(HtmlCode, regexstr)
                StrValue = Replace(StrValue, match2.Value, "")
            Next match2
        Catch ex1 As Exception
        End Try
        Return StrValue
    End Function
    ''' <summary>
    ''' Each field is padded to two digits, so h=1, m=5, s=9 shows 01:05:09; hours above 99 show
    ''' three digits.
    ''' </summary>
    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick '开始计时
        On Error Resume Next
        s += 1
        If s = 60 Then
            m += 1
            s = 0
        End If
        If m = 60 Then
            h += 1
            m = 0
        End If
        If s > 9 Then
            DoTimes = s
        Else
            DoTimes = "0" & s
        End If
        If m > 9 Then
            DoTimes = m & ":" & DoTimes
        Else
            DoTimes = "0" & m & ":" & DoTimes
        End If
        If h > 9 Then
            DoTimes = h & ":" & DoTimes
        Else
            DoTimes = "0" & h & ":" & DoTimes
        End If
        TxtBar9.Text = "运行时间：" & DoTimes
    End Sub
    Private Sub NumericUpDown1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles NumericUpDown1.ValueChanged
        SleepNum = Convert.ToInt32(NumericUpDown1.Value * 1000)
    End Sub
End Class
