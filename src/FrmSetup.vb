Imports System.Net
Imports System.Xml
Imports System.IO

Public Class FrmSetup
    ''' <summary>
    ''' Task folder holding one XML file per task. It ends with a backslash because ListFiles
    ''' appends bare file names to it.
    ''' </summary>
    Dim TaskFilePath As String = Application.StartupPath & "\Task\"
    ''' <summary>
    ''' Maps a running task's XML path to its task name. A task counts as running while its path is
    ''' a key here; that blocks closing its tab, changing its state by hand and the timed shutdown,
    ''' and it triggers the prompt on exit.
    ''' </summary>
    Public TaskHash As New Hashtable      '将所有开始的线程记录下来,保存，退出
    ''' <summary>
    ''' Position in TT_InfoList_Xnl of the next task the timer starts in one-at-a-time mode. It only
    ''' grows, by one per tick that reaches a task.
    ''' </summary>
    Public TT_n As Short = 0
    ''' <summary>
    ''' Set only after the task timer has launched its tasks. Timer1 shuts the machine down only
    ''' while this is True.
    ''' </summary>
    Dim AutoShowDown As Boolean = False  '判断是否可以关机和升级用
    ''' <summary>
    ''' List filter. 3 shows every task; any other value shows only tasks whose TaskState equals it
    ''' (the filter menus use 0, 1 and 2).
    ''' </summary>
    Dim Tsi As Integer = 3  '判断正在运行的列表排序
    ''' <summary>
    ''' True while an update and licence check is under way or finished. Timer_Ckeck starts a new
    ''' check only after UserCheck has cleared it.
    ''' </summary>
    Dim MyTTrue As Boolean = False '进入时自动检测更新

    ''' <summary>
    ''' Adds list rows from the task folder. Each .xml file is first migrated by updatexml and then
    ''' read by ReadXml, so each row reflects the migrated file. Callers clear Lv_List first;
    ''' nothing here removes rows.
    ''' </summary>
    Private Sub ListFiles(ByVal Patha As String)
        '文件列表
        Try

            Dim oDir As IO.DirectoryInfo
            Dim oFile As IO.FileInfo
            ' If the folder is missing, GetFiles throws and the catch leaves the list empty
            ' without a message. Errors inside updatexml and ReadXml are caught there, so one bad
            ' file does not stop the loop.
            oDir = New IO.DirectoryInfo(Patha)
            For Each oFile In oDir.GetFiles
                ' The comparison lower-cases the extension, so Task.XML matches too; files with
                ' other extensions are skipped.
                If LCase("*" + Path.GetExtension(oFile.FullName)) = "*.xml" Then
                    Dim TaskFile As String
                    TaskFile = Patha & oFile.Name
                    updatexml(TaskFile)
                    ReadXml(TaskFile)
                End If
            Next

        Catch ex As System.Exception

        End Try

    End Sub

    ''' <summary>
    ''' One-time migration of a task file. When the Task element's Version attribute is anything but
    ''' "10.9", it adds columns to the task's database, stamps the version and appends a SearchType
    ''' element, then saves. Once saved, the stamp keeps it from running again for that file.
    ''' </summary>
    Private Sub updatexml(ByVal fileName As String)
        Try

            Dim strVersion As String
            Dim xmlDoc As New XmlDocument()
            'Xml源文件路径 
            xmlDoc.Load(fileName)
            '读取每个参数的节点的值
            Dim myTask As XmlNode = xmlDoc.SelectSingleNode("Task")
            ' A missing Version attribute or Task element throws here, and the catch leaves the
            ' file unmigrated.
            strVersion = myTask.Attributes("Version").InnerText
            Dim TaskName As String
            TaskName = xmlDoc.SelectSingleNode("Task/TaskName").InnerText
            '版本大不同时梗新任务和数据
            If strVersion <> "10.9" Then
                ' The database is located by task name under the Data folder; for example,
                ' TaskName "abc" gives the startup folder plus \Data\abc.mdb. Errors there are
                ' swallowed inside updatedatatable, so the version below is still stamped.
                Call updatedatatable(Application.StartupPath & "\Data\" & TaskName & ".mdb")
                myTask.Attributes("Version").InnerText = "10.9"

                    ' Appended without first looking for an existing SearchType element.
                    Dim mySearchType As XmlElement = xmlDoc.CreateElement("SearchType")
                    mySearchType.InnerText = "Co"
                    myTask.AppendChild(mySearchType)
                xmlDoc.Save(fileName)

            End If

        Catch ex As System.Exception
            Exit Sub
        End Try
    End Sub
    ''' <summary>
    ''' Adds five char(50) columns to the DataList table of an Access file through the Jet OLE DB
    ''' provider. strConTask arrives as a file path and is turned into the connection string on the
    ''' next line.
    ''' </summary>
    Private Sub updatedatatable(ByVal strConTask As String)
        Try
            strConTask = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & strConTask
            Dim objConTask As New System.Data.OleDb.OleDbConnection(strConTask)
            Dim strSqlTask As String
            Dim cmd As System.Data.OleDb.OleDbCommand
            objConTask.Open()
            '添加字段
            strSqlTask = "alter table DataList add column  P_RegTime char(50) null,C_Experience char(50) null,C_Logintime char(50) null,C_Wealth char(50) null,C_Clubstuff char(50) null"

            cmd = New System.Data.OleDb.OleDbCommand(strSqlTask, objConTask)
            ' ExecuteScalar only runs the DDL; there is no result to read. If a column already
            ' exists the statement fails and the catch exits quietly.
            cmd.ExecuteScalar()

            objConTask.Close()
            objConTask = Nothing
        Catch ex As System.Exception
            Exit Sub
        End Try
    End Sub

    ''' <summary>
    ''' Turns one task file into a list row, subject to the Tsi filter. The subitem order is relied
    ''' on elsewhere: 1 AllNum, 2 FinishNum, 3 Plan, 4 LossTime, 5 the yes/no text, 6 ItemContext, 7
    ''' DbPath, 8 SoUrl and 9 the raw IfGetCompanyInfo. DelTask, SearchEmailGo and getUserRegdate
    ''' read index 7 as the data file.
    ''' </summary>
    Private Sub ReadXml(ByVal fileName As String)
        Try
            Dim xmlDoc As New XmlDocument()
            Dim TaskName, AllNum, FinishNum, Plan, LossTime, ItemContext, SoUrl As String
            Dim TaskState As Integer
            Dim IfGetCompanyInfo As Boolean
            Dim DbPath As String
            'Xml源文件路径
            xmlDoc.Load(fileName)
            '读取每个参数的节点的值
            TaskName = xmlDoc.SelectSingleNode("Task/TaskName").InnerText
            AllNum = xmlDoc.SelectSingleNode("Task/AllNum").InnerText
            FinishNum = xmlDoc.SelectSingleNode("Task/FinishNum").InnerText
            Plan = xmlDoc.SelectSingleNode("Task/Plan").InnerText
            LossTime = xmlDoc.SelectSingleNode("Task/LossTime").InnerText
            ItemContext = xmlDoc.SelectSingleNode("Task/ItemContext").InnerText
            SoUrl = xmlDoc.SelectSingleNode("Task/SoUrl").InnerText
            ' These are implicit conversions. The text must read as a Boolean and TaskState as an
            ' Integer, or the catch skips the whole file; a missing node also throws and drops the
            ' row.
            IfGetCompanyInfo = xmlDoc.SelectSingleNode("Task/IfGetCompanyInfo").InnerText
            TaskState = xmlDoc.SelectSingleNode("Task/TaskState").InnerText
            DbPath = xmlDoc.SelectSingleNode("Task/DbPath").InnerText
            Dim myIfGetCompanyInfo As String '是否采集公司介绍
            If IfGetCompanyInfo = True Then
                myIfGetCompanyInfo = "是"
            Else
                myIfGetCompanyInfo = "否"
            End If
            Dim myListViewItem As ListViewItem
            ' TaskState doubles as the image index, so the icon shows the state (the other
            ' handlers treat 0 as stopped, 1 as running and 2 as finished). For example, with Tsi
            ' = 2 a file with TaskState 0 adds no row.
            If Tsi = 3 Then
                myListViewItem = Lv_List.Items.Add(TaskName, TaskState)
                myListViewItem.SubItems.AddRange(New String() {AllNum, FinishNum, Plan, LossTime, myIfGetCompanyInfo, ItemContext, DbPath})
                myListViewItem.SubItems.Add(SoUrl)
                myListViewItem.SubItems.Add(IfGetCompanyInfo)
                ' The Tag holds the XML path, which is the key used for TaskHash, for tab pages
                ' and for EditTaskState.
                myListViewItem.Tag = fileName
            ElseIf Tsi = TaskState Then
                myListViewItem = Lv_List.Items.Add(TaskName, TaskState)
                myListViewItem.SubItems.AddRange(New String() {AllNum, FinishNum, Plan, LossTime, myIfGetCompanyInfo, ItemContext, DbPath})
                myListViewItem.SubItems.Add(SoUrl)
                myListViewItem.SubItems.Add(IfGetCompanyInfo)
                myListViewItem.Tag = fileName
            End If

        Catch ex As System.Exception

        End Try
    End Sub

    ''' <summary>
    ''' Opens the selected task's form in a tab without running it. Any tab already tagged with the
    ''' same XML path is removed, then a new page named after the task hosts a borderless FrmGet
    ''' with VTrue set and SoTrue untouched, unlike TaskStart. A task showing the running icon (1)
    ''' is refused.
    ''' </summary>
    Private Sub ViewData()
        On Error Resume Next
        Dim Temp_TabPage As TabPage
        If Lv_List.SelectedItems.Count = 0 Then Exit Sub
        Dim I As Integer = Lv_List.SelectedItems(0).Index
        Dim Temp_FilePath As String = Lv_List.Items(I).Tag
        Dim Temp_Text As String = Lv_List.Items(I).Text
        If Lv_List.Items(I).ImageIndex = 1 Then
            TxtBar.Text = "该任务正在运行，请先停止。"
            Exit Sub
        End If
        TabControl.Focus() ' Mono's TabControl fails to show a page added after removing the one that holds the focus
        For Each Temp_TabPage In TabControl.TabPages
            If Temp_TabPage.Tag = Temp_FilePath Then
                TabControl.TabPages.Remove(Temp_TabPage)
            End If
        Next
        ' The page name equals the task text, and SelectTab below finds the page by that name, so
        ' two tasks with the same name select the first such page.
        Dim tp As New TabPage(Temp_Text)
        tp.Name = Temp_Text
        tp.Tag = Temp_FilePath
        TabControl.Controls.Add(tp)
        TabControl.SelectTab(Temp_Text)
        Dim myForm As New FrmGet
        myForm.TaskFilePath = Temp_FilePath
        myForm.TopLevel = False     '将Form2设为非最高层自容器
        myForm.ControlBox = False   '将其标题框的控件关闭
        ' The form is parented to the page before Show, so it is drawn inside the tab instead of
        ' as its own window.
        myForm.Parent = tp
        myForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None   '将窗体的标题栏设为：None
        myForm.Dock = DockStyle.Fill
        myForm.VTrue = True
        myForm.Show()   '显示Form2窗体
    End Sub
    Private Sub 开始GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始GToolStripMenuItem.Click
        TaskStart(0, "", "")
    End Sub

    ''' <summary>
    ''' Starts a task and opens its collecting form in a tab. TypeID 0 takes the selected row and
    ''' sets its icon to running. Any other TypeID (used by the task timer) passes the XML path and
    ''' name directly and leaves the icon to the list reload the timer does afterwards. On Error
    ''' Resume Next skips a failing step rather than aborting.
    ''' </summary>
    Private Sub TaskStart(ByVal TypeID As Short, ByVal _LvListTag As String, ByVal _LvTitle As String)
        On Error Resume Next

        ' With no cookie text yet, the browser form is shown and the task is not started; the user
        ' has to start it again afterwards.
        If aspcookies = "" Then
            MessageBox.Show("请在弹出的浏览器中等待阿里巴巴网站打开，然后点【确定】退出，再开始采集；" & Chr(13) & Chr(10) & "（先浏览一次阿里巴巴网站，即可正常采集。）", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
            FrmIE.Show()
            FrmIE.Owner = Me
            Exit Sub
        End If
        ' This is only a warning: answering Yes starts the task alongside the running ones.
        If TaskHash.Count > 0 Then
            If MessageBox.Show("同时运行多个任务相当于多台电脑同时访问，这样操作会被阿里网站服务器监测到而限制您的电脑访问阿里网页。是否继续？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Information) = Windows.Forms.DialogResult.No Then
                Exit Sub
            End If
        End If
        Dim I As Integer
        Dim Temp_Text, Temp_FilePath As String

        If TypeID = 0 Then

            If Lv_List.SelectedItems.Count = 0 Then Exit Sub

            I = Lv_List.SelectedItems(0).Index

            If Lv_List.Items(I).ImageIndex = 1 Then
                TxtBar.Text = "该任务正在运行"
                Exit Sub
            End If

            Temp_FilePath = Lv_List.Items(I).Tag
            Temp_Text = Lv_List.Items(I).Text
            ' Because the icon is set here, a second start of the same row is refused by the check
            ' above.
            Lv_List.Items(I).ImageIndex = 1 '图片改变
        Else
            Temp_FilePath = _LvListTag
            Temp_Text = _LvTitle
        End If



        ' Hashtable.Item returns Nothing for a missing key and CStr turns that into "", so a new
        ' path is added. If the path is already there under the same name, nothing is added; under
        ' another name, Add throws and the error is skipped.
        If CStr(TaskHash.Item(Temp_FilePath)) <> Temp_Text Then
            TaskHash.Add(Temp_FilePath, Temp_Text)
        End If
        ' Persists state "1" in the task file so that a list reload shows the task as running.
        Call EditTaskState(Temp_FilePath, "1")
        Dim Temp_TabPage As TabPage
        TabControl.Focus() ' Mono's TabControl fails to show a page added after removing the one that holds the focus
        For Each Temp_TabPage In TabControl.TabPages
            If Temp_TabPage.Tag = Temp_FilePath Then
                TabControl.TabPages.Remove(Temp_TabPage)
                Temp_TabPage.Dispose() ' with the task form it holds
            End If
        Next
        Dim tp As New TabPage(Temp_Text)
        tp.Name = Temp_Text
        tp.Tag = Temp_FilePath
        TabControl.Controls.Add(tp)
        TabControl.SelectTab(Temp_Text)
        Dim myForm As New FrmGet
        myForm.TaskFilePath = Temp_FilePath
        myForm.TopLevel = False     '将Form2设为非最高层自容器
        myForm.ControlBox = False   '将其标题框的控件关闭
        myForm.Parent = tp
        myForm.FormBorderStyle = Windows.Forms.FormBorderStyle.None   '将窗体的标题栏设为：None
        myForm.Dock = DockStyle.Fill
        ' VTrue False together with SoTrue True is what separates a run from ViewData's view-only
        ' form.
        myForm.VTrue = False
        myForm.SoTrue = True
        myForm.Show()   '显示Form2窗体

    End Sub


    ''' <summary>
    ''' Marks the selected task stopped: icon 0, state "0" in its file, and removal from TaskHash.
    ''' Only the first selected row is used. Its tab and FrmGet are not touched here.
    ''' </summary>
    Private Sub TaskStop()

        If Lv_List.SelectedItems.Count = 0 Then Exit Sub

        Dim I = Lv_List.SelectedItems(0).Index
        Dim Temp_FilePath As String = Lv_List.Items(I).Tag
        ' Only the icon decides whether the task is already stopped; TaskHash is not consulted for
        ' this.
        If Lv_List.Items(I).ImageIndex = 0 Then Exit Sub
        Lv_List.Items(I).ImageIndex = 0 '图片改变
        Call EditTaskState(Temp_FilePath, "0")
        ' Hashtable.Remove ignores a key that is not present.
        TaskHash.Remove(Temp_FilePath)
    End Sub

    ''' <summary>
    ''' Closes the selected tab unless it is the change-log page or belongs to a running task. A
    ''' task counts as running when TaskHash maps the page's XML path to the page's title. With no
    ''' tab selected, SelectedTab is Nothing and the resulting error is shown in a message box.
    ''' </summary>
    Public Sub TabPageClose()

        Try

            ' The change-log tab is recognised only by its title text and is never closed here.
            If TabControl.SelectedTab.Text = "更新日志" Then Exit Sub

            Dim Temp_TabPage As TabPage = TabControl.SelectedTab

            If TaskHash.Item(Temp_TabPage.Tag) = Temp_TabPage.Text Then
                MessageBox.Show("此任务在运行，请先停止，再关闭。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                Exit Sub
            End If

            TabControl.Focus() ' Mono's TabControl fails to remove the page that holds the focus
            TabControl.TabPages.Remove(TabControl.SelectedTab)
        Catch ex As Exception
            MessageBox.Show(ex.Message, "非法操作.012", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub


    ''' <summary>
    ''' A click on a row brings forward the tab holding that task, matched by XML path. With no
    ''' matching tab nothing changes.
    ''' </summary>
    Private Sub ListView_Task_MouseClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lv_List.MouseClick
        On Error Resume Next
        If Lv_List.SelectedItems.Count = 0 Then Exit Sub
        Dim Temp_TabPage As TabPage
        For Each Temp_TabPage In TabControl.TabPages
            If Temp_TabPage.Tag = Lv_List.SelectedItems(0).Tag Then
                TabControl.SelectTab(Temp_TabPage)
            End If
        Next
    End Sub

    ''' <summary>
    ''' After one confirmation, deletes every selected task that is not running. That covers its XML
    ''' file, its data file (subitem 7), its TaskHash entry, its row and its tab.
    ''' </summary>
    Private Sub DelTask()
        On Error Resume Next
        If Lv_List.SelectedItems.Count = 0 Then Exit Sub
        If MessageBox.Show("删除任务的同时会把保存的历史数据一同删除,是否继续?", "警告!", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) <> Windows.Forms.DialogResult.OK Then Exit Sub
        ' Walks from the last row down so that removing a row never shifts the indices still to be
        ' visited. For example, removing row 3 leaves rows 0 to 2 where they were.
        For I As Integer = Lv_List.Items.Count - 1 To 0 Step -1
            If Lv_List.Items(I).Selected = True And Lv_List.Items(I).ImageIndex <> 1 Then
                Dim Temp_Tag As String = Lv_List.Items(I).Tag
                ' Errors from Kill, such as a file already gone, are skipped by On Error Resume
                ' Next, and the rest of the cleanup still runs.
                Kill(Temp_Tag)
                Kill(Lv_List.Items(I).SubItems(7).Text)
                TaskHash.Remove(Temp_Tag)
                Lv_List.Items(I).Remove()
                Dim Temp_TabPage As TabPage
                For Each Temp_TabPage In TabControl.TabPages
                    If Temp_TabPage.Tag = Temp_Tag Then
                        TabControl.TabPages.Remove(Temp_TabPage)
                    End If
                Next
            End If
        Next
    End Sub

    ''' <summary>
    ''' With tasks running, the user can cancel the exit. On OK, each running task's file is set
    ''' back to state "0" so it loads as stopped next time; progress is not saved.
    ''' </summary>
    Private Sub FrmSetup_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        On Error Resume Next
        If TaskHash.Count > 0 Then
            If MessageBox.Show("还有任务在运行,强行退出不保存任务进度！", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Warning) = DialogResult.Cancel Then
                e.Cancel = True
                Exit Sub
            Else
                Dim myEnum As IDictionaryEnumerator
                myEnum = TaskHash.GetEnumerator()
                Dim myItem As DictionaryEntry
                While myEnum.MoveNext()
                    myItem = CType(myEnum.Current, DictionaryEntry)
                    Call EditTaskState(myItem.Key, "0")
                End While

            End If
        End If
        WelCome.Close()
        Notifyicon.Visible = False
        ' The open forms are copied into an ArrayList first, because disposing a form removes it
        ' from Application.OpenForms while that collection would be walked.
        For Each F As Form In New ArrayList(Application.OpenForms) ' left to the finalizer, Mono's tool-strip hosts throw at the exit
            F.Dispose()
        Next
        End ' a collector thread blocked in a fetch would keep the process alive
    End Sub

    ''' <summary>
    ''' Loads the task list, shows the browser form, applies the registration and tray settings,
    ''' then starts the update and licence check on a background thread. On Error Resume Next lets
    ''' the form open even if one of these steps fails.
    ''' </summary>
    Private Sub FrmSetup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        Call LoadMian()

        Me.显示采集列表页数据ToolStripMenuItem.Checked = IfShowPageList

        FrmIE.Show()
        FrmIE.Owner = Me
        Lv_List.Items.Clear()
        Call ListFiles(TaskFilePath)
        ' A registered copy hides the registration menu item and disables the toolbar button with
        ' an explanatory tooltip.
        If SoftRegTrue = True Then
            SoftRegRToolStripMenuItem.Visible = False
            ToolReg.Enabled = False
            ToolReg.ToolTipText = "已注册"
        End If
        If SoftIcoTrue Then Notifyicon.Visible = True '显示任务栏图标
        ' The timer is enabled here, but its tick does nothing while MyTTrue is True, which is set
        ' below once the thread has started. UserCheck itself also disables the timer at once.
        Timer_Ckeck.Enabled = True  '开始检测更新版本

        ' The WebBrowser only displays the change-log page; UserCheck fetches the same page
        ' separately to read the version.
        WebBrowser1.Navigate("http://www.dalvabex.example/getalibaba/changelog.htm")
        Dim mythread As System.Threading.Thread
        mythread = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf UserCheck))
        mythread.Name = "UserCheck"
        ' A background thread, so it cannot keep the process alive on exit.
        mythread.IsBackground = True
        mythread.Start()
        MyTTrue = True
    End Sub

    Private Sub 开始_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始.Click
        Call TaskStart(0, "", "")
        ' The status text is set even when TaskStart refused to start the task.
        TxtBar.Text = "开始"
    End Sub

    Private Sub 新建任务_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建任务.Click
        ' FrmTask is the default instance, so repeated clicks bring back the same form.
        FrmTask.Show()
        FrmTask.Owner = Me
    End Sub

    Private Sub 新建任务AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 新建任务AToolStripMenuItem.Click
        FrmTask.Show()
        FrmTask.Owner = Me
    End Sub

    Private Sub 退出XToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 退出XToolStripMenuItem.Click
        Me.Close()
    End Sub

    Private Sub 关闭软件ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关闭软件ToolStripButton2.Click
        Me.Close()
    End Sub

    Private Sub 停止_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止.Click
        Call TaskStop()
    End Sub

    Private Sub 关于软件ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 关于软件ToolStripMenuItem.Click
        FrmAbout.Show()
    End Sub

    Private Sub 系统设置IToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 系统设置IToolStripMenuItem.Click
        Call FrmSystem.Show()
    End Sub

    Private Sub 在线帮助HToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 在线帮助HToolStripMenuItem.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://www.dalvabex.example/getalibaba/help.htm")
    End Sub

    Private Sub 帮助ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 帮助ToolStripButton2.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://www.dalvabex.example/getalibaba/help.htm")
    End Sub

    Private Sub 意见反馈GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 意见反馈GToolStripMenuItem.Click
        On Error Resume Next
        System.Diagnostics.Process.Start("http://www.dalvabex.example/")
    End Sub


    Private Sub 显示工具栏ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示工具栏ToolStripMenuItem.Click
        ' The check mirrors visibility. Visibility is set from the opposite of the old check, then
        ' the check is flipped, so both end in the same state.
        ToolStrip1.Visible = Not (显示工具栏ToolStripMenuItem.Checked)
        显示工具栏ToolStripMenuItem.Checked = Not (显示工具栏ToolStripMenuItem.Checked)
    End Sub

    Private Sub 显示状态栏ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示状态栏ToolStripMenuItem.Click
        StatusStrip1.Visible = Not (显示状态栏ToolStripMenuItem.Checked)
        显示状态栏ToolStripMenuItem.Checked = Not (显示状态栏ToolStripMenuItem.Checked)
    End Sub

    Private Sub 显示任务列表ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示任务列表ToolStripMenuItem.Click
        显示任务列表ToolStripMenuItem.Checked = Not (显示任务列表ToolStripMenuItem.Checked)
        ' Panel1 is collapsed whenever the menu item is unchecked.
        SplitContainer1.Panel1Collapsed = Not (显示任务列表ToolStripMenuItem.Checked)
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click
        FrmSystem.Show()
    End Sub


    Private Sub 删除任务DToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除任务DToolStripMenuItem.Click
        Call DelTask()
    End Sub


    Private Sub 注册产品RToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles SoftRegRToolStripMenuItem.Click
        FrmWeb.Show()
        ' Opens the registration page in FrmWeb, passing the machine's host name and S_UserCode as
        ' query values.
        FrmWeb.WebBrowser1.Navigate("http://www.dalvabex.example/users/software_reg.asp?Software=getalibaba&SoftVer=个人版&username=" & Dns.GetHostName & "&RegCode=" & S_UserCode & "")
    End Sub

    Private Sub 停止SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止SToolStripMenuItem.Click
        Call TaskStop()
    End Sub

    Private Sub 删除任务DToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 删除任务DToolStripMenuItem1.Click
        Call DelTask()
    End Sub


    Private Sub ToolStripMenuItem8_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem8.Click
        Me.Close()
    End Sub

    Private Sub 隐藏程序ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 隐藏程序ToolStripMenuItem.Click
        ' Once hidden, the form can only come back through the tray icon's double-click or its
        ' menu.
        Me.WindowState = FormWindowState.Minimized
        Notifyicon.Visible = True
        Me.Hide()
    End Sub

    Private Sub 显示程序ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示程序ToolStripMenuItem.Click
        Me.WindowState = FormWindowState.Maximized
        Notifyicon.Visible = False
        Me.Show()
    End Sub

    Private Sub ToolStripMenuItem9_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem9.Click
        Me.Hide()
        Notifyicon.Visible = True
    End Sub

    Private Sub 隐藏ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 隐藏ToolStripButton2.Click
        Me.WindowState = FormWindowState.Minimized
        Me.Hide()
        Notifyicon.Visible = True
    End Sub

    Private Sub ToolStripMenuItem10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem10.Click
        System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdate.exe")
    End Sub

    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        Try
            System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdate.exe")
        Catch ex As Exception
        End Try
    End Sub

    Private Sub 查看数据_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看数据.Click
        Call ViewData()
    End Sub

    Private Sub ToolStripMenuItem11_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem11.Click
        Call ViewData()
    End Sub

    Private Sub Notifyicon_MouseDoubleClick(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Notifyicon.MouseDoubleClick
        ' Unlike the show menu item, this leaves the tray icon visible.
        Me.WindowState = FormWindowState.Maximized
        Me.Show()
    End Sub

    Private Sub ToolStripMenuItem13_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem13.Click
        Call ViewData()
    End Sub


    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolReg.Click
        FrmWeb.Show()
        FrmWeb.WebBrowser1.Navigate("http://www.dalvabex.example/users/software_reg.asp?Software=getalibaba&SoftVer=个人版&username=" & Dns.GetHostName & "&RegCode=" & S_UserCode & "")
    End Sub

    Private Sub ToolStripMenuItem14_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem14.Click
        '填补企业EMAIL
        Call SearchEmailGo()

    End Sub

    ''' <summary>
    ''' Opens the email-filling form for the first selected task, passing the task name and its data
    ''' file (subitem 7). A row whose icon is 6 is refused as already done.
    ''' </summary>
    Private Sub SearchEmailGo()
        If Lv_List.SelectedItems.Count = 0 Then
            MessageBox.Show("请选择一个任务!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim myIndex As Integer = Lv_List.SelectedItems(0).Index

        If Lv_List.Items(myIndex).ImageIndex = 6 Then
            MessageBox.Show(" 该任务已经完成邮箱填补工作，请选择其他任务进行!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim myTaskDataFilePath As String = Lv_List.Items(myIndex).SubItems(7).Text
        Dim myTaskName As String = Lv_List.Items(myIndex).Text
        ' FrmSearchEmail2 is a default instance. Its owner and properties are set before Show, and
        ' its text box is filled after it is shown.
        FrmSearchEmail2.Owner = Me
        FrmSearchEmail2.TaskName = myTaskName
        FrmSearchEmail2.TaskDataFilePath = myTaskDataFilePath
        FrmSearchEmail2.Show()
        FrmSearchEmail2.TextBox1.Text = "任务[" & myTaskName & "] 请点击开始按钮进行会员企业邮箱填补..."
    End Sub
    Private Sub 填补EMailToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 填补EMailToolStripMenuItem.Click

        Call SearchEmailGo()
    End Sub

    Private Sub ToolStripMenuItem16_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem16.Click
        Call ReTaskInfo()
    End Sub

    Private Sub ToolStripMenuItem15_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem15.Click
        Call ReTaskInfo()
    End Sub

    ''' <summary>
    ''' Resets every selected, non-running task. The counters and state in its XML go back to zero,
    ''' and its database is replaced by a copy of the empty template Mode.dll. One summary message
    ''' follows, then the list is rebuilt.
    ''' </summary>
    Private Sub ReTaskInfo()
        On Error Resume Next
        '清空任务已经采集的数据
        If Lv_List.SelectedItems.Count = 0 Then Exit Sub
        If MessageBox.Show("任务初始化将还原选中的任务属性和清空已经保存的数据，是否继续？" & Chr(13) & Chr(10) & Chr(13) & Chr(10) & "(此功能需先停止运行中的任务)", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1) = Windows.Forms.DialogResult.Cancel Then Exit Sub

        ' A forward loop is fine here, since rows are only cleared after the loop ends.
        For I As Short = 0 To Lv_List.Items.Count - 1
            If Lv_List.Items(I).Selected = True And Lv_List.Items(I).ImageIndex <> 1 Then
                Dim Temp_Tag As String = Lv_List.Items(I).Tag
                Dim xmlDoc As New XmlDocument()
                xmlDoc.Load(Temp_Tag) '加载XML 
                ' The zeros are stored as text. If an element is missing, for example GetEmail,
                ' its line fails and On Error Resume Next moves on. The file is still saved and
                ' the database still copied, and the summary then reports the error.
                xmlDoc("Task")("TaskState").InnerText = 0
                xmlDoc("Task")("PageNum").InnerText = 0
                xmlDoc("Task")("InfoNum").InnerText = 0
                xmlDoc("Task")("Plan").InnerText = 0
                xmlDoc("Task")("FinishNum").InnerText = 0
                xmlDoc("Task")("PageNum").InnerText = 0
                xmlDoc("Task")("PageNum").InnerText = 0
                xmlDoc("Task")("GetEmail").InnerText = 0
                xmlDoc("Task")("LossTime").InnerText = "00:00:00"
                xmlDoc.Save(Temp_Tag) '保存XML 
                xmlDoc = Nothing
                ' The database path is derived from the XML path, not from subitem 7. Every
                ' "\Task\" becomes "\Data\" and every ".xml" becomes ".mdb", so the startup folder
                ' plus \Task\a.xml gives \Data\a.mdb. Both replacements are case-sensitive.
                Dim dbPath As String = Replace(Temp_Tag, "\Task\", "\Data\", 1, -1, CompareMethod.Binary)
                dbPath = Replace(dbPath, ".xml", ".mdb", 1, -1, CompareMethod.Binary)
                ' FileCopy overwrites the existing database with the template.
                FileCopy(Application.StartupPath & "\Mode.dll", dbPath) '清除已获取的数据，生成空数据库
            End If
        Next
        ' Err keeps the last error raised for any selected task, so a single failure anywhere
        ' produces the error message.
        MessageBox.Show(If(Err.Number = 0, "任务初始化成功！", "任务初始化出错！" & vbCrLf & Err.Description), "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Lv_List.Items.Clear()
        Call ListFiles(TaskFilePath)

    End Sub
    Private Sub 任务定时器ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 任务定时器ToolStripMenuItem.Click
        Call TaskTimes()
    End Sub
    Private Sub 任务定时器ToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 任务定时器ToolStripMenuItem1.Click
        Call TaskTimes()
    End Sub

    ''' <summary>
    ''' Fills the timer dialog with every task that is not finished (icon other than 2), each tagged
    ''' with its XML path, then shows it. With no tasks at all, it only asks the user to create one.
    ''' </summary>
    Private Sub TaskTimes()
        If Lv_List.Items.Count = 0 Then
            MessageBox.Show("还没有任务，请先新建任务！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If

        ' An open timer dialog already lists the tasks.
        If FrmTimer.Visible Then FrmTimer.Activate() : Exit Sub
        For I As Short = 0 To Lv_List.Items.Count - 1
            If Lv_List.Items(I).ImageIndex <> 2 Then
                Dim tmpi As ListViewItem = FrmTimer.ListView1.Items.Add(Lv_List.Items(I).Text)
                tmpi.Tag = Lv_List.Items(I).Tag
            End If
        Next
        FrmTimer.Show()
    End Sub

    ''' <summary>
    ''' Drives the task timer. Until the start time, each tick shows the seconds left. After it,
    ''' one-at-a-time mode (TT_IFReturn) starts task TT_n on a tick, advances TT_n and disables this
    ''' timer, which this handler never turns back on. All-at-once mode starts every listed task
    ''' whose file exists in one tick. Once all tasks are launched, AutoShowDown is set and Timer1
    ''' starts watching for shutdown.
    ''' </summary>
    Private Sub Timer_TaskTime_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_TaskTime.Tick
        On Error Resume Next
        Dim Sec As String
        ' If the parts do not form a date, CDate fails, myTime keeps its default minimum value,
        ' and the countdown is treated as elapsed.
        Dim myTime As DateTime = CDate(TT_DateTime_Day & " " & TT_DateTime_Hours & ":" & TT_DateTime_Minutes & ":" & TT_DateTime_Seconds)
        ' DateDiff counts seconds from now to the target, so a target 90 seconds ahead gives 90.
        ' Sec holds that Long as text, and the comparison below converts it back to a number.
        Sec = DateDiff(DateInterval.Second, DateAndTime.Now, myTime) '展示倒数时间
        If Sec > 0 Then
            ToolStripStatusLabel1.Text = "任务定时器倒计时 " & Sec & " 秒"

        Else

            ToolStripStatusLabel1.Text = "任务定时器,共有任务 " & TT_InfoList_Xnl.Count & " 个 " & Sec
            If TT_IFReturn = True Then  '需要循环开始任务
                TT_True = True
                Dim i As Short
                Dim ii As Short = TT_InfoList_Xnl.Count
                ' For example, with 3 timer tasks, successive ticks start tasks 0, 1 and 2. Only
                ' when TT_n has reached 3 does a tick report all run and arm the shutdown.
                If TT_n >= ii Then  '当已开始的数量大于已有任务时
                    ToolStripStatusLabel1.Text = "任务定时器中任务已全部运行"
                    Timer_TaskTime.Enabled = False
                    AutoShowDown = True
                    WindowsShowDown()
                    Exit Sub
                End If
                i = TT_n
                ' If the task file is gone, its index is skipped and the tick exits with the timer
                ' still enabled, so the next tick tries the next task.
                If System.IO.File.Exists(TT_InfoList_Xnl.Item(i).Item("TaskFilePath").InnerText) Then
                    Call TaskStart(1, TT_InfoList_Xnl.Item(i).Item("TaskFilePath").InnerText, TT_InfoList_Xnl.Item(i).Item("TaskName").InnerText)
                    TT_n += 1
                Else
                    TT_n += 1
                    Exit Sub
                End If
                ToolStripStatusLabel1.Text = "任务定时器,共有任务 " & ii & " 个,已运行 " & TT_n & " 个"
                Timer_TaskTime.Enabled = False
            Else   '不需要循环开始，一次开始所有
                TT_True = False
                For i As Short = 0 To TT_InfoList_Xnl.Count - 1
                    If System.IO.File.Exists(TT_InfoList_Xnl.Item(i).Item("TaskFilePath").InnerText) Then
                        Call TaskStart(1, TT_InfoList_Xnl.Item(i).Item("TaskFilePath").InnerText, TT_InfoList_Xnl.Item(i).Item("TaskName").InnerText)
                    End If
                Next
                ToolStripStatusLabel1.Text = "任务定时器中任务已全部运行"
                Timer_TaskTime.Enabled = False
                AutoShowDown = True
                WindowsShowDown()
                Exit Sub
            End If

        End If
        ' The list is reloaded because TaskStart with TypeID 1 sets no icon; the reload shows the
        ' running state each started task wrote to its file.
        Lv_List.Items.Clear()
        Call ListFiles(TaskFilePath)
    End Sub

    ''' <summary>
    ''' This only starts Timer1; the shutdown itself waits in Timer1_Tick until its conditions hold.
    ''' </summary>
    Private Sub WindowsShowDown()
        Timer1.Enabled = True '开始计时
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Shutdown needs all three: the timer has launched its tasks, the shutdown option is on,
        ' and no task remains in TaskHash. Until then, each tick checks again.
        If AutoShowDown = True And TT_IfShowDown = True And TaskHash.Count = 0 Then '当任务结束，并且自动关机时关机
            Dim ShowDown As New ExitWindwos
            ShowDown.ShutDown()
        End If
    End Sub

    Private Sub ToolStripMenuItem17_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem17.Click
        Call getUserRegdate()
    End Sub

    ''' <summary>
    ''' Works like SearchEmailGo but opens the registration-date form and does not check the row's
    ''' icon.
    ''' </summary>
    Private Sub getUserRegdate()

        If Lv_List.SelectedItems.Count = 0 Then
            MessageBox.Show("请选择一个任务!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim myIndex As Integer = Lv_List.SelectedItems(0).Index
        Dim myTaskDataFilePath As String = Lv_List.Items(myIndex).SubItems(7).Text
        Dim myTaskName As String = Lv_List.Items(myIndex).Text
        FrmGetUserRegDate.Owner = Me
        FrmGetUserRegDate.TaskName = myTaskName
        FrmGetUserRegDate.TaskDataFilePath = myTaskDataFilePath
        FrmGetUserRegDate.Show()
        FrmGetUserRegDate.TextBox1.Text = "任务[" & myTaskName & "] 请点击开始按钮进行诚信通会员企业成立时间的填补..."

    End Sub
    Private Sub 填补注册时间ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 填补注册时间ToolStripMenuItem.Click
        Call getUserRegdate()
    End Sub

    Private Sub 开始采集GToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 开始采集GToolStripMenuItem.Click
        Call TaskStart(0, "", "")
        TxtBar.Text = "开始"
    End Sub

    Private Sub 停止采集SToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 停止采集SToolStripMenuItem.Click
        Call TaskStop()
        TxtBar.Text = "停止"
    End Sub


    Private Sub Timer_Ckeck_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer_Ckeck.Tick
        ' UserCheck clears MyTTrue and re-enables the timer when no reply came: check again, on a
        ' thread as at start.
        If MyTTrue Then Exit Sub
        ' Set before the thread starts, so a tick arriving while the check runs cannot start a
        ' second one.
        MyTTrue = True
        Dim mythread As New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf UserCheck))
        mythread.IsBackground = True
        mythread.Start()
    End Sub
    ''' <summary>
    ''' Runs on a background thread. It first compares the version tag in the change-log page with
    ''' SetupVer and offers the updater; accepting ends the check there. Then, for a registered
    ''' copy, it reads the expiry and current dates from the licence page and falls back to trial
    ''' state when fewer than one day remains. An empty reply re-arms Timer_Ckeck for another try.
    ''' An unregistered copy is put in trial state.
    ''' </summary>
    Private Sub UserCheck()
        On Error Resume Next
        Timer_Ckeck.Enabled = False
        MyTTrue = True
        Dim mySumGetCls As New SumGetCls
        Dim code As String
        Dim myNewVer As String
        code = mySumGetCls.GetPageCode("http://www.dalvabex.example/getalibaba/changelog.htm", "Default", 120000, False, "", 0, "", "", "", Nothing)
        ' GetContent returns the text between the two tags. An empty result, from no reply or no
        ' tag, skips the update prompt.
        myNewVer = mySumGetCls.GetContent(code, "<dalvabexsoftver>", "</dalvabexsoftver>", 0).Trim

        If myNewVer <> SetupVer And myNewVer <> "" Then

            ' The box has no owner window; DefaultDesktopOnly shows it on the active desktop.
            If MessageBox.Show("软件有更新版 V" & myNewVer & "  按[确定]运行升级程序！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Question, MessageBoxDefaultButton.Button1, MessageBoxOptions.DefaultDesktopOnly) = Windows.Forms.DialogResult.OK Then
                System.Diagnostics.Process.Start(Application.StartupPath & "\AutoUpdate.exe")
                Exit Sub
            End If
        End If

        If SoftRegTrue = True Then
            Dim ss As String = mySumGetCls.GetPageCode("http://www.dalvabex.example/users/dalvabexsoftuserlist_GetOverTime.asp?softname=GetAlibaba&Regcode=" & S_UserCode, "gb2312", 120000, False, "", 0, "", "", "", Nothing)
            ' A reply without the expected marker is fetched again from the second host, using the
            ' default encoding.
            If InStr(ss, "<BODY><!--<ToDate>") = 0 Then
                ss = mySumGetCls.GetPageCode("http://cn.dalvabex.example/users/dalvabexsoftuserlist_GetOverTime.asp?softname=GetAlibaba&Regcode=" & S_UserCode, "Default", 120000, False, "", 0, "", "", "", Nothing)
            End If

            ' An empty reply changes no registration flags; the else branch only re-arms the
            ' check.
            If ss <> "" Then
                Dim ovd, tod As String
                ovd = mySumGetCls.GetContent(ss, "<OverDate>", "</OverDate>", 0)
                ' The two fallback dates are one day apart in reverse order, so a reply with
                ' neither tag gives W = -1 and is treated as expired.
                If ovd = "" Then ovd = "2009-01-01"

                tod = mySumGetCls.GetContent(ss, "<ToDate>", "</ToDate>", 0)
                If tod = "" Then tod = "2009-01-02"

                Dim W As Long
                ' W counts days from ToDate to OverDate. If OverDate is ten days after ToDate, W =
                ' 10 and the copy stays valid; the same day gives 0, which counts as expired.
                W = DateDiff(DateInterval.Day, CDate(tod), CDate(ovd))
                If mySumGetCls.IsNumber(W) = True Then
                    If W < 1 Then '过期
                        ' Expired: both flags are cleared, the title shows the trial text, the
                        ' registration entries reappear, and the contact page is opened.
                        SoftRegTrue = False
                        SumTrue = False
                        Me.Text = "阿里巴巴会员信息采集软件(中国站) [试用版] V" & SetupVer
                        SoftRegRToolStripMenuItem.Visible = True
                        ToolReg.Visible = True
                        ToolReg.Enabled = True
                        MessageBox.Show("您的软件已经过期，请联系Dalvabex公司续费开通。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
                        System.Diagnostics.Process.Start("http://www.dalvabex.example/contact.htm")
                    ElseIf W >= 1 Then
                        TxtBar.Text = "正常,有效期限至[" & ovd & "]"
                        SumTrue = True
                    Else
                        TxtBar.Text = "正常1"
                        SumTrue = False
                        SoftRegTrue = False
                    End If
                Else
                    TxtBar.Text = "正常2"
                    SumTrue = False
                    SoftRegTrue = False
                End If
            Else
                TxtBar.Text = "正常3"
                ' Re-arms the periodic check; clearing MyTTrue lets the next Timer_Ckeck tick
                ' start another thread.
                Timer_Ckeck.Enabled = True  '开始检测更新版本
                MyTTrue = False
            End If
        Else '没注册
            ' Unregistered: both flags are cleared and the registration entries are shown.
            TxtBar.Text = "正常."
            SumTrue = False
            SoftRegTrue = False
            SoftRegRToolStripMenuItem.Visible = True
            ToolReg.Visible = True
            ToolReg.Enabled = True
        End If

    End Sub


    ''' <summary>
    ''' Each filter handler clears the list, sets Tsi and reloads: 3 for all, 2 for completed, 0 for
    ''' not completed and 1 for running.
    ''' </summary>
    Private Sub 显示全部任务AToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示全部任务AToolStripMenuItem.Click
        Lv_List.Items.Clear()
        Tsi = 3
        Call ListFiles(TaskFilePath)
    End Sub

    Private Sub 只显示已完成任务BToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 只显示已完成任务BToolStripMenuItem.Click
        Lv_List.Items.Clear()
        Tsi = 2
        Call ListFiles(TaskFilePath)
    End Sub

    Private Sub 只显示未完成任务ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 只显示未完成任务ToolStripMenuItem.Click
        Lv_List.Items.Clear()
        Tsi = 0
        Call ListFiles(TaskFilePath)
    End Sub

    Private Sub ToolStripMenuItem18_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripMenuItem18.Click
        Lv_List.Items.Clear()
        Tsi = 1
        Call ListFiles(TaskFilePath)
    End Sub

    Private Sub Lv_List_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles Lv_List.MouseDoubleClick
        Call TaskStart(0, "", "")
        TxtBar.Text = "开始"
    End Sub

    ''' <summary>
    ''' Maps the combo box text to the same Tsi values as the filter menus; any other text shows all
    ''' tasks.
    ''' </summary>
    Private Sub ToolStripComboBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripComboBox1.SelectedIndexChanged
        On Error Resume Next
        Lv_List.Items.Clear()
        Select Case ToolStripComboBox1.Text
            Case "显示所有任务"
                Tsi = 3
                Call ListFiles(TaskFilePath)
            Case "显示未完成任务"
                Tsi = 0
                Call ListFiles(TaskFilePath)
            Case "显示已完成任务"
                Tsi = 2
                Call ListFiles(TaskFilePath)
            Case "正在运行的任务"
                Tsi = 1
                Call ListFiles(TaskFilePath)
            Case Else
                Tsi = 3
                Call ListFiles(TaskFilePath)
        End Select
    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted

    End Sub

    Private Sub 重新登录阿里巴巴网站EToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 重新登录阿里巴巴网站EToolStripMenuItem.Click
        FrmIE.Show()
        FrmIE.Owner = Me
    End Sub

    Private Sub Lv_List_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Lv_List.SelectedIndexChanged

    End Sub

    Private Sub 修改任务为停止状态ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改任务为停止状态ToolStripMenuItem.Click
        Call TaskStop()
    End Sub

    ''' <summary>
    ''' Marks the selected task finished (icon and state 2), unless TaskHash shows it running under
    ''' this name.
    ''' </summary>
    Private Sub 修改任务为完成状态ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 修改任务为完成状态ToolStripMenuItem.Click
        If Lv_List.SelectedItems.Count = 0 Then Exit Sub
        Dim I As Integer = Lv_List.SelectedItems(0).Index
        Dim tmp_TaskFilePath As String = Lv_List.Items(I).Tag
        Dim tmp_TaskName As String = Lv_List.Items(I).Text
        If CStr(TaskHash.Item(tmp_TaskFilePath)) = tmp_TaskName Then
            MessageBox.Show("该任务正在运行中，不能手动修改任务状态。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        Lv_List.Items(I).ImageIndex = 2
        ' The state is passed here as the number 2, while the other callers pass text.
        Call EditTaskState(tmp_TaskFilePath, 2)
    End Sub

    ''' <summary>
    ''' Toggles the check and copies it into IfShowPageList, the same value FrmSetup_Load reads back
    ''' into the check.
    ''' </summary>
    Private Sub 显示采集列表页数据ToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 显示采集列表页数据ToolStripMenuItem.Click
        Me.显示采集列表页数据ToolStripMenuItem.Checked = Not (Me.显示采集列表页数据ToolStripMenuItem.Checked)
        IfShowPageList = Me.显示采集列表页数据ToolStripMenuItem.Checked
    End Sub
End Class
