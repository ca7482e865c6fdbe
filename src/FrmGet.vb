' Runs one collection task inside a form: it reads the task's XML settings, then either shows data
' already stored in the task's Access database or starts two background threads. SearchStart walks
' the search result pages and stores each new supplier in the pagelist table. At the same time,
' ReadDataPageList keeps polling that table for rows with flag 0, fetches each supplier's contact
' pages through SearchInfo and writes the record to DataList. The threads share the counters, the
' SoTrue run flag and the task database, and they reach the controls only through AddItem1 and
' AddData, which move each update onto the UI thread. Progress goes back to the task XML through
' EditTaskXml, and TimerState stops the workers once the file's TaskState leaves 1.
Imports System.Xml
Imports System.IO
Imports System.Text

Public Class FrmGet
    ''' <summary>
    ''' Set by the opener before Load. True only shows the stored DataList and pagelist rows; False
    ''' starts collection.
    ''' </summary>
    Public VTrue As Boolean
    ''' <summary>
    ''' Path of the task XML. It is read at Load and by TimerState, and rewritten by EditTaskXml. It
    ''' is also the Tag that identifies this task's row in FrmSetup.Lv_List.
    ''' </summary>
    Public TaskFilePath As String
    ''' <summary>
    ''' Run flag checked by both worker threads at every step. Nothing in this class sets it to
    ''' True, so the opener must do so before Load or both workers stop at their first check.
    ''' Setting it False ends them at their next check.
    ''' </summary>
    Public SoTrue As Boolean = False
    ''' <summary>
    ''' Jet connection string built in Load from DbPath. Every database call in the class uses it,
    ''' so ReadXml must have run first.
    ''' </summary>
    Private strConTask As String
    ''' <summary>
    ''' Runs SearchStart in collection mode or LoadData in view mode; FormClosing and TimerState
    ''' abort it.
    ''' </summary>
    Private t As Threading.Thread
    ''' <summary>
    ''' Runs ReadDataPageList in collection mode or LoadData_PageList in view mode and on reload.
    ''' </summary>
    Private _tInfo As Threading.Thread
    ''' <summary>
    ''' Values copied from the task file by ReadXml. AllNum is the target record count, kept as text
    ''' and converted wherever it is compared. SoUrl is the first search page and DbPath the Access
    ''' file.
    ''' </summary>
    Private XML_SearchType, XML_TaskName, XML_AllNum, XML_FinishNum, XML_Plan, XML_LossTime, XML_ItemContext, XML_SoUrl, XML_DbPath As String
    ''' <summary>
    ''' PageNum and InfoNum record where the list walk stopped, so SearchStart can resume from that
    ''' page and entry.
    ''' </summary>
    Private XML_TaskState, XML_PageNum, XML_InfoNum As Integer
    ''' <summary>
    ''' ReadXml forces this False unless SoftRegVer is "企业版". When True, the grid columns, the
    ''' detail parsing and the database insert all carry the extra company fields.
    ''' </summary>
    Private XML_IfGetCompanyInfo As Boolean
    Private CXTLink_Xnl, PTLink_Xnl, CompanyCXT_Xnl, CompanyPT_Xnl As XmlNodeList
    Private PageUrl As String
    ''' <summary>
    ''' PageID is the result page being read and InfoID the last entry handled on it. GetAllNum
    ''' counts records over the whole task and is seeded from FinishNum; GetInfoNum counts from 0 in
    ''' this session. OpenWebNum drives the pause in OpenWeb, ErrNum drives the failure stop, and h,
    ''' m and s hold the elapsed time.
    ''' </summary>
    Private PageID, InfoID, GetAllNum, GetInfoNum, OpenWebNum, GetPages, ErrNum As Integer, ReIDInt As Integer = 0, ReErrInt As Integer = 0, h, m, s As Integer
    ''' <summary>
    ''' Elapsed time as hh:mm:ss. TimerRun_Tick formats it and EditTaskXml saves it as LossTime.
    ''' </summary>
    Private DoTimes As String
    Private IfHttps As Boolean = False
    Private _yzInt As Int16 = 0
    ''' <summary>
    ''' Number of list entries seen so far. LoadData_PageList resets it to the stored row count, and
    ''' SearchList ends the walk once it reaches AllNum.
    ''' </summary>
    Private count_ListPageGetAlibabaId As Int16 = 1
    ''' <summary>
    ''' Set by SearchList when the walk ends. ReadDataPageList then finishes as soon as no pending
    ''' rows remain, instead of waiting for more.
    ''' </summary>
    Private listPageGetOver As Boolean = False
    ''' <summary>
    ''' spm value scraped by SearchStart from the first page and reused in contact page addresses.
    ''' While it is empty, SearchInfo sends a fixed value instead.
    ''' </summary>
    Private spm_get As String = ""
    ''' <summary>
    ''' Signatures used to re-post AddData and AddItem1 onto the UI thread through Invoke.
    ''' </summary>
    Public Delegate Sub AddDataCallback(ByVal [Str] As String, ByVal Str2 As String)
    Public Delegate Sub AddItemCallback(ByVal [Str] As String, ByVal Str2 As String)

    ''' <summary>
    ''' Percent-encodes a string after turning it into bytes in the named encoding; "gb2312" and
    ''' unknown names both use the system default ANSI code page. Bytes for '-' through ':' (which
    ''' takes in '.', '/' and digits), letters, '?', '&amp;', '%' and '=' pass through unchanged. A
    ''' space becomes '+', and every other byte becomes %XX. The whole result is then lowercased, so
    ''' "A b" comes out as "a+b" and all hex digits are lowercase.
    ''' </summary>
    Private Function URLEncode(ByVal strParameter As String, ByVal EncodingStr As String) As String
        On Error Resume Next
        Dim StrReturn As String = ""
        Dim byStr As Byte()
        Select Case EncodingStr.ToLower
            Case "gb2312"
                byStr = System.Text.Encoding.Default.GetBytes(strParameter)
            Case "utf-8"
                byStr = System.Text.Encoding.UTF8.GetBytes(strParameter)
            Case "utf32"
                byStr = System.Text.Encoding.UTF32.GetBytes(strParameter)
            Case "big5"
                byStr = System.Text.Encoding.GetEncoding("big5").GetBytes(strParameter)
            Case Else
                byStr = System.Text.Encoding.Default.GetBytes(strParameter)
        End Select
        Dim strHex As String
        For i As Integer = 0 To UBound(byStr)
            Dim byTemp As Byte = byStr(i)
            If (byTemp >= 45 And byTemp <= 58) Or (byTemp >= 65 And byTemp <= 90) Or (byTemp >= 97 And byTemp <= 122) Or byTemp = 63 Or byTemp = 38 Or byTemp = 37 Or byTemp = 61 Then
                StrReturn = StrReturn & Chr(byTemp)
            Else
                If (byTemp = 32) Then
                    StrReturn = StrReturn + "+"
                Else
                    strHex = Hex(byTemp).PadLeft(2, "0"c)
                    StrReturn = StrReturn & "%" & strHex
                End If
            End If
        Next
        Return StrReturn.ToLower
    End Function

    ''' <summary>
    ''' One-shot hand-off: when TT_True is set, it switches on FrmSetup's task timer, then clears
    ''' the flag so a second call does nothing. It touches a form timer, which is why OpenWeb
    ''' reaches it through Invoke.
    ''' </summary>
    Private Sub TaskTimeTrue()
        On Error Resume Next
        If TT_True = True Then
            FrmSetup.Timer_TaskTime.Enabled = True
        End If
        TT_True = False
    End Sub

    ''' <summary>
    ''' Single entry point for every screen update coming from the worker threads. Str selects the
    ''' action and Str2 carries its payload. Invoke blocks the worker until the UI thread has run
    ''' the update. An error inside a case skips only the failing statement (On Error Resume Next).
    ''' </summary>
    Private Sub AddItem1(ByVal [Str] As String, ByVal Str2 As String)
        On Error Resume Next
        ' From a worker thread the call is re-posted to the UI thread with the same arguments, and
        ' the worker waits. The nested call then takes the Else branch.
        If TextBox1.InvokeRequired Then
            Dim d As New AddItemCallback(AddressOf AddItem1)
            TextBox1.Invoke(d, New Object() {[Str], Str2})

        Else
            Select Case [Str]
                Case "状态"
                    ' Each log box is emptied once it passes 250000 characters here, and 25000 in
                    ' the later cases, so appending never lets the text grow without bound.
                    If TextBox1.TextLength > 250000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.Text = TextBox1.Text & vbCrLf & Str2
                    TextBox1.SelectionStart = TextBox1.Text.Length
                    TextBox1.ScrollToCaret()


                Case "状态2"
                    ' "状态2", "列表页完成" and "显示2" do nothing while the list panel is hidden, so
                    ' ListView1 stays empty in that mode.
                    If IfShowPageList = False Then Exit Sub
                    If TextBox2.TextLength > 250000 Then
                        TextBox2.Clear()
                    End If
                    TextBox2.Text = TextBox2.Text & vbCrLf & Str2
                    TextBox2.SelectionStart = TextBox2.Text.Length
                    TextBox2.ScrollToCaret()

                Case "列表页完成"
                    If IfShowPageList = False Then Exit Sub
                    If TextBox2.TextLength > 250000 Then
                        TextBox2.Clear()
                    End If
                    TextBox2.Text = TextBox2.Text & vbCrLf & " 共保存" & ListView1.Items.Count & "条数据（已去重复）。"
                    TextBox2.SelectionStart = TextBox2.Text.Length
                    TextBox2.ScrollToCaret()

                Case "显示2"
                    If IfShowPageList = False Then Exit Sub

                    ' Payload sent by LoadData_PageList and by the list walk:
                    ' company|||alibabaid|||wangwang|||flag|||pagelist id. The flag doubles as the
                    ' row's image index, and a flag of 1 also paints the row yellow.
                    Dim ts() As String = Split(Str2, "|||") '公司名字 alibabaid 旺旺号
                    Dim con As String = ts(0)
                    Dim turl As String = "https://" & ts(1) & ".1688.com/"
                    Dim wangwang As String = ts(2)
                    Dim ts3 As Int16 = ts(3)
                    Dim ts4 As Int16 = ts(4)

                    ' Subitem order is fixed: 1 company, 2 wangwang, 3 shop address, 4 pagelist
                    ' id. openWebUrl reads 3, setpagelistflag reads 4, and the "保存" case matches
                    ' on 2.
                    Dim wdd As ListViewItem = ListView1.Items.Add(CStr(ListView1.Items.Count + 1), ts3)
                    wdd.SubItems.AddRange((New String() {con, wangwang, turl, ts4}))

                    If ts3 = 1 Then
                        wdd.BackColor = Color.LightYellow
                    End If


                Case "完成2"
                    TextBox2.Text = Now & " 待采列表页数据加载完成，共有 " & ListView1.Items.Count & " 个供应商数据"

                Case "登录"

                    ' Opens the browser form at the address that failed, so the user can log in or
                    ' pass the slider check and then start the task again.
                    TextBox1.AppendText(vbCrLf & Now & "请重新登录，或是按【浏览】后，拉动滑条通过验证，再按右上角的【确定退出】，开始任务继续采集数据。" & vbCrLf & Str2)
                    FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，拉动滑条通过验证，再按右上角的【确定退出】，重新开始采集。"
                    FrmIE.IfshowTrue = False
                    FrmIE.txtUrl.Text = Str2
                    FrmIE.Show()
                    FrmIE.Owner = FrmSetup

                Case "无法访问"
                    If TextBox1.TextLength > 250000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.Text = TextBox1.Text & vbCrLf & Str2
                    TextBox1.SelectionStart = TextBox1.Text.Length
                    TextBox1.ScrollToCaret()
                    ' Stopping TimerRun freezes the clock. Writing state 2 to the task file makes
                    ' TimerState stop the workers and abort t on its next tick.
                    TimerRun.Enabled = False
                    EditTaskState(TaskFilePath, 2)
                    FrmSetup.TaskHash.Remove(TaskFilePath)
                    For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                        If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                            FrmSetup.Lv_List.Items(i).ImageIndex = 3
                        End If
                    Next

                Case "保存"
                    ' Once the grid holds more than DataNum rows, it is emptied and numbering
                    ' restarts at 1. GetInfoNum is also the session count that ReadDataPageList
                    ' compares with AllNum, so this reset lowers that count too.
                    If DataGridView1.RowCount > DataNum Then
                        DataGridView1.Rows.Clear()
                        GetInfoNum = 1
                    End If


                    ' Str2 is the 28-field record built by SearchInfo, in grid column order from
                    ' the company name on. Index 13 is the wangwang and index 27 the contact page
                    ' address.
                    Dim ts() As String = Split(Str2, "||")

                    ' With company info, the first 27 fields fill the cells after the row number,
                    ' and an empty MemberRegDate cell and the address follow them. Without it,
                    ' only fields 0 to 13 are shown, one per column after the row number.
                    If XML_IfGetCompanyInfo = True Then
                        DataGridView1.Rows.Add(GetInfoNum, ts(0), ts(1), ts(2), ts(3), ts(4), ts(5), ts(6), ts(7), ts(8), ts(9), ts(10), ts(11), ts(12), ts(13), ts(14), ts(15), ts(16), ts(17), ts(18), ts(19), ts(20), ts(21), ts(22), ts(23), ts(24), ts(25), ts(26), "", ts(27))
                    Else
                        DataGridView1.Rows.Add(GetInfoNum, ts(0), ts(1), ts(2), ts(3), ts(4), ts(5), ts(6), ts(7), ts(8), ts(9), ts(10), ts(11), ts(12), ts(13))
                    End If

                    DataGridView1.FirstDisplayedScrollingRowIndex = GetInfoNum - 1
                    ' Progress is a whole percent, because the rounded value is stored in an
                    ' Integer. For example, 37 of 200 is 18.5, which becomes 18, and 250 of 200 is
                    ' capped at 100.
                    Dim plan As Integer = Math.Round(GetAllNum / XML_AllNum * 100, 2)
                    If plan > 100 Then
                        plan = 100
                    End If
                    For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                        If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                            FrmSetup.Lv_List.Items(i).SubItems(2).Text = GetAllNum
                            FrmSetup.Lv_List.Items(i).SubItems(3).Text = plan & "%"
                        End If
                    Next
                    ' Progress, elapsed time and the list position are written back after every
                    ' shown record, so a restart resumes from here.
                    EditTaskXml(GetAllNum, plan & "%", DoTimes, PageID, InfoID)

                    ' The payload carries no pagelist id, so the list entry is found by matching
                    ' its wangwang with the saved record's.
                    For j As Int16 = 0 To ListView1.Items.Count - 1
                        If ListView1.Items(j).SubItems(2).Text = ts(13) Then
                            ListView1.Items(j).ImageIndex = 1
                            ListView1.Items(j).BackColor = Color.LightYellow
                        End If
                    Next

                Case "中断"
                    If TextBox1.TextLength > 25000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.AppendText(vbCrLf & Str2)

                    ' Clears the shared cookie string, then saves progress. Writing state 0 makes
                    ' TimerState stop the workers.
                    aspcookies = ""
                    For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                        If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                            FrmSetup.Lv_List.Items(i).ImageIndex = 0
                        End If
                    Next
                    Dim plan As Integer = Math.Round(GetAllNum / XML_AllNum * 100, 2)
                    If plan > 100 Then
                        plan = 100
                    End If
                    EditTaskXml(GetAllNum, plan & "%", DoTimes, PageID, InfoID)
                    EditTaskState(TaskFilePath, 0)
                    FrmSetup.TaskHash.Remove(TaskFilePath)

                Case "完成"

                    If TextBox1.TextLength > 25000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.Text = TextBox1.Text & vbCrLf & Str2
                    TextBox1.SelectionStart = TextBox1.Text.Length
                    TextBox1.ScrollToCaret()
                    TimerRun.Enabled = False
                    EditTaskState(TaskFilePath, 2)
                    FrmSetup.TaskHash.Remove(TaskFilePath)
                    For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                        If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                            FrmSetup.Lv_List.Items(i).ImageIndex = 2
                        End If
                    Next
                    ' Only a registered copy forces the saved progress to 100%.
                    If SoftRegTrue = True And SumTrue = True Then
                        EditTaskXml(GetAllNum, "100%", DoTimes, PageID, InfoID)
                    End If

                    TaskTimeTrue()

                Case "未注册"
                    If TextBox1.TextLength > 25000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.Text = TextBox1.Text & vbCrLf & Str2
                    TextBox1.SelectionStart = TextBox1.Text.Length
                    TextBox1.ScrollToCaret()

                    ' State 0 lets TimerState stop the workers; the progress in the task file is
                    ' left as it was.
                    EditTaskState(TaskFilePath, 0)
                    FrmSetup.TaskHash.Remove(TaskFilePath)
                    For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                        If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                            FrmSetup.Lv_List.Items(i).ImageIndex = 0
                        End If
                    Next
                    FrmSetup.TxtBar.Text = "未注册(不保存进度)只能采集100条数据，请注册使用。"

                Case "出错"
                    If TextBox1.TextLength >= 25000 Then
                        TextBox1.Clear()
                    End If
                    TextBox1.AppendText(vbCrLf & Str2)
                    TextBox1.SelectionStart = TextBox1.Text.Length
                    TextBox1.ScrollToCaret()

            End Select

        End If
    End Sub

    ''' <summary>
    ''' Fills DataGridView1 for LoadData and moves to the UI thread the same way AddItem1 does. Str
    ''' is the 1-based row number and Str2 the row's fields joined by "||". Field 0 is skipped, so
    ''' cell i takes field i. For Str "3", a row holding 3 in its first two cells is added, then row
    ''' index 2 is overwritten from field 1 on; this relies on the grid having started empty. "完成"
    ''' only shows the summary text.
    ''' </summary>
    Private Sub AddData(ByVal [Str] As String, ByVal Str2 As String)
        On Error Resume Next
        If DataGridView1.InvokeRequired Then
            Dim d As New AddDataCallback(AddressOf AddData)
            DataGridView1.Invoke(d, New Object() {[Str], Str2})

        Else
            If [Str] = "完成" Then
                TextBox1.Text = Str2
            Else
                TextBox1.Text = "正在输出 " & Str

                DataGridView1.Rows.Add(Str, Str)
                Dim a() As String = Split(Str2, "||")
                For i As Integer = 1 To UBound(a)
                    DataGridView1.Rows(CInt(Str) - 1).Cells(i).Value = a(i)
                Next
            End If



        End If
    End Sub

    Private Sub FrmGet_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        ' Only t is aborted. Errors, such as t never having been created, are ignored.
        t.Abort()
    End Sub

    Private Sub FrmGet_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error Resume Next

        ' Order matters here: ReadXml fills DbPath before the connection string is built, and sets
        ' XML_IfGetCompanyInfo before LoadDataGridView picks the columns.
        SplitContainer1.Panel1Collapsed = Not IfShowPageList
        ReadXml(TaskFilePath)

        strConTask = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & XML_DbPath

        LoadDataGridView()

        ' Collection mode. An unregistered copy whose task already holds 100 or more records is
        ' refused and its state set back to 0. Otherwise the timers start and the list walk and
        ' the detail worker run side by side.
        If VTrue = False Then
            If (SoftRegTrue = False Or SumTrue = False) And XML_FinishNum >= 100 Then
                TextBox1.Text = "未注册用户只能采集100条记录。"
                For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
                    If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                        FrmSetup.Lv_List.Items(i).ImageIndex = 0
                    End If
                Next
                FrmSetup.TxtBar.Text = "未注册(不保存进度)只能采集100条数据，且不保存、不能导出数据，请注册使用。"

                EditTaskState(TaskFilePath, 0)
                FrmSetup.TaskHash.Remove(TaskFilePath)

            Else

                TimerState.Enabled = True
                TimerRun.Enabled = True
                t = New Threading.Thread(New Threading.ThreadStart(AddressOf SearchStart))
                t.IsBackground = True
                t.Start()
                _tInfo = New Threading.Thread(New Threading.ThreadStart(AddressOf ReadDataPageList))
                _tInfo.IsBackground = True
                _tInfo.Start()
            End If



        Else
            ' View mode: both stored tables are loaded into the grid and the list, and no timer is
            ' started.
            t = New Threading.Thread(New Threading.ThreadStart(AddressOf LoadData))
            t.IsBackground = True
            t.Start()
            _tInfo = New Threading.Thread(New Threading.ThreadStart(AddressOf LoadData_PageList))
            _tInfo.IsBackground = True
            _tInfo.Start()
        End If


    End Sub

    '加载列表页数据
    Private Sub LoadData_PageList()
        On Error Resume Next
        ' Reads every pagelist row in id order. Rows are shown only while the list panel is
        ' visible, but the stored count is always copied to count_ListPageGetAlibabaId, so a
        ' resumed walk counts on from what is already stored.
        Dim cData As New Cls_Data
        Dim dv As DataView = cData.AccessData_Search(strConTask, "pageList", "", "")
        dv.Sort = "id asc"

        Dim ionRow As Int16 = dv.Count - 1
        If IfShowPageList Then
            For i As Int16 = 0 To ionRow

                Dim ID As String = dv.Item(i)("id")
                Dim Company As String = dv.Item(i)("company").ToString
                Dim Alibabaid As String = dv.Item(i)("alibabaid").ToString
                Dim wangwang As String = dv.Item(i)("wangwang").ToString
                Dim userId As String = dv.Item(i)("userId").ToString
                Dim flag As Int16 = dv.Item(i)("flag")


                AddItem1("显示2", Company & "|||" & Alibabaid & "|||" & wangwang & "|||" & flag & "|||" & ID) '列表页数据显示
            Next
        End If
        dv.Dispose()
        count_ListPageGetAlibabaId = ionRow + 1
        AddItem1("完成2", ionRow) '完成列表页数据显示
    End Sub

    ''' <summary>
    ''' Detail worker. Each pass takes the pagelist rows with flag 0 in id order and fetches each
    ''' one through SearchInfo. It stores the returned flag, where 0 leaves the row pending so a
    ''' later pass picks it up again. OpenWeb then pauses and counts the request. Afterwards the
    ''' method calls itself for the next pass. Any exception ends the worker with a message box.
    ''' </summary>
    Private Sub ReadDataPageList()

        Try
Poll:
            ' SoTrue is checked at the start of each pass and before each row, so clearing it
            ' stops the worker within one supplier.
            If SoTrue = False Then
                AddItem1("状态", vbCrLf & Now & " 停止采集。")
                Exit Sub
            End If

            Dim cData As New Cls_Data
            Dim dv As DataView = cData.AccessData_Search(strConTask, "pagelist", "", "flag=0")

            dv.Sort = "id asc"
            ' No pending rows. It finishes when this session's count has reached AllNum or the
            ' list walk is over; otherwise it checks again after a second.
            If dv.Count = 0 Then
                dv.Dispose()
                If GetInfoNum >= XML_AllNum Then

                    AddItem1("完成", Now & " " & XML_TaskName & " 任务数据全部完成采集")

                    Exit Sub
                Else
                    If listPageGetOver = True Then
                        AddItem1("完成", Now & " " & XML_TaskName & " 列表页数据、详细数据采集完成")
                        Exit Sub
                    Else
                        Threading.Thread.Sleep(1000)
                        GoTo Poll
                    End If
                End If
            End If

            For i As Int16 = 0 To dv.Count - 1

                If SoTrue = False Then
                    Exit Sub
                End If


                AddItem1("状态", vbCrLf & Now & " 正在采集第 " & GetInfoNum + 1 & " 个供应商数据")
                Dim Id As Int16 = CInt(dv.Item(i)("id"))
                Dim Company As String = dv.Item(i)("company").ToString
                Dim Alibabaid As String = dv.Item(i)("alibabaid").ToString
                Dim wangwang As String = dv.Item(i)("wangwang").ToString
                Dim userId As String = dv.Item(i)("userId").ToString
                Dim flag As Int16 = SearchInfo(Company, Alibabaid, wangwang, userId)
                ' The flag is written into Jet's update as a quoted literal.
                cData.AccessData_Update(strConTask, "pagelist", "flag='" & flag & "'", "id=" & Id & "")

                OpenWeb()
            Next
            dv.Dispose()

            ReadDataPageList()
        Catch ex As Exception
            MessageBox.Show("保存到数据库表PageList出错！可能是系统缺少Access数据库组件。" & vbCrLf & ex.Message, "出错")
        End Try

    End Sub

    '加载DataGirdView网格
    Private Sub LoadDataGridView()
        ' Builds 15 columns, plus 14 company columns when company info is on and the edition is
        ' "企业版". Cells are filled by position in the "保存" case and in AddData, so this order must
        ' match theirs.
        On Error Resume Next
        DataGridView1.Columns.Add("ID", "序号")
        DataGridView1.Columns.Add("ComName", "公司名称")
        DataGridView1.Columns.Add("AlibabaID", "会员帐号")
        DataGridView1.Columns.Add("MemberType", "会员类型")
        DataGridView1.Columns.Add("LinkMan", "联系人")
        DataGridView1.Columns.Add("Sex", "称呼")
        DataGridView1.Columns.Add("Duty", "职务")
        DataGridView1.Columns.Add("Mobile", "手机")
        DataGridView1.Columns.Add("Phone", "电话")
        DataGridView1.Columns.Add("Fax", "传真")
        DataGridView1.Columns.Add("Address", "地址")
        DataGridView1.Columns.Add("PostCode", "邮编")
        DataGridView1.Columns.Add("Email", "邮箱(需填补)")

        DataGridView1.Columns.Add("SiteUrl", "网址")
        DataGridView1.Columns.Add("wangwang", "旺旺号")
        If XML_IfGetCompanyInfo = True And SoftRegVer = "企业版" Then
            DataGridView1.Columns.Add("CompanyContext", "诚信通年数")
            DataGridView1.Columns.Add("CompanyMode", "经营模式")
            DataGridView1.Columns.Add("RegAddress", "所在地区")
            DataGridView1.Columns.Add("Product", "主要产品/服务")
            DataGridView1.Columns.Add("Industry", "商品数量")
            DataGridView1.Columns.Add("CompanyType", "经营地址")
            DataGridView1.Columns.Add("RegDate", "成立日期")
            DataGridView1.Columns.Add("RegCapital", "经营范围")
            DataGridView1.Columns.Add("Employee", "工商注册号")
            DataGridView1.Columns.Add("Corporation", "法定代表人")
            DataGridView1.Columns.Add("MostlyClient", "企业类型")
            DataGridView1.Columns.Add("Turnover", "营业期限")
            DataGridView1.Columns.Add("DealAddress", "登记机关")

            DataGridView1.Columns.Add("MemberRegDate", "诚信通开通日期(需填补)")


            ' Indexes 16, 18 and 28 exist only with the company columns, so they are sized inside
            ' this branch.
            DataGridView1.Columns(16).Width = 120
            DataGridView1.Columns(18).Width = 120
            DataGridView1.Columns(28).Width = 180

        End If

        DataGridView1.Columns(0).Width = 60
        DataGridView1.Columns(1).Width = 200
        DataGridView1.Columns(12).Width = 120

    End Sub

    ''' <summary>
    ''' Stores one list entry. Single quotes are doubled for the Jet text literal. Any result other
    ''' than "OK" is taken as a task database that no longer fits: collection stops and the user is
    ''' told to recreate the task. Exceptions are swallowed. Returns the entry's pagelist id.
    ''' </summary>
    Private Function SaveData_PageList(ByVal _Company As String, ByVal _AlibabaID As String, ByVal _wangwang As String, ByVal _userId As String) As String
        Try

            Dim cData As New Cls_Data

            Dim sStr As String = "'" & Replace(_Company, "'", "''") & "','" & Replace(_AlibabaID, "'", "''") & "','" & Replace(_wangwang, "'", "''") & "','" & Replace(_userId, "'", "''") & "'"
            Dim Rs As String

            Rs = cData.AccessData_Save(strConTask, "pagelist", "company,alibabaid,wangwang,userId", sStr)
            If Rs <> "OK" Then
                SoTrue = False
                AddItem1("状态", vbCrLf & Now & " 停止采集。")
                AddItem1("完成", "")
                MessageBox.Show("因阿里网站改版，软件升级完成后，需重新建立任务，才可以继续采集数据。")
            End If
            ' The largest id right after the insert is taken as the new entry's id, and callers
            ' send it to the list as the fifth field.
            SaveData_PageList = cData.AccessData_Search(strConTask, "pagelist", "max(id)", "")(0)(0)
        Catch ex As Exception

        End Try

    End Function

    '加载数据
    Private Sub LoadData()

        On Error Resume Next

        ' Copies DataList into the grid in id order, with the same columns LoadDataGridView built
        ' for this edition and company-info setting. Each row is sent as its loop index followed
        ' by every column after ID, joined by "||", and numbered from 1. The stored ID itself is
        ' therefore not shown.
        Dim Conn As New OleDb.OleDbConnection(strConTask)
        Conn.Open()
        Dim SqlQuery As String

        If SoftRegVer = "企业版" Then
            If XML_IfGetCompanyInfo = True Then
                SqlQuery = "select ID,CompanyName,AlibabaID,MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, Email,SiteUrl,wangwang,CompanyContext,CompanyMode,RegAddress,Product,Industry,CompanyType,RegDate,RegCapital,Employee,Corporation,MostlyClient,Turnover,DealAddress,MemberRegDate from [DataList]"

            Else
                SqlQuery = "select ID,CompanyName,AlibabaID,MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode,Email, SiteUrl,wangwang from [DataList]"
            End If
        Else
            SqlQuery = "select ID,CompanyName,AlibabaID,MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode,Email, SiteUrl,wangwang from [DataList]"

        End If

        Dim MyDataAp As New OleDb.OleDbDataAdapter(SqlQuery, Conn)
        Dim MydataSet As New DataSet()
        MyDataAp.Fill(MydataSet, "DataList")
        Dim dt As DataTable = MydataSet.Tables("DataList")

        Dim dv As New DataView
        dv.Table = dt
        dv.Sort = "id asc"

        Dim ionRow As Integer
        ionRow = dv.Count - 1


        For i As Integer = 0 To ionRow
            Dim b As String = ""
            b = i
            For j As Integer = 1 To dv.Table.Columns.Count - 1
                b = b & "||" & dv.Item(i).Row(j).ToString.Trim
            Next
            AddData(i + 1, b)
        Next

        Conn.Close()
        Conn.Dispose()
        AddData("完成", "共有数据 " & (ionRow + 1) & " 条")
    End Sub

    '读取任务配置
    Private Sub ReadXml(ByVal fileName As String)
        ' Copies the Task node's children into the XML_ fields, converting text to numbers and to
        ' a Boolean as each is assigned. A missing node or bad value jumps to the message box and
        ' leaves the fields after it at their previous values.
        Try
            Dim doc As New XmlDocument()
            doc.Load(fileName)

            XML_SearchType = doc.SelectSingleNode("Task/SearchType").InnerText
            XML_TaskName = doc.SelectSingleNode("Task/TaskName").InnerText
            XML_AllNum = doc.SelectSingleNode("Task/AllNum").InnerText
            XML_FinishNum = doc.SelectSingleNode("Task/FinishNum").InnerText
            XML_Plan = doc.SelectSingleNode("Task/Plan").InnerText
            XML_LossTime = doc.SelectSingleNode("Task/LossTime").InnerText
            XML_ItemContext = doc.SelectSingleNode("Task/ItemContext").InnerText
            XML_SoUrl = doc.SelectSingleNode("Task/SoUrl").InnerText
            XML_IfGetCompanyInfo = doc.SelectSingleNode("Task/IfGetCompanyInfo").InnerText
            XML_TaskState = doc.SelectSingleNode("Task/TaskState").InnerText
            XML_PageNum = doc.SelectSingleNode("Task/PageNum").InnerText
            XML_InfoNum = doc.SelectSingleNode("Task/InfoNum").InnerText
            XML_DbPath = doc.SelectSingleNode("Task/DbPath").InnerText

            If Not SoftRegVer = "企业版" Then XML_IfGetCompanyInfo = False

            ' LossTime is "h:m:s", so "01:02:03" gives h=1, m=2 and s=3. Text without a colon
            ' restarts the clock at zero.
            If InStr(XML_LossTime, ":") > 0 Then
                Dim Tlist() As String = Split(XML_LossTime, ":")
                h = Tlist(0)
                m = Tlist(1)
                s = Tlist(2)
            Else
                h = 0
                m = 0
                s = 0
            End If

            ' The division is done in floating point and rounded into the Integer. For example,
            ' 100 gives 3 and 45 (1.5) gives 2.
            GetPages = CInt(XML_AllNum) / 30 '每页30个

            AddItem1("状态", "加载任务成功,请稍等......")
        Catch e As Exception
            MessageBox.Show(e.Message, "加载任务出错！", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try

    End Sub


    '任务完成，编辑任务配置
    Public Sub EditTaskXml(ByVal FinishNum_Str As String, ByVal Plan_str As String, ByVal LossTime_Str As String, ByVal PageNum_Str As String, ByVal InfoNum_str As String)

        ' Loads the task file, overwrites FinishNum, Plan, LossTime, PageNum and InfoNum under the
        ' Task root, and saves the file in place. Other nodes such as TaskState keep their values.
        ' AddItem1 calls it on the UI thread after each record and on interruption, so a failure
        ' shows its message box there.
        Try
            Dim savedoc As New XmlDocument()
            savedoc.Load(TaskFilePath)
            savedoc.Item("Task").Item("FinishNum").InnerText = FinishNum_Str
            savedoc.Item("Task").Item("Plan").InnerText = Plan_str
            savedoc.Item("Task").Item("LossTime").InnerText = LossTime_Str
            savedoc.Item("Task").Item("PageNum").InnerText = PageNum_Str
            savedoc.Item("Task").Item("InfoNum").InnerText = InfoNum_str
            savedoc.Save(TaskFilePath)
        Catch e As Exception
            MessageBox.Show(e.Message, "非法操作.0090", MessageBoxButtons.OK, MessageBoxIcon.Error)

        End Try
    End Sub

    Private Sub OpenWeb()
        On Error Resume Next
        ' Both workers call this once per fetched page, so OpenWebNum counts requests from both.
        ' With JianGeTime 5 and GetNum 20, the calling thread sleeps 5 seconds on every 20th call.
        OpenWebNum += 1

        If JianGeTime > 0 And OpenWebNum >= GetNum Then
            AddItem1("状态", vbCrLf & Now & " 打开网页达到 " & GetNum & " 个,暂停 " & JianGeTime & " 秒后继续采集" & vbCrLf)
            Threading.Thread.Sleep(JianGeTime * 1000)
            OpenWebNum = 0

        End If
        ' ErrNum goes back to 0 in SearchInfo once a contact page has been parsed, and in SearchList
        ' once an HTML list page held entries. Eleven calls in a row without that stop the task as
        ' unreachable.
        ErrNum += 1
        If ErrNum > 10 Then '连续10页，出现获取不到话，就报错
            AddItem1("无法访问", "连续访问10页,获取不到内容而停止.请检查网络访问是否正常?")
            ' TaskTimeTrue enables a form timer, so it is run on the UI thread through
            ' TextBox1.Invoke.
            TextBox1.Invoke(New MethodInvoker(AddressOf TaskTimeTrue))
        End If
    End Sub

    '输入输出网址访问
    Private Sub SearchStart()
        ' List worker entry. It fetches the first search page once to scrape the spm, requestId
        ' and sessionId values the service address needs. It then turns "beginPage=1" into a
        ' {page} placeholder, restores the page, position and total from the task file, and loads
        ' the stored list. Only then does SearchList start walking.
        On Error Resume Next

        PageUrl = XML_SoUrl

        If PageUrl = "" Then
            AddItem1("状态2", Now & " 没有列表网址，此任务文件损坏，请删除任务，重新建立后，再开始采集。" & vbCrLf)
            Exit Sub
        End If
        ' Turns an HTML-escaped "&amp;" in the stored address back into "&".
        PageUrl = Replace(PageUrl, "amp;", "")

        Dim aa As New SumGetCls
        Dim PageCode As String = ""
        PageCode = aa.GetHtmlCode(PageUrl, "utf8", aspcookies, PageUrl).Trim

        Dim Spm As String = ""
        Dim RequestId As String = ""
        ' Each lookahead stops at the next '&' or the end of the text, so a page containing
        ' "fcaReport.htm?spm=X&y" yields "X".
        Spm = aa.GetRegValue(PageCode, "(?<=fcaReport.htm\?spm\=).*?(?=(\&|$))")
        RequestId = aa.GetRegValue(PageCode, "(?<=requestId\=).*?(?=(\&|$))")
        Dim Sessionid As String = ""
        Sessionid = aa.GetRegValue(PageCode, "(?<=sessionId"":"").*?(?=(""|$))")

        If IfTrySoft = True Then
            AddItem1("状态", Now & " _spm=" & Spm & vbCrLf & "_requestId=" & RequestId & "_sessionId=" & Sessionid)
        End If

        ' SoUrl must contain "beginPage=1" for paging to work; without it, every call of
        ' SearchList fetches the same address.
        PageUrl = Replace(PageUrl, "beginPage=1", "beginPage={page}")

        PageID = XML_PageNum
        InfoID = XML_InfoNum
        GetAllNum = XML_FinishNum
        ' ReadDataPageList runs at the same time, so any contact page it fetches before this
        ' assignment uses the fixed fallback spm.
        spm_get = Spm
        LoadData_PageList() '加载列表页数据


        SearchList(PageUrl, Spm, RequestId, Sessionid)
    End Sub

    '输入输出网址访问
    Private Sub SearchList(ByVal ListURL As String, ByVal _spm As String, ByVal _requestId As String, ByVal _sessionId As String)
        ' Reads one result page, stores the new entries it finds, then moves on by calling itself,
        ' so each page adds one level of recursion. The walk ends once the entry count reaches
        ' AllNum, more than 999 records exist, or the page number passes 100. A login page, an
        ' empty second batch or an HTML page without entries also ends it.
        On Error Resume Next
        If SoTrue = False Then
            Exit Sub
        End If
        If count_ListPageGetAlibabaId >= XML_AllNum Or GetAllNum > 999 Or PageID > 100 Then
            listPageGetOver = True
            AddItem1("列表页完成", Now & " 列表采集完成，共采集到 " & count_ListPageGetAlibabaId & " 个会员企业数据，")
            Exit Sub
        End If


        Dim NextUrl As String = ListURL
        NextUrl = Replace(NextUrl, "amp;", "")

        ' A PageID of 0, as in a new task, is read as page 1.
        If PageID < 1 Then PageID = 1
        If InStr(NextUrl, "{page}") > 0 Then
            NextUrl = Replace(NextUrl, "{page}", PageID)
        End If

        Dim Url As String = NextUrl

        Dim IOData As New SumGetCls
        Dim StrCode As String = ""

        AddItem1("状态", Now & " " & PageID & ".访问公司列表：" & NextUrl & vbCrLf)
        ' The company search page is not read as HTML; its address is rewritten to the
        ' asynchronous search service, which is fetched in two batches.
        If InStr(Url, "s.1688.com/company/company_search.htm") > 0 Then

            ' The first batch asks for 6 entries from index 0. The second below asks for 14 from
            ' index 6 and excludes the user ids already seen, so together they cover the pageSize
            ' of 20.
            Url = NextUrl.Replace("s.1688.com/company/company_search.htm?", "search.1688.com/service/companySearchBusinessService?spm=" & _spm & "&requestId=" & _requestId & "&sessionId=" & _sessionId & "&n=y&netType=16&async=true&pageSize=20&startIndex=0&asyncCount=6&")
            If IfTrySoft = True Then AddItem1("状态", vbCrLf & "第" & PageID & "页,第1次网址：" & Url)
            StrCode = IOData.GetHtmlCode(Url, "utf8", aspcookies, Url).Trim

            ' An empty reply is fetched once more through GetPageCode, with the timeout and proxy
            ' settings.
            If StrCode = "" Then
                If IfTrySoft = True Then AddItem1("状态", vbCrLf & "★★★ 第2次采集列表页" & vbCrLf)
                StrCode = IOData.GetPageCode(Url, "utf8", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)
            End If

            ' A login form in the reply stops the task, because "无法访问" writes state 2, and opens
            ' the browser form at this page. PageID is not advanced.
            If InStr(StrCode, "1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
                AddItem1("无法访问", Now & " 登录超时，或是未登录；请登录阿里巴巴网站，再开始采集。" & vbCrLf & NextUrl)
                AddItem1("登录", NextUrl)
                Exit Sub
            End If

            Dim strArray() As String
            Dim D_part As String = "companyModel"
            ' Each record in the reply follows a "companyModel" marker. The text before the first
            ' marker is passed on too, and getListPageInfo stores nothing for pieces where it
            ' finds no member id.
            strArray = Split(StrCode, D_part)

            ' Every userId in the first reply, with line breaks turned into commas, forms the
            ' exclusion list of the second request.
            Dim excludeUserIds As String = IOData.GetRegexString(StrCode, "(?<=""userId"":"").*?(?=(""|$))")
            excludeUserIds = excludeUserIds.Replace(vbCrLf, ",")
            Dim i, Dcode As Integer
            Dcode = UBound(strArray)
            For i = 0 To Dcode
                If SoTrue = False Then
                    Exit Sub
                End If

                getListPageInfo(strArray(i)) '获取列表页数据

            Next

            Url = NextUrl.Replace("s.1688.com/company/company_search.htm?", "search.1688.com/service/companySearchBusinessService?spm=" & _spm & "&requestId=" & _requestId & "&sessionId=" & _sessionId & "&async=true&n=y&netType=16&asyncCount=14&pageSize=20&startIndex=6&excludeCompanyUserIds=" & excludeUserIds & "&")
            If IfTrySoft = True Then AddItem1("状态", vbCrLf & "第" & PageID & "页,第2次网址：" & Url)

            StrCode = IOData.GetHtmlCode(Url, "utf8", aspcookies, Url).Trim

            If StrCode = "" Then
                If IfTrySoft = True Then AddItem1("状态", vbCrLf & "★★★ 第2次采集列表页" & vbCrLf)
                StrCode = IOData.GetPageCode(Url, "utf8", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)
            End If
            If InStr(StrCode, "1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
                AddItem1("无法访问", Now & " 登录超时，或是未登录；请登录阿里巴巴网站，再开始采集。" & vbCrLf & NextUrl)
                AddItem1("登录", NextUrl)
                Exit Sub
            End If


            strArray = Split(StrCode, D_part)

            ' A second reply without any record marker ends the walk here.
            If UBound(strArray) = 0 Then
                AddItem1("状态2", Now & " 列表采集完成，获取下一层出错，无法访问列表页，最后一页网址：" & NextUrl & vbCrLf)
                listPageGetOver = True
                Exit Sub
            End If


            Dcode = UBound(strArray)



            '获取和保存数据


            For i = 0 To Dcode
                If SoTrue = False Then
                    Exit Sub
                End If
                getListPageInfo(strArray(i)) '获取列表页数据
            Next


        Else
            ' HTML search pages are tried as gb2312 twice and then as UTF-8.
            StrCode = IOData.GetPageCode(Url, "gb2312", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)

            If StrCode = "" Then
                If IfTrySoft = True Then AddItem1("状态", vbCrLf & "★★★ 第2次采集列表页" & vbCrLf)
                StrCode = IOData.GetPageCode(Url, "gb2312", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)
            End If
            If StrCode = "" Then
                If IfTrySoft = True Then AddItem1("状态", vbCrLf & "★★★ 第2次采集列表页" & vbCrLf)
                StrCode = IOData.GetPageCode(Url, "utf8", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)
            End If


            If IfTrySoft = True Then
                ' With IfTrySoft on, the last fetched HTML page is written next to the program for
                ' inspection, replacing the previous dump.
                If System.IO.File.Exists(Application.StartupPath & "\PageList_Code.txt") Then System.IO.File.Delete(Application.StartupPath & "\PageList_Code.txt")

                System.IO.File.AppendAllText(Application.StartupPath & "\PageList_Code.txt", "网址：" & Url & vbCrLf & vbCrLf & vbCrLf & StrCode)
            End If


            If InStr(StrCode, "1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
                AddItem1("无法访问", Now & " 登录超时，或是未登录；请登录阿里巴巴网站，再开始采集。" & vbCrLf & NextUrl)
                AddItem1("登录", NextUrl)
                Exit Sub
            End If


            AddItem1("状态2", Now & " " & PageID & ".访问公司列表：" & NextUrl & vbCrLf)

            Dim code As Integer = 1
            Dim Ddivice() As String
            Dim Dpart As String = "<li id=" & """" & "offer"
            ' Each offer entry starts with <li id="offer. Piece 0 is the text before the first
            ' entry, which is why reading starts at 1.
            Ddivice = Split(StrCode, Dpart)

            If UBound(Ddivice) = 0 Then
                AddItem1("状态2", Now & " 列表采集完成，获取下一层出错，无法访问列表页，最后一页网址：" & NextUrl & vbCrLf)
                listPageGetOver = True
                Exit Sub
            End If

            Dim i As Integer = 1
            Dim codeLast As Integer = UBound(Ddivice)
            ' Resumes inside a page: with InfoID 7 saved and entries up to index 20, reading
            ' starts at 8. An InfoID of 0 or 1, or one at or past the last entry, reads the page
            ' from its first entry.
            If InfoID > 1 And InfoID < codeLast Then
                i = InfoID + 1
            End If

            For i = i To codeLast

                If SoTrue = False Then
                    Exit Sub
                End If

                Dim userID As String = ""
                Dim alibabaid As String = ""
                Dim comName As String = ""
                Dim Str As String = Ddivice(i)

                ' Each regex runs to the closing quote or to the end of the text. A value over 100
                ' characters means no closing quote was found, so it is dropped.
                userID = IOData.GetRegValue(Str, "(?<=companyid="").*?(?= (""|$))") '列表里也有
                If userID.Length > 100 Then userID = ""
                Dim winwin As String = ""
                winwin = IOData.GetRegValue(Str, "(?<=id':').*?(?=('|$))")
                If winwin.Length > 100 Then winwin = ""

                comName = IOData.GetRegValue(Str, "(?<=gotodetail=""2"" >).*?(?=(</a>|$))")
                alibabaid = IOData.GetRegValue(Str, "(?<=href=""https://).*?(?=(.1688.com"" gotodetail=""2""|$))") '列表里也有

                alibabaid = alibabaid.Replace(".cn", "").Trim
                If alibabaid.Length > 100 Then alibabaid = ""
                If IfTrySoft = True Then
                    AddItem1("状态2", "列表类型：" & code & vbCrLf & "公司名称：" & comName & vbCrLf & "会员账户：" & alibabaid & vbCrLf)

                Else
                    AddItem1("状态2", Now & " 正在提取列表页数据" & vbCrLf & "公司名称：" & comName & vbCrLf & "阿里账户：" & alibabaid & vbCrLf & "旺旺号：" & winwin & vbCrLf)
                End If
                If alibabaid = "" Then
                    AddItem1("状态2", Now & " 已经保存在数据库，过滤重复不再保存。")

                Else
                    ' SelectData is True only when the member id is not yet in pagelist, so
                    ' repeats are neither stored nor listed.
                    If SelectData(alibabaid) Then
                        Dim pageListId As String = SaveData_PageList(comName, alibabaid, winwin, userID) '保存数据
                        AddItem1("显示2", comName & "|||" & alibabaid & "|||" & winwin & "|||0|||" & pageListId)
                    End If
                End If


                ' InfoID and the entry count advance for every piece, including repeats and
                ' entries without an id.
                InfoID = i '写入数据到任务列表配置
                count_ListPageGetAlibabaId += 1
            Next


            ' A page that yielded entries resets the failure count before OpenWeb counts this
            ' request.
            ErrNum = 0
            OpenWeb()

        End If

        ' An unregistered copy stops the walk after 100 entries or records. Otherwise the next
        ' page is read from its first entry.
        If (SoftRegTrue = False Or SumTrue = False) And (GetAllNum > 99 Or count_ListPageGetAlibabaId > 99) Then
            AddItem1("状态2", "未注册(不保存进度)只能采集100条数据,请联示例公司注册（QQ:10001、10002，Email:admin@vendor.example）或登录网址查看注册事宜：http://www.vendor.example")
            listPageGetOver = True
        Else

            PageID += 1
            InfoID = 0
            ' PageUrl still holds the {page} template, so the next call substitutes the new
            ' PageID.
            SearchList(PageUrl, _spm, _requestId, _sessionId)
        End If
    End Sub

    '获取列表页企业基本信息
    Private Sub getListPageInfo(ByVal _HtmlCode As String)
        ' Parses one record from the search service reply. It reads the userId, the loginId used
        ' as wangwang, the company name, and the shop subdomain from domainUri, with ".cn"
        ' removed, as the member id. A new member id is stored in pagelist and shown in the list.
        ' Here the entry count grows only for stored entries.
        On Error Resume Next
        If _HtmlCode = "" Then Exit Sub
        Dim _S As New SumGetCls
        Dim StrA As String = _HtmlCode
        Dim alibabaid As String = ""
        Dim comName As String = ""
        Dim userId As String = _S.GetRegValue(StrA, "(?<=""userId"":"").*?(?=(""|$))")
        ' A value over 100 characters means the lookahead found no closing quote and ran on, so it
        ' is discarded.
        If userId.Length > 100 Then userId = ""
        Dim wwwd As String = _S.GetRegValue(StrA, "(?<=loginId"":"").*?(?=(""|$))")
        If wwwd.Length > 100 Then wwwd = ""
        comName = _S.GetContent(StrA, """company"":""", """", 0)

        alibabaid = _S.GetRegValue(StrA, "(?<=domainUri"":"").*?(?=(.1688.com|$))")
        alibabaid = alibabaid.Replace(".cn", "").Trim
        If alibabaid.Length > 100 Then alibabaid = ""
        If IfTrySoft = True Then
            AddItem1("状态2", Now & " 公司名称：" & comName & vbCrLf & "会员账户：" & alibabaid & vbCrLf)


        Else
            AddItem1("状态2", Now & " 正在提取列表页数据" & vbCrLf & "公司名称：" & comName & vbCrLf & "阿里账户：" & alibabaid & vbCrLf & "旺旺号：" & wwwd & vbCrLf)
        End If

        If alibabaid = "" Then
            AddItem1("状态2", Now & " 已经保存在数据库，过滤重复不再保存。")
        Else
            If SelectData(alibabaid) Then
                Dim pageListId As String = SaveData_PageList(comName, alibabaid, wwwd, userId) '保存数据
                AddItem1("显示2", comName & "|||" & alibabaid & "|||" & wwwd & "|||0|||" & pageListId)
                count_ListPageGetAlibabaId += 1
            Else
                AddItem1("状态2", Now & " " & alibabaid & "已经保存到数据库，过滤重复会员，公司名称：" & comName)
            End If
        End If

        ' For an unregistered copy past 99 records, "未注册" writes state 0, so TimerState stops the
        ' workers.
        If (SoftRegTrue = False Or SumTrue = False) And GetAllNum > 99 Then
            AddItem1("未注册", "未注册(不保存进度)只能采集100条数据,请联示例公司注册（QQ:10001、10002，Email:admin@vendor.example）或登录网址查看注册事宜：http://www.vendor.example")
            AddItem1("出错", "未注册(不保存进度)只能采集100条数据,请联系示例公司注册（QQ:10001、10002，Email:admin@vendor.example）或登录网址查看注册事宜：http://www.vendor.example")

        End If


    End Sub

    '获取会员企业基本信息
    Private Function SearchInfo(ByVal _company As String, ByVal _alibabaid As String, ByVal _wangwang As String, ByVal _userId As String) As Int16
        ' Fetches one supplier's contact page and returns its pagelist flag. It returns 1 when a
        ' company name was found and the record was shown and passed to SaveToData. It returns 2
        ' for a missing, removed, empty or nameless page. It returns 0 when collection is stopped
        ' or the site asks for login or verification, so the row stays pending.
        On Error Resume Next
        If SoTrue = False Then
            SearchInfo = 0
            Exit Function
        End If

        Dim _S As New SumGetCls

        Dim URL, StrCode, comName, fzr, Sex, Mobile, Phone, Fax, Address, PostCode, Email, siteUrl, man_humanid, Product, Industry, CompanyType, RegDate, RegCapital, Employee, Corporation, MostlyClient, Turnover, Brand, Markets, Certification, Duty, DealAddress As String
        ' The spm scraped by SearchStart is used once known; until then a fixed value is sent.
        If spm_get = "" Then
            URL = "https://" & _alibabaid & ".1688.com/page/contactinfo.html?spm=a2615.2177701.autotrace-topNav.7.17556e59QRRSPI"
        Else
            URL = "https://" & _alibabaid & ".1688.com/page/contactinfo.html?spm=" & spm_get
        End If

        AddItem1("状态", Now & " 采集会员联系方式:" & URL)

        StrCode = _S.GetHtmlCode(URL, "gb2312", aspcookies, URL)

        ' These checks run in this order. The login and verification cases also stop the task and
        ' open the browser form at this address.
        If InStr(StrCode, "1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
            AddItem1("无法访问", Now & " 登录超时，或是未登录；请登录阿里巴巴网站，再开始采集。" & vbCrLf & URL)
            AddItem1("登录", URL)
            SearchInfo = 0
            Exit Function
        End If



        If InStr(StrCode, "<em>抱歉，您要访问的页面不存在</em>") > 0 Then
            AddItem1("状态", Now & " 抱歉，您要访问的页面不存在" & vbCrLf & URL & vbCrLf & " 继续下一条采集......")
            SearchInfo = 2
            Exit Function
        End If

        If InStr(StrCode, "<title>违规下架</title>") > 0 Then
            AddItem1("状态", Now & " 抱歉，您要访问的页面违规下架" & vbCrLf & URL & vbCrLf & " 继续下一条采集......")
            SearchInfo = 2
            Exit Function
        End If

        If InStr(StrCode, "<div id=""err"" data-spm=""1997481305"" style=""width:350px"">") > 0 Then
            AddItem1("无法访问", Now & " 被阿里服务器限制访问，需要验证，拉动滑条，正常浏览后，再继续采集。" & vbCrLf & URL)
            AddItem1("登录", URL)
            SearchInfo = 0
            Exit Function
        End If


        If IfTrySoft = True Then
            AddItem1("状态", Now & " 开始网址：" & URL & vbCrLf & vbCrLf & "网页源码：" & vbCrLf & vbCrLf & StrCode & vbCrLf & vbCrLf)
        End If

        If StrCode = "" Then
            AddItem1("状态", "获取不到网页内容，请检查网络是否正常？会员企业网址：" & URL)
            SearchInfo = 2
            Exit Function
        End If

        Dim REstr As String = ""

        comName = ""
        fzr = "" '负责人
        Sex = ""
        Mobile = ""
        Phone = ""
        Fax = ""
        Address = ""
        PostCode = ""
        Email = ""
        siteUrl = ""
        Product = ""
        Industry = ""
        CompanyType = ""
        RegDate = ""
        RegCapital = ""
        Employee = ""
        Corporation = ""
        MostlyClient = ""
        Turnover = ""
        Brand = ""
        Markets = ""
        Certification = ""
        Duty = ""
        DealAddress = ""
        man_humanid = ""

        ' Each field is tried against several page layouts in turn, and the first non-empty match
        ' is kept.
        comName = _S.GetContent(StrCode, "<h4>", "</h4>", 0)

        If comName = "" Then comName = _S.GetContent(StrCode, "<b class=""compay-name"">", "</b>", 0)

        If comName = "" Then comName = _S.GetContent(StrCode, "<h1 class=""company-name"" title=""", """>", 0)

        ' In a single-line If, both statements after Then run only when the earlier layouts found
        ' no name.
        If comName = "" Then comName = _S.GetContent(StrCode, "<em>公司名称 : </em>", "</div>", 0) : comName = _S.GetContent(comName, "<span>", "</span>", 0)

        '联系人
        fzr = _S.GetContent(StrCode, "<dt>联&nbsp;系&nbsp;&nbsp;人：</dt>", "</dd>", 0)
        If fzr = "" Then fzr = _S.GetContent(StrCode, "<div class=""contact-name"">", "</div>", 0)

        If fzr = "" Then fzr = _S.GetContent(StrCode, "<em><p>联</p><p class='center'>系</p><p>人&nbsp;</p>: </em>", "</div>", 0) : fzr = _S.GetContent(fzr, "<span>", "</span>", 0)

        ' Any contact text without "先生", including an empty one, gets "女士".
        If InStr(fzr, "先生") > 0 Then Sex = "先生" Else Sex = "女士"

        '职务
        Duty = _S.GetContent(fzr, "（", "）", 0)

        ' Duty was read from the full contact text first, because this step keeps only the link
        ' text and drops the parentheses.
        fzr = _S.GetContent(fzr, "target=""_blank"">", "</a>", 0)

        ' No link text means the older layout, so contact, title and sex are parsed again from its
        ' own block.
        If fzr = "" Then
            '这种情况，出现在x2.cn旧版
            fzr = _S.GetContent(StrCode, "<p>联系人 :</p>", "</div>>", 0)

            If InStr(fzr, "先生") > 0 Then Sex = "先生" Else Sex = "女士"

            '职务
            Duty = _S.GetContent(fzr, "（", "）", 0)

            fzr = _S.GetContent(fzr, "<div class=""contact-name"">", "&nbsp;", 0)


        End If
        '手机
        Mobile = _S.GetContent(StrCode, "移动电话：</dt>", "</dd>", 0) '手机

        Mobile = _S.DELSpace(_S.DELHtml(Mobile)).Trim

        If Mobile = "" Then
            Mobile = _S.GetContent(StrCode, "<p>移动电话 :</p>", "</tr>", 0) : Mobile = _S.GetContent(Mobile, "<p>", "</p>", 0) : Mobile = _S.DELSpace(_S.DELHtml(Mobile)).Trim
            ' When the number is hidden behind a login notice, it is taken from the sentence text
            ' elsewhere on the page.
            If Mobile = "登陆后可见" Then
                Mobile = _S.GetContent(StrCode, "，移动电话：", "。</p>", 0)
                Mobile = _S.DELSpace(_S.DELHtml(Mobile)).Trim
            End If

        End If
        ' Last resort: the first run in the archive block shaped like an 11-digit mobile number
        ' with one of the listed prefixes (13, 145/147/149, 15, 166, 17x, 18, 198/199).
        If Mobile = "" Then
            Mobile = _S.GetContent(StrCode, "<div class=""archive-sheet"">", "<div class=""archive-sheet-item cancel"">", 0)
            Mobile = _S.GetRegValue(Mobile, "((\(\d{3}\))|(\d{3}\-))?13\d{9}|14[579]\d{8}|15\d{9}|166\d{8}|17[135678]\d{8}|18\d{9}|19[89]\d{8}")
        End If


        Phone = _S.GetContent(StrCode, "<dt>电&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;话：</dt>", "</dd>", 0)

        Phone = _S.DELSpace(_S.DELHtml(Phone))
        If Phone = "" Then
            Phone = _S.GetContent(StrCode, "<p>电话 :</p>", "</tr>", 0) : Phone = _S.GetContent(Phone, "<p>", "</p>", 0).Trim
        End If

        ' Last resort for the phone: the whole archive block with tags and spaces removed. DoPhone
        ' tidies the result later.
        If Phone = "" Then
            Phone = _S.GetContent(StrCode, "<div class=""archive-sheet"">", "<div class=""archive-sheet-item cancel"">", 0)
            Phone = _S.DELSpace(_S.DELHtml(Phone))

        End If


        '传真
        Fax = _S.GetContent(StrCode, "<dt>传&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;真：</dt>", "</dd>", 0)

        Fax = _S.DELSpace(_S.DELHtml(Fax))

        If Fax = "" Then
            Fax = _S.GetContent(StrCode, "<p>传真 :</p>", "</tr>", 0) : Fax = _S.GetContent(Fax, "<p>", "</p>", 0).Trim
        End If


        '地址
        Address = _S.GetContent(StrCode, "<dt>地&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;址：</dt>", "</dl>", 0) : Address = _S.GetContent(Address, ">", "</dd>", 0).Trim

        If Address = "" Then
            Address = _S.GetContent(StrCode, "<p>地址 :</p>", "</tr>", 0) : Address = _S.GetContent(Address, "<p>", "</p>", 0).Trim
        End If

        If Address = "" Then
            Address = _S.GetContent(StrCode, "<em>联系地址 : </em>", "</div>", 0) : Address = _S.GetContent(Address, "<span>", "</span>", 0)
        End If


        '邮编
        PostCode = _S.GetContent(StrCode, "<dt>邮&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;&nbsp;编：</dt>", "</dl>", 0) : PostCode = _S.GetContent(PostCode, "<dd>", "</dd>", 0).Trim
        If PostCode = "" Then
            PostCode = _S.GetContent(StrCode, "<p>邮编 :</p>", "</tr>", 0) : PostCode = _S.GetContent(PostCode, "<p>", "</p>", 0).Trim
        End If
        '公司主页
        siteUrl = _S.GetContent(StrCode, "公司主页：</dt>", "</dd>", 0)
        ' Closing </div> tags become commas, so several listed sites stay apart for the filter
        ' below.
        siteUrl = Replace(siteUrl, "</div>", ",")

        siteUrl = _S.DELSpace(_S.DELHtml(siteUrl)).Trim
        If siteUrl = "" Then
            siteUrl = _S.GetContent(StrCode, "旺铺主页：</dt>", "</dd>", 0)
            siteUrl = Replace(siteUrl, "</div>", ",")
            siteUrl = _S.DELSpace(_S.DELHtml(siteUrl)).Trim
        End If

        If siteUrl = "" Then
            siteUrl = _S.GetContent(StrCode, "公司主页 :</p>", "</p>", 0)
            siteUrl = Replace(siteUrl, "</div>", ",")
            siteUrl = _S.DELSpace(_S.DELHtml(siteUrl))

        End If


        If siteUrl = "" Then
            siteUrl = _S.GetContent(StrCode, "<p>公司主页  :</p>", "</tr>", 0) : siteUrl = _S.GetContent(siteUrl, "<p>", "</p>", 0).Trim

        End If


        If siteUrl = "" Then
            siteUrl = _S.GetContent(StrCode, "公司主页 :</p>", "</p>", 0)
            siteUrl = Replace(siteUrl, "</div>", ",")
            siteUrl = _S.DELSpace(_S.DELHtml(siteUrl))

        End If

        ' The contact page address built above never contains the removed query, so this fallback
        ' makes siteUrl that address itself.
        If siteUrl = "" Then
            siteUrl = Replace(URL, "?fromSite=company_site&tab=companyWeb_contact", "")
        End If

        ' The wangwang from the list entry is preferred; the page's data-loginid is used only when
        ' the list had none.
        man_humanid = _wangwang
        If man_humanid = "" Then man_humanid = _S.GetContent(StrCode, "<div class=""archive-contact-wangwang"" data-loginid=""", """ data-referrer="""">", 0)

        ' With T_IFDelAlibabaUrl on, every comma-separated site that matches an alibaba.com or
        ' 1688.com address is dropped. The remaining sites are joined without a separator.
        If T_IFDelAlibabaUrl = True Then
            Dim webStr() As String = Split(siteUrl, ",")
            Dim newWeb As String = ""
            For i0 As Integer = 0 To UBound(webStr)
                Dim substr As String = webStr(i0)
                If substr <> "" Then
                    substr = Replace(substr, Chr(34), "")
                    Dim reg As String = _S.GetRegexString(substr, "http://.*.alibaba.com")
                    If reg = "" Then
                        If IfHttps = False Then
                            reg = _S.GetRegexString(substr, "http://.*.1688.com")
                        Else
                            reg = _S.GetRegexString(substr, "https://.*.1688.com")
                        End If

                    End If

                    If reg = "" Then
                        newWeb = newWeb & substr.Trim()
                    End If


                End If
            Next
            siteUrl = newWeb
        End If


        ' Quotes, commas and the "amp;" left from "&amp;" are removed in every case.
        siteUrl = Replace(siteUrl, Chr(34), "")
        siteUrl = Replace(siteUrl, ",", "")
        siteUrl = Replace(siteUrl, "amp;", "")

        Dim companycontext As String = ""
        Dim companyMode As String = ""
        Dim RegAddress As String = ""
        ' Extended details need two more fetches: the credit page, then the company profile page
        ' whose address is taken from a link on it. If no link is found, profileUrl is only the fixed
        ' prefix.
        If XML_IfGetCompanyInfo = True Then

            companycontext = _S.GetContent(StrCode, "<span class=""tp-year"" >", "</span>年</a>", 0)
            If companycontext = "" Then companycontext = _S.GetContent(StrCode, "<span class=""year-number"">", "</span>", 0)

            Dim web As String = "https://" & _alibabaid & ".1688.com/page/creditdetail.htm"
            Dim creditHtml As String = _S.GetHtmlCode(web, "gb2312", aspcookies, web)
            Dim profileUrl As String = _S.GetContent(creditHtml, "https://corp.1688.com/page/index.htm", """", 0)
            profileUrl = "https://corp.1688.com/page/index.htm" & profileUrl


            AddItem1("状态", Now & " 采集企业介绍:" & profileUrl)
            Dim profileHtml As String = _S.GetHtmlCode(profileUrl, "gb2312", aspcookies, web)
            companyMode = _S.GetContent(profileHtml, "经营模式:</p>", "</p>", 0)
            companyMode = _S.DELHtml(companyMode).Trim
            RegAddress = _S.GetContent(profileHtml, "公司注册地:</p>", "</p>", 0)
            RegAddress = _S.DELHtml(RegAddress).Trim

            Product = _S.GetContent(profileHtml, "主营产品或服务:</p>", "<tr class=""content-info"">", 0)

            Product = _S.GetContent(Product, "<p>", "</p>", 0).Trim : Product = _S.DELHtml(Product)
            Product = _S.DELSpace(Product).Trim

            Industry = _S.GetContent(profileHtml, "<em>商品数量 : </em>", "</div>", 0) : Industry = _S.GetContent(Industry, "<span>", "</span>", 0)


            ' CompanyType, RegDate and RegCapital come from the credit page (creditHtml); the other
            ' details come from the profile page (profileHtml).
            CompanyType = _S.GetContent(creditHtml, "注册地址：</p></td>", "</td>", 0)

            CompanyType = _S.GetContent(CompanyType, "<span class=""tb-value-data"">", "</span>", 0)
            RegDate = _S.GetContent(creditHtml, "成立时间：</p></td>", "</td>", 0)
            RegDate = _S.GetContent(RegDate, "<span class=""tb-value-data"">", "</span>", 0)

            RegCapital = _S.GetContent(creditHtml, "经营范围：</p></td>", "</td>", 0)
            RegCapital = _S.GetContent(RegCapital, "<span class=""tb-value-data"" title=""", """", 0)

            Employee = _S.GetContent(profileHtml, "<p>工商注册号/统一社会信用代码:</p>", "</tr>", 0)
            Employee = _S.GetContent(Employee, "<p>", "</p>", 0).Trim

            Corporation = _S.GetContent(profileHtml, "法定代表人:</p>", "<tr class=""content-info"">", 0)
            Corporation = _S.GetContent(Corporation, "<p>", "</p>", 0).Trim

            MostlyClient = _S.GetContent(profileHtml, "企业类型:</p>", "<tr class=""content-info"">", 0)
            MostlyClient = _S.GetContent(MostlyClient, "<p>", "</p>", 0).Trim

            Turnover = _S.GetContent(profileHtml, "<em>营业期限 : </em>", "</div>", 0)
            Turnover = _S.GetContent(Turnover, "<span>", "</span>", 0)

            DealAddress = _S.GetContent(profileHtml, "<em>登记机关 : </em>", "</div>", 0)
            DealAddress = _S.GetContent(DealAddress, "<span>", "</span>", 0)

        End If

        ErrNum = 0

        ' Without a company name, nothing is shown, saved or counted, and the row is flagged 2.
        If comName <> "" Then

            companycontext = Replace(companycontext, "chinasumbr", "<br>")

            Product = Replace(Product, "—", "")
            Product = Replace(Product, "&mdash;", "")

            CompanyType = Replace(CompanyType, "—", "")
            CompanyType = Replace(CompanyType, "&mdash;", "")


            companyMode = Replace(companyMode, "—", "")
            companyMode = Replace(companyMode, "&mdash;", "")

            RegCapital = Replace(RegCapital, "—", "")
            RegCapital = Replace(RegCapital, "&mdash;", "")

            RegAddress = Replace(RegAddress, "—", "")
            RegAddress = Replace(RegAddress, "&mdash;", "")
            Employee = Replace(Employee, "—", "")
            Employee = Replace(Employee, "&mdash;", "")

            Corporation = Replace(Corporation, "—", "")
            Corporation = Replace(Corporation, "&mdash;", "")
            RegDate = Replace(RegDate, "—", "")
            RegDate = Replace(RegDate, "&mdash;", "")

            MostlyClient = Replace(MostlyClient, "—", "")
            MostlyClient = Replace(MostlyClient, "&mdash;", "")

            Turnover = Replace(Turnover, "—", "")
            Turnover = Replace(Turnover, "&mdash;", "")

            DealAddress = Replace(DealAddress, "—", "")
            DealAddress = Replace(DealAddress, "&mdash;", "")

            Brand = Replace(Brand, "—", "")
            Brand = Replace(Brand, "&mdash;", "")

            Markets = Replace(Markets, "—", "")
            Markets = Replace(Markets, "&mdash;", "")
            Certification = Replace(Certification, "—", "")
            Certification = Replace(Certification, "&mdash;", "")
            Mobile = Replace(Mobile, "—", "")
            Mobile = Replace(Mobile, "&mdash;", "")
            PostCode = Replace(PostCode, "—", "")
            PostCode = Replace(PostCode, "&mdash;", "")
            siteUrl = Replace(siteUrl, "—", "")
            siteUrl = Replace(siteUrl, "&mdash;", "")
            ' Address loses "中国", line breaks and long runs of spaces, and is cut to 250
            ' characters.
            Address = Replace(Address, "中国", "")
            Address = Replace(Address, vbCrLf, "")
            Address = Replace(Address, vbCr, "")
            Address = Replace(Address, "                   ", " ")
            Address = Replace(Address, "                ", " ")
            Address = Replace(Address, vbTab, " ").Trim
            Address = Mid(Address, 1, 250)


            Industry = _S.DELHtml(Industry)
            Industry = Replace(Industry, "—", "")
            Industry = Replace(Industry, "&mdash;", "")
            Industry = Replace(Industry, " ", "")

            Dim marketsStr As String = ""

            Dim Qname As String() = Split(Markets, " ")

            For i As Integer = 0 To UBound(Qname)
                Dim ss As String = Qname(i)
                If ss <> "" Then
                    marketsStr = marketsStr & ss & ";"
                End If
            Next
            Markets = _S.DELSpace(marketsStr)


            Duty = _S.DELSpace(Replace(Duty, " ", ";"))


            ' DoPhone may reshape both values. Placeholders that remain afterwards are cleared: a
            ' lone dash, the fixed placeholder phone number and a fax of just "86".
            Phone = DoPhone(Phone)
            Fax = DoPhone(Fax)

            If siteUrl = "http://" Or siteUrl = "—" Then siteUrl = ""
            siteUrl = Replace(siteUrl, "http:///", "http://")

            siteUrl = Replace(siteUrl, "http:http://", "http://")
            siteUrl = Replace(siteUrl, "http:https://", "http://")

            If Phone = "—" Then Phone = ""
            If Phone = "086-000-00000000-0" Then Phone = ""

            If Fax = "—" Then Fax = ""
            If Fax = "86" Then Fax = ""

            If PostCode = "—" Then PostCode = ""
            Dim MemberType As String = "诚信通会员"
            ' Field order is fixed and read by position in the "保存" case: 0 is the company, 1 the
            ' member id, 13 the wangwang, 14 to 26 the company details and 27 the contact page
            ' address.
            REstr = comName & "||" & _alibabaid & "||" & MemberType & "||" & fzr & "||" & Sex & "||" & Duty & "||" & Mobile & "||" & Phone & "||" & Fax & "||" & Address & "||" & PostCode & "||" & Email & "||" & siteUrl & "||" & man_humanid & "||" & companycontext & "||" & companyMode & "||" & RegAddress & "||" & Product & "||" & Industry & "||" & CompanyType & "||" & RegDate & "||" & RegCapital & "||" & Employee & "||" & Corporation & "||" & MostlyClient & "||" & Turnover & "||" & DealAddress & "||" & URL

            ' Both counters grow before "保存" runs, so the new grid row gets this session's number
            ' and the saved progress includes this record.
            GetInfoNum += 1
            GetAllNum += 1

            AddItem1("保存", REstr)
            AddItem1("状态", Now & " 采集会员联系资料 >> 成功!")


            SaveToData(comName, _alibabaid, MemberType, fzr, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, siteUrl, companycontext, Product, Industry, CompanyType, companyMode, RegCapital, RegAddress, Employee, RegDate, Corporation, MostlyClient, Turnover, DealAddress, Brand, Markets, Certification, Email, man_humanid)

            SearchInfo = 1
        Else

            AddItem1("出错", Now & " 获取不到公司名称或联系信息超时或无法正常访问（需要滑动验证条） >> 失败；会员企业网址：" & URL)
            SearchInfo = 2
        End If
    End Function

    ''' <summary>
    ''' Strips tags, spaces and a few HTML entities and markers, then cuts the text to 250
    ''' characters; an empty input gives an empty result.
    ''' </summary>
    Private Function ReCodeDo(ByVal str As String) As String
        On Error Resume Next
        If str = "" Then
            ReCodeDo = ""
        Else
            Dim _S As New SumGetCls
            Dim bb As String = _S.DELSpace(_S.DELHtml(str))
            bb = Replace(bb, "&ldquo;", "")
            bb = Replace(bb, "&rdquo;", "")
            bb = Replace(bb, "&lt;", "")
            bb = Replace(bb, "&gt;", "")
            bb = Replace(bb, "fontcolor=red", "")
            bb = Replace(bb, "&ldquo;", "")
            bb = Replace(bb, "&rdquo;", "")
            bb = Replace(bb, "&nbsp;", "")
            bb = Replace(bb, "&rarr;", "")
            bb = Replace(bb, "[已认证]", "")
            bb = Mid(bb, 1, 250).Trim
            ReCodeDo = bb
        End If


    End Function

    '整理电话
    Private Function DoPhone(ByVal Str As String) As String
        ' Reshapes a phone or fax into area code plus number, but only when T_IFReNum is on;
        ' otherwise the value is just trimmed. Dashes become spaces and the text is split, with a
        ' leading blank added when there is no country code. So "86-571-12345678" becomes
        ' "057112345678", "0571-12345678" gives the same, and "86 21 12345678" becomes
        ' "02112345678". When the number part is empty, the result is empty.
        On Error Resume Next
        If Str = "" Or Str Is Nothing Then
            DoPhone = ""
            Exit Function
        End If
        Dim Temp As String = Str.Trim
        If T_IFReNum = False Then
            DoPhone = Temp
            Exit Function
        End If

        Temp = Replace(Temp, "  ", " ")
        Temp = Replace(Temp, "-", " ")
        Dim Temp_Str As String = ""
        Dim PhoneList() As String = Split(Temp, " ")
        If UBound(PhoneList) = 1 Then PhoneList = Split(" " & Temp, " ") ' no country code: area code and number
        Dim QH As String = PhoneList(1)
        Dim HM As String = PhoneList(2)


        If Not PhoneList(2) = "" Then

            ' And binds tighter than Or here. Two-digit codes always get a leading 0; three-digit
            ' codes get one unless they are one of the listed codes that already start with 0.
            If Len(QH) = 2 Or Len(QH) = 3 And (Not QH = "010" And Not QH = "020" And Not QH = "021" And Not QH = "022" And Not QH = "023" And Not QH = "024" And Not QH = "025" And Not QH = "026" And Not QH = "027" And Not QH = "028" And Not QH = "029") Then
                Temp_Str = "0" & QH & HM
            Else
                Temp_Str = QH & HM
            End If

        Else
            Temp_Str = ""
        End If
        DoPhone = Temp_Str.Trim
    End Function

    Private Sub 关闭该任务CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭该任务CToolStripMenuItem.Click
        On Error Resume Next
        FrmSetup.TabPageClose()
    End Sub

    '保存到Excel文件，弹出保存文件对话框
    Private Sub SaveToExcel()
        ' Writes ListView1 as tab-separated text in the system ANSI code page under an .xls name,
        ' with a header line whose titles each start with a space. An unregistered copy writes a
        ' notice line in place of every row after the eleventh.
        On Error Resume Next
        If ListView1.Items.Count < 1 Then Exit Sub
        Dim sd As New SaveFileDialog
        '设置保存文件对话框标题为"导出-Excel工作表"
        sd.Title = "导出为Excel工作表..."
        '设置保存类型为Excel工作表(*.xls)
        sd.Filter = "Execl files (*.xls)|*.xls"
        '如果保存文件对话框关闭时用户选择的按钮不是"是"，则退出函数，否则继续执行
        If sd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '设置文件类型为Excel工作表(*.xls)
        sd.FilterIndex = 0
        '设置是否存储当前目录
        sd.RestoreDirectory = True
        '提示"文件已存在，是否改写？"
        sd.CreatePrompt = True
        Dim strm As System.IO.Stream
        strm = sd.OpenFile()
        Dim sw As New StreamWriter(strm, System.Text.Encoding.Default)
        Dim str As String = ""
        For i As Integer = 0 To ListView1.Columns.Count - 1
            If i > 0 Then
                str = str & Chr(9)
            End If
            str = str & Chr(32) & ListView1.Columns(i).Text
        Next
        sw.WriteLine(str)
        For i As Integer = 0 To ListView1.Items.Count - 1
            Dim tempstr As String = ""
            If SoftRegTrue = False Or SumTrue = False Then
                If i > 10 Then
                    tempstr = "请联系示例公司注册软件后，再导出保存。联系电话0000-00000000，手机微信：13800000000；在线QQ：10003，10001，公司网站：www.vendor.example"
                    GoTo there
                End If

            End If
            For j As Integer = 0 To ListView1.Columns.Count - 1
                If j > 0 Then
                    tempstr = tempstr & Chr(9)
                End If
                tempstr = tempstr & ListView1.Items(i).SubItems(j).Text
            Next
there:
            sw.WriteLine(tempstr)
        Next
        sw.Close()
        strm.Close()
        If MessageBox.Show("成功保存到Excel!" & vbCrLf & "目录：" & sd.FileName & vbCrLf & "是否要打开？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            System.Diagnostics.Process.Start(sd.FileName)
        End If

    End Sub

    Private Sub 导出数据SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出数据SToolStripMenuItem.Click

        SaveToExcel()
    End Sub

    Private Sub TimerGetInfo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGetInfo.Tick

    End Sub

    Private Sub 查看阿里会员网站WToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看阿里会员网站WToolStripMenuItem.Click
        openWebUrl()

    End Sub

    Private Sub openWebUrl()
        On Error Resume Next
        ' Acts on the first selected list entry. Its subitem 3 is the shop address ending in "/",
        ' so appending "page/contactinfo.htm" gives the contact page. The entry is then painted
        ' yellow to mark it as opened.
        Dim zx As Int16 = ListView1.SelectedItems(0).Index
        Dim url As String = ListView1.Items(zx).SubItems(3).Text

        If url <> "" Then

            FrmIE.Show()
            FrmIE.txtUrl.Text = url & "page/contactinfo.htm"
            FrmIE.WebBrowser1.Navigate(url & "page/contactinfo.htm")
            FrmIE.Owner = FrmSetup
        End If

        ListView1.Items(zx).BackColor = Color.LightYellow
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub

    Private Sub ListView1_MouseClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseClick

    End Sub

    Private Sub 重新加载数据DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重新加载数据DToolStripMenuItem.Click
        On Error Resume Next
        ' Empties the list and reloads it from pagelist on a background thread, which also resets
        ' the entry count.
        ListView1.Items.Clear()
        _tInfo = New Threading.Thread(New Threading.ThreadStart(AddressOf LoadData_PageList))
        _tInfo.IsBackground = True
        _tInfo.Start()
    End Sub

    Private Function SelectData(ByVal AlibabaID As String) As Boolean

        ' Returns True when the member id is not yet in pagelist, meaning it is new and may be
        ' stored. ExecuteScalar gives Nothing only when no row matches. If the query fails, the
        ' value also stays Nothing, and the id is treated as new.
        On Error Resume Next
        Dim Conn As New OleDb.OleDbConnection(strConTask)
        Conn.Open()

        Dim SqlQuery As String = "select * from [pageList] where AlibabaID = ?"
        Dim YyCmd As New OleDb.OleDbCommand(SqlQuery, Conn)
        YyCmd.Parameters.AddWithValue("?", If(AlibabaID, ""))
        Dim ReturnNum As Object
        ReturnNum = YyCmd.ExecuteScalar()
        Dim NeedNum As Integer = 0

        If ReturnNum Is Nothing Then
            NeedNum = 0
        Else
            NeedNum = 1
        End If
        Conn.Close()
        Conn.Dispose()
        If NeedNum = 0 Then
            SelectData = True
        Else
            SelectData = False
        End If
    End Function


    Private Sub 等待采集AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 等待采集AToolStripMenuItem.Click
        ' The three menu entries set the checked entries' flag to 0, 1 or 2 through
        ' setpagelistflag.
        setpagelistflag(0)
    End Sub

    Private Sub setpagelistflag(ByVal _flag As Int16)
        ' Applies one flag to every checked list entry, both as its image and in pagelist, using
        ' the ids held in subitem 4. Flag 0 puts the rows back into ReadDataPageList's queue; 1
        ' and 2 keep them out of it.
        On Error Resume Next
        Dim vv As String = ""
        For i As Int16 = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked Then
                If vv = "" Then
                    vv = ListView1.Items(i).SubItems(4).Text
                Else
                    vv = vv & "," & ListView1.Items(i).SubItems(4).Text
                End If

                ListView1.Items(i).ImageIndex = _flag
            End If
        Next
        Dim cData As New Cls_Data
        cData.AccessData_Update(strConTask, "pageList", "flag='" & _flag & "'", "id in (" & vv & ")")
    End Sub

    Private Sub 完成采集BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 完成采集BToolStripMenuItem.Click
        setpagelistflag(1)

    End Sub

    Private Sub 采集出错CToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 采集出错CToolStripMenuItem.Click
        setpagelistflag(2)

    End Sub

    Private Sub 导出保存到ExcelOToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 导出保存到ExcelOToolStripMenuItem.Click
        PrintDataGridView()
    End Sub


    Private Sub PrintDataGridView()
        ' Copies the Mode.xls template from the program folder to the chosen name and fills it
        ' through Excel automation, which needs Excel installed. Headers go on row 1 with a
        ' leading apostrophe, so Excel keeps them as text, and grid rows start at row 2. The last
        ' grid row is left out, and a cell whose text is "0" is written as a blank.
        On Error Resume Next
        Dim savef As New SaveFileDialog
        savef.Title = "导出为Excel工作表..."
        savef.Filter = "Execl files (*.xls)|*.xls"
        '把文件名称等属性重设为初始设置
        If savef.ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub

        savef.FilterIndex = 0
        savef.RestoreDirectory = True
        savef.CreatePrompt = True


        Dim saveName As String = savef.FileName

        savef.Dispose()
        FileSystem.FileCopy(System.Windows.Forms.Application.StartupPath & "\Mode.xls", saveName)
        Dim app As Excel.Application = CreateObject("Excel.Application")
        Dim book As Excel.Workbook
        book = app.Workbooks.Open(saveName)
        Dim sheet As Excel.Worksheet = book.Worksheets.Item(1)
        app.Visible = False
        sheet.Activate()

        Dim intColumns, intRows As Integer
        intColumns = 0


        For col As Integer = 0 To Me.DataGridView1.ColumnCount - 1
            intColumns = intColumns + 1
            sheet.Cells(1, intColumns) = "'" & Me.DataGridView1.Columns(col).HeaderText
        Next

        intRows = Me.DataGridView1.Rows.Count - 2

        For row As Integer = 0 To intRows
            For q As Integer = 0 To Me.DataGridView1.ColumnCount - 1
                Dim vv As String = Convert.ToString(Me.DataGridView1.Rows(row).Cells(q).Value)
                If vv = "0" Then
                    sheet.Cells(row + 2, q + 1) = " "
                Else
                    sheet.Cells(row + 2, q + 1) = vv
                End If

            Next
        Next
        book.Save()
        app.Workbooks.Close()
        app.Quit()

        app.Visible = False
        app = Nothing
        book = Nothing
        sheet = Nothing
        If MessageBox.Show("成功保存到Excel!" & vbCrLf & "目录：" & savef.FileName & vbCrLf & "是否要打开？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.Yes Then
            System.Diagnostics.Process.Start(savef.FileName)
        End If

    End Sub

    Private Sub 全选AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 全选AToolStripMenuItem.Click
        For j As Int16 = 0 To ListView1.Items.Count - 1
            ListView1.Items(j).Checked = True
        Next
    End Sub

    Private Sub SaveToData(ByVal ComName As String, ByVal AlibabaID As String, ByVal MemberType As String, ByVal LinkMan As String, ByVal Sex As String, ByVal Duty As String, ByVal Mobile As String, ByVal Phone As String, ByVal Fax As String, ByVal Address As String, ByVal PostCode As String, ByVal SiteUrl As String, ByVal CompanyContext As String, ByVal Product As String, ByVal Industry As String, ByVal CompanyType As String, ByVal CompanyMode As String, ByVal RegCapital As String, ByVal RegAddress As String, ByVal Employee As String, ByVal RegDate As String, ByVal Corporation As String, ByVal MostlyClient As String, ByVal Turnover As String, ByVal DealAddress As String, ByVal Brand As String, ByVal Markets As String, ByVal Certification As String, ByVal email As String, ByVal wangwang As String)

        ' Inserts one record into DataList, but only in a registered copy. Text values are trimmed
        ' first, except email and wangwang, and Nothing is sent as an empty string. OleDb
        ' parameters are positional, so the values array must stay in the same order as the column
        ' list: 30 columns with company info, otherwise 14.
        If SoftRegTrue = True And SumTrue = True Then
            ComName = ReplaceStr(ComName)
            AlibabaID = ReplaceStr(AlibabaID)
            MemberType = ReplaceStr(MemberType)
            LinkMan = ReplaceStr(LinkMan)
            Sex = ReplaceStr(Sex)
            Duty = ReplaceStr(Duty)
            Mobile = ReplaceStr(Mobile)
            Phone = ReplaceStr(Phone)
            Fax = ReplaceStr(Fax)
            Address = ReplaceStr(Address)
            PostCode = ReplaceStr(PostCode)
            SiteUrl = ReplaceStr(SiteUrl)
            CompanyContext = ReplaceStr(CompanyContext)
            Product = ReplaceStr(Product)
            Industry = ReplaceStr(Industry)
            CompanyType = ReplaceStr(CompanyType)
            RegCapital = ReplaceStr(RegCapital)
            RegAddress = ReplaceStr(RegAddress)
            Employee = ReplaceStr(Employee)
            RegDate = ReplaceStr(RegDate)
            Corporation = ReplaceStr(Corporation)
            MostlyClient = ReplaceStr(MostlyClient)
            Turnover = ReplaceStr(Turnover)
            DealAddress = ReplaceStr(DealAddress)
            Brand = ReplaceStr(Brand)
            Markets = ReplaceStr(Markets)
            Certification = ReplaceStr(Certification)

            Try

                Dim conn As New OleDb.OleDbConnection(strConTask)
                conn.Open()
                Dim sql As String
                Dim values() As String
                If XML_IfGetCompanyInfo = True Then
                    sql = "INSERT INTO [DataList] (CompanyName,AlibabaID,MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, SiteUrl,CompanyContext, Product, Industry, CompanyType, CompanyMode, RegCapital, RegAddress, Employee,RegDate, Corporation, MostlyClient, Turnover, DealAddress, Brand,Markets, Certification,email,wangwang) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    values = New String() {ComName, AlibabaID, MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, SiteUrl, CompanyContext, Product, Industry, CompanyType, CompanyMode, RegCapital, RegAddress, Employee, RegDate, Corporation, MostlyClient, Turnover, DealAddress, Brand, Markets, Certification, email, wangwang}
                Else
                    sql = "INSERT INTO [DataList] (CompanyName,AlibabaID,MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, SiteUrl,email,wangwang) VALUES (?,?,?,?,?,?,?,?,?,?,?,?,?,?)"
                    values = New String() {ComName, AlibabaID, MemberType, LinkMan, Sex, Duty, Mobile, Phone, Fax, Address, PostCode, SiteUrl, email, wangwang}
                End If


                Dim companycmd As New OleDb.OleDbCommand(sql, conn)
                For Each value As String In values
                    companycmd.Parameters.AddWithValue("?", If(value, ""))
                Next
                companycmd.ExecuteNonQuery()
                companycmd.Dispose()
                sql = Nothing
                conn.Close()
                conn.Dispose()
                AddItem1("状态", Now & " 保存到数据库 >> 成功!")

            Catch ex As Exception
                AddItem1("出错", Now & " 保存到数据库 >> 失败！" & AlibabaID & " 出错原因：" & vbCrLf & vbCrLf & "－－－－－－－－－－－－－－" & vbCrLf & ex.Message & vbCrLf & "－－－－－－－－－－－－－－" & vbCrLf)
            End Try
        Else
            AddItem1("出错", "未注册(不保存进度)只能采集100条数据,请联系作者注册（QQ:10002，Email:admin@vendor.example）或登录网址查看注册事宜：http://www.vendor.example")

        End If

    End Sub

    Private Function ReplaceStr(ByVal Str As String) As String
        ' Trims a value and turns Nothing into an empty string.
        On Error Resume Next
        If Str = "" Or Str Is Nothing Then
            ReplaceStr = ""
        Else
            ReplaceStr = Str.Trim
        End If
    End Function

    Private Sub TimerRun_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerRun.Tick

        ' Each tick adds one second to the task's elapsed time and formats it as hh:mm:ss in
        ' DoTimes. DoTimes is shown on the task's FrmSetup row and saved with the progress. From
        ' 0:59:59, the next tick carries into minutes and hours and gives "01:00:00".
        On Error Resume Next

        s += 1
        If s = 60 Then m += 1 : s = 0
        If m = 60 Then h += 1 : m = 0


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

        For i As Integer = 0 To FrmSetup.Lv_List.Items.Count - 1
            If FrmSetup.Lv_List.Items(i).Tag = TaskFilePath Then
                FrmSetup.Lv_List.Items(i).SubItems(4).Text = DoTimes
            End If
        Next

    End Sub


    Private Sub TimerState_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerState.Tick
        ' Polls the task file's TaskState. A value of 1 keeps the task running. A value of 0 or 2,
        ' written on stop, finish or failure, switches off both timers, clears SoTrue so
        ' ReadDataPageList stops at its next check, and aborts t. Any other value leaves
        ' everything running.
        On Error Resume Next
        Dim savedoc As New XmlDocument()
        savedoc.Load(TaskFilePath)
        Dim State As Integer = savedoc.SelectSingleNode("Task/TaskState").InnerText
        If State = 1 Then
            Exit Sub
        ElseIf State = 0 Or State = 2 Then
            TimerRun.Enabled = False
            TimerState.Enabled = False
            SoTrue = False
            t.Abort()
        End If
        savedoc = Nothing
    End Sub


    Private Sub 关闭该任务_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭该任务.Click
        On Error Resume Next
        FrmSetup.TabPageClose()
    End Sub

    Private Sub 输出到Txt文本ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ' Exports the grid as tab-separated text in the system default code page; an unregistered
        ' copy is refused.
        On Error Resume Next
        If DataGridView1.RowCount < 1 Then Exit Sub
        If SoftRegTrue = False Or SumTrue = False Then
            MessageBox.Show("未注册，不能导出！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sd As New SaveFileDialog
        '设置保存文件对话框标题
        sd.Title = "导出为Txt文本格式..."
        '设置保存类型为Txt文本(*.txt)
        sd.Filter = "导出为Txt文本(*txt)|*.txt|文本文档(*.txt)|*.TXT"

        '如果保存文件对话框关闭时用户选择的按钮不是"是"，则退出函数，否则继续执行
        If sd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '设置文件类型
        sd.FilterIndex = 0
        '设置是否存储当前目录
        sd.RestoreDirectory = True
        '提示"文件已存在，是否改写？"
        sd.CreatePrompt = True

        Dim strm As System.IO.Stream
        strm = sd.OpenFile()
        Dim sw As New StreamWriter(strm, System.Text.Encoding.GetEncoding(0))
        Dim str As String = ""
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            If i > 0 Then
                str = str & Chr(9)
            End If
            str = str & DataGridView1.Columns(i).HeaderText
        Next

        sw.WriteLine(str)
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim tempstr As String = ""
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                If j > 0 Then
                    tempstr = tempstr & Chr(9)
                End If
                tempstr = tempstr & DataGridView1.Rows(i).Cells(j).Value.ToString
            Next

            sw.WriteLine(tempstr)
        Next
        sw.Close()
        strm.Close()

        MessageBox.Show("成功导出文本文件!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub SaveToExcelOk()
        ' Produces the same tab-separated output as SaveToExcel, but reads DataGridView1 and runs
        ' only in a registered copy.
        On Error Resume Next
        If DataGridView1.RowCount < 1 Then Exit Sub
        If SoftRegTrue = False Or SumTrue = False Then
            MessageBox.Show("未注册，不能导出！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Dim sd As New SaveFileDialog
        '设置保存文件对话框标题为"导出-Excel工作表"
        sd.Title = "导出为Excel工作表..."
        '设置保存类型为Excel工作表(*.xls)
        sd.Filter = "Execl files (*.xls)|*.xls"
        '如果保存文件对话框关闭时用户选择的按钮不是"是"，则退出函数，否则继续执行
        If sd.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        '设置文件类型为Excel工作表(*.xls)
        sd.FilterIndex = 0
        '设置是否存储当前目录
        sd.RestoreDirectory = True
        '提示"文件已存在，是否改写？"
        sd.CreatePrompt = True

        Dim strm As System.IO.Stream
        strm = sd.OpenFile()
        Dim sw As New StreamWriter(strm, System.Text.Encoding.Default)
        Dim str As String = ""
        For i As Integer = 0 To DataGridView1.ColumnCount - 1
            If i > 0 Then
                str = str & Chr(9)
            End If
            str = str & Chr(32) & DataGridView1.Columns(i).HeaderText
        Next
        sw.WriteLine(str)
        For i As Integer = 0 To DataGridView1.Rows.Count - 1
            Dim tempstr As String = ""
            For j As Integer = 0 To DataGridView1.Columns.Count - 1
                If j > 0 Then
                    tempstr = tempstr & Chr(9)
                End If
                tempstr = tempstr & DataGridView1.Rows(i).Cells(j).Value.ToString
            Next
            sw.WriteLine(tempstr)
        Next
        sw.Close()
        strm.Close()
        MessageBox.Show("成功导出Excel!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub 删除选定DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除选定DToolStripMenuItem.Click
        ' Walks from the last row up, so removals do not shift the rows still to be checked. Each
        ' removed row's AlibabaID cell deletes every DataList row with that id. Pagelist keeps the
        ' id, so the list walk will not store it again.
        On Error Resume Next
        Application.DoEvents()
        If DataGridView1.RowCount = 0 Then Exit Sub
        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub

        If MessageBox.Show("确定删除选中的记录？" & vbCrLf & vbCrLf & "点""确定""将删除所有选中记录，点""取消""返回。", "警告！", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If

        Dim j As Integer = DataGridView1.RowCount
        Dim Selected As DataGridViewSelectedRowCollection = DataGridView1.SelectedRows ' removing a row clears the others' selection under Mono
        For i As Integer = j - 1 To 0 Step -1
            If Selected.Contains(DataGridView1.Rows(i)) Then
                Dim Data1 As Object = DataGridView1.Rows(i).Cells(2).Value
                DataGridView1.Rows.RemoveAt(i)
                DelData(Data1)
            End If

        Next

    End Sub

    Private Sub DelData(ByVal Str As String)
        On Error Resume Next
        Dim Conn As New OleDb.OleDbConnection(strConTask)
        Conn.Open()

        Dim SqlQuery As String = "Delete from [DataList] where AlibabaID=?"
        Dim YyCmd As New OleDb.OleDbCommand(SqlQuery, Conn)
        YyCmd.Parameters.AddWithValue("?", If(Str, ""))

        YyCmd.ExecuteNonQuery()
        YyCmd.Dispose()
        SqlQuery = Nothing
        Conn.Close()
        Conn.Dispose()
    End Sub

    Private Sub ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem1.Click
        ViewCells()

    End Sub

    Private Sub ViewCells()

        ' Shows every header and value of the first selected row, one per line, in FrmView.
        On Error Resume Next

        If DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim ss As String = ""
        Dim IA As Int32 = DataGridView1.SelectedRows(0).Index

        For i As Integer = 0 To DataGridView1.ColumnCount - 1

            ss = ss & vbCrLf & DataGridView1.Columns(i).HeaderText & ":" & DataGridView1.Rows(IA).Cells(i).Value
        Next
        My.Forms.FrmView.TextBox1.Text = ss
        My.Forms.FrmView.Owner = Me
        My.Forms.FrmView.Show()

    End Sub

    Private Sub ToolStripMenuItem2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem2.Click
        ' Opens the selected row's contact page in the default browser. Both branches build the
        ' same address from the AlibabaID cell.
        On Error Resume Next
        If Me.DataGridView1.SelectedRows.Count = 0 Then Exit Sub
        Dim SS As String = ""
        Dim IA As Int32 = DataGridView1.SelectedRows(0).Index

        If DataGridView1.Rows(IA).Cells(3).Value = "" Then
            SS = "https://" & DataGridView1.Rows(IA).Cells(2).Value & ".1688.com/page/contactinfo.html"

        Else
            SS = "https://" & DataGridView1.Rows(IA).Cells(2).Value & ".1688.com/page/contactinfo.html"
        End If
        System.Diagnostics.Process.Start(SS)

    End Sub

    Private Sub 高级导出功能MToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 高级导出功能MToolStripMenuItem.Click

        ' FrmSaveData receives the grid control itself, so it works on the rows on screen rather
        ' than on the database.
        My.Forms.FrmSaveData.MyDataGridView = Me.DataGridView1
        My.Forms.FrmSaveData.Owner = FrmSetup
        My.Forms.FrmSaveData.Show()

    End Sub


    Private Sub 快速输出至ExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 快速输出至ExcelToolStripMenuItem.Click
        SaveToExcelOk()
    End Sub

    Private Sub DataGridView1_CellContentClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.DataGridViewCellEventArgs) Handles DataGridView1.CellContentClick

    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        openWebUrl()
    End Sub
End Class
