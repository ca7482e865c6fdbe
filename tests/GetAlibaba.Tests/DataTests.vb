Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>The task databases (Jet stand-in on SQLite): new tasks, the task data view and its lists.</summary>
Public Class DataTests

    <Test>
    Public Sub OleDbAsTheProgramBindsItIsTheStandIn()
        Dim T As Type = GetType(Cls_Data).GetMethod("GetDataTables_OleDb").GetParameters()(0).ParameterType
        Check(T.Assembly Is GetType(Cls_Data).Assembly, "OleDbConnection comes from " & T.Assembly.FullName)
        Dim Conn As Object = Activator.CreateInstance(T, "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & Dir & "\Mode.dll")
        Conn.Open()
        Dim Tables As ArrayList = New Cls_Data().GetDataTables_OleDb(Conn)
        Conn.Close()
        Check(Tables.Contains("DataList") And Tables.Contains("pagelist") And Tables.Count = 2, "template tables: " & String.Join(",", Tables.ToArray()))
        Check(New Cls_Data().AccessData_Save(Database("none"), "pagelist", "company", "'x'") <> "OK", "a missing database fails")
        Check(Not IO.File.Exists(Dir & "/Data/none.mdb"), "and is not created")
    End Sub

    <Test>
    Public Sub NewTaskGetsTaskFileDatabaseAndListRow()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Dim Add As FrmTaskAdd = MyProject.Forms.FrmTaskAdd
        Add.Show()
        Add.ItemTitle.Text = ""
        Add.Button1.PerformClick()
        Check(Add.Label1.ForeColor = Color.Red And Add.Visible, "empty name only turns the label red")
        Add.ItemTitle.Text = "新任务"
        Add.AllNum.Text = "50"
        Add.SoUrl.Text = "https://s.1688.com/company/company_search.htm?keywords=a"
        ' The template cannot be copied (the Data folder is gone): nothing is left behind and the cause is shown.
        IO.Directory.Delete(Dir & "/Data", True)
        Add.Button1.PerformClick()
        Check(Not IO.File.Exists(Dir & "/Task/新任务.xml") And Main.Lv_List.Items.Count = 0 And Shown("新任务.mdb"), "failed copy: no task left, cause shown: " & String.Join(" / ", Messages))
        IO.Directory.CreateDirectory(Dir & "/Data")
        Add.Button1.PerformClick()
        Pump()
        Check(IO.File.Exists(Dir & "/Task/新任务.xml") And IO.File.Exists(Dir & "/Data/新任务.mdb"), "task file and database written")
        Check(Main.Lv_List.Items.Count = 1 AndAlso Main.Lv_List.Items(0).Text = "新任务" AndAlso Main.Lv_List.Items(0).SubItems(1).Text = "50", "list row added")
        Dim Db As String = Database("新任务")
        Check(New Cls_Data().AccessData_Save(Db, "pagelist", "company,alibabaid,wangwang,userId", "'甲','a','w','1'") = "OK", "database takes a list entry")
        ' The same name again: asks before overwriting; No keeps the old task.
        Add = MyProject.Forms.FrmTaskAdd
        Add.Show()
        Add.ItemTitle.Text = "新任务"
        ' The queued Cancel answers the overwrite question, so the stored list entry survives. The
        ' next click has no answer queued, and the check after it expects the database to be
        ' replaced by an empty copy while the list keeps a single row.
        UI.Answers.Enqueue(DialogResult.Cancel)
        Add.Button1.PerformClick()
        Check(Shown("此任务已存在") And New Cls_Data().AccessData_Search(Db, "pagelist", "", "").Count = 1, "cancel keeps the task")
        Add.Button1.PerformClick()
        Pump()
        Check(Main.Lv_List.Items.Count = 1 And New Cls_Data().AccessData_Search(Db, "pagelist", "", "").Count = 0, "OK replaces it with an empty database")
    End Sub

    <Test>
    Public Sub NewTaskDialogListsProvincesAndTheirCities()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Main.新建任务.PerformClick()
        Dim Task As FrmTask = MyProject.Forms.FrmTask
        Pump()
        Dim Names As String() = Task.Province.Items.Cast(Of Object)().Select(Function(O) O.ToString()).ToArray()
        Check(Names.Contains("浙江") And Names.Contains("黑龙江") And Names.Length = 31, "31 provinces, each once: " & Names.Length)
        Task.Province.SelectedItem = "浙江"
        Pump()
        Check(Task.City.Items(0) = "所有城市" And Task.City.Items.Contains("杭州") And Task.City.Items.Contains("宁波") And Not Task.City.Items.Contains("广州"), "cities of 浙江: " & Task.City.Items.Count)
    End Sub

    ''' <summary>A task file with its database: two DataList rows and two pagelist rows (flags 0 and 1).</summary>
    Private Function TaskWithData(ByVal Name As String, Optional ByVal State As Integer = 0) As String
        WriteTask(Name, State, 10, 5)
        Dim Db As String = NewDatabase(Name)
        Dim D As New Cls_Data
        D.AccessData_Save(Db, "DataList", "CompanyName,AlibabaID,MemberType,Email", "'甲公司','a1','诚信通',''")
        D.AccessData_Save(Db, "DataList", "CompanyName,AlibabaID,MemberType,Email", "'乙公司','b2','免费会员','b@b.cn'")
        D.AccessData_Save(Db, "pagelist", "company,alibabaid,wangwang,userId", "'甲公司','a1','w1','1'")
        ' Only the second pagelist row sets flag. The first keeps the column default, which the
        ' viewing test expects to show as state icon 0, against icon 1 for flag 1.
        D.AccessData_Save(Db, "pagelist", "company,alibabaid,wangwang,userId,flag", "'乙公司','b2','w2','2',1")
        Return Db
    End Function

    Private Function Row(ByVal Main As FrmSetup, ByVal Name As String) As ListViewItem
        ' Gives Nothing when no row has that name; the delete test relies on this to prove a row
        ' is gone.
        Return Main.Lv_List.Items.Cast(Of ListViewItem)().FirstOrDefault(Function(I) I.Text = Name)
    End Function

    <Test>
    Public Sub ViewTaskDataAndWorkOnItsLists()
        ' Adding id3 to id20 makes 20 DataList rows. Ids keeps the insertion order, which the
        ' grid's third column must reproduce exactly, and the count must match 共有数据 20 条.
        Dim Db As String = TaskWithData("查看")
        Dim Ids As New List(Of String) From {"a1", "b2"}
        For N As Integer = 3 To 20
            Ids.Add("id" & N)
            Call New Cls_Data().AccessData_Save(Db, "DataList", "CompanyName,AlibabaID", "'公司" & N & "','id" & N & "'")
        Next
        WriteTask("运行中", 1)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Main.显示采集列表页数据ToolStripMenuItem.PerformClick()
        Dim Tabs As Integer = Main.TabControl.TabPages.Count
        Row(Main, "运行中").Selected = True
        Main.查看数据.PerformClick()
        ' The task written with state 1 counts as running. Viewing it must add no tab and must put
        ' 正在运行 in the status bar.
        Check(Main.TabControl.TabPages.Count = Tabs And Main.TxtBar.Text.Contains("正在运行"), "a running task is refused")
        Row(Main, "运行中").Selected = False
        Row(Main, "查看").Selected = True
        Dim G As FrmGet = Nothing
        ' Viewed twice: the second view replaces the shown tab; each shows every row with its fields.
        For Each Time As Integer In {1, 2}
            Main.ToolStripMenuItem13.PerformClick()
            G = Main.TabControl.SelectedTab.Controls.OfType(Of FrmGet)().Single()
            WaitFor(Function() G.TextBox1.Text.Contains("共有数据 20 条") And G.ListView1.Items.Count = 2, 10, "task data shown, view " & Time)
            Dim Listed As String = String.Join(",", G.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(R) Not R.IsNewRow).Select(Function(R) R.Cells(2).Value))
            ' Cells(1) holds the company, Cells(2) the AlibabaID and Cells(12) the e-mail. Row 1
            ' is 乙公司, the only row stored with an address.
            Check(Listed = String.Join(",", Ids) And G.DataGridView1.Rows(0).Cells(1).Value = "甲公司" And G.DataGridView1.Rows(1).Cells(12).Value = "b@b.cn", "grid rows from DataList, view " & Time & ": " & Listed)
        Next
        Check(G.ListView1.Items(0).SubItems(1).Text = "甲公司" And G.ListView1.Items(0).ImageIndex = 0 And G.ListView1.Items(1).ImageIndex = 1, "pagelist rows with state icons")
        ' Select all, change the state: flag written to pagelist; the reloaded list shows it.
        G.全选AToolStripMenuItem.PerformClick()
        G.采集出错CToolStripMenuItem.PerformClick()
        ' With both rows selected, each state item rewrites flag on both pagelist rows: 采集出错 gives
        ' 2 and 等待采集 gives 0. The value of 完成采集 is checked only after reloading, through icon 1 on
        ' every row.
        Check(New Cls_Data().AccessData_Search(Db, "pagelist", "", "flag=2").Count = 2, "flag 2 written")
        G.等待采集AToolStripMenuItem.PerformClick()
        Check(New Cls_Data().AccessData_Search(Db, "pagelist", "", "flag=0").Count = 2, "flag 0 written")
        G.完成采集BToolStripMenuItem.PerformClick()
        G.重新加载数据DToolStripMenuItem.PerformClick()
        WaitFor(Function() G.ListView1.Items.Count = 2 AndAlso G.ListView1.Items.Cast(Of ListViewItem)().All(Function(I) I.ImageIndex = 1), 10, "reloaded list shows flag 1")
        ' Delete the selected grid rows from the grid and DataList.
        G.DataGridView1.CurrentCell = G.DataGridView1.Rows(2).Cells(1) ' as clicking row 2 after row 0 with Ctrl
        G.DataGridView1.Rows(0).Selected = True
        G.删除选定DToolStripMenuItem.PerformClick()
        Dim Left As DataView = New Cls_Data().AccessData_Search(Db, "DataList", "", "AlibabaID in ('a1','id3')")
        Check(Left.Count = 0 And G.DataGridView1.Rows(0).Cells(2).Value = "b2" And G.DataGridView1.Rows(1).Cells(2).Value = "id4", "rows a1 and id3 deleted")
        ' Close the tab; a running task's tab is not closed.
        Main.TaskHash.Add(Main.TabControl.SelectedTab.Tag, "查看")
        G.关闭该任务CToolStripMenuItem.PerformClick()
        Check(Main.TabControl.TabPages.Count = Tabs + 1 And Shown("此任务在运行"), "running task's tab stays")
        Main.TaskHash.Clear()
        G.关闭该任务CToolStripMenuItem.PerformClick()
        Check(Main.TabControl.TabPages.Count = Tabs, "tab closed")
    End Sub

    <Test>
    Public Sub DeleteInitialiseAndMarkTasks()
        TaskWithData("删除")
        TaskWithData("初始化")
        Dim Db As String = TaskWithData("运行中", 1)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Row(Main, "删除").Selected = True
        Row(Main, "运行中").Selected = True
        Main.删除任务DToolStripMenuItem.PerformClick()
        Check(Row(Main, "删除") Is Nothing And Not IO.File.Exists(Dir & "/Task/删除.xml") And Not IO.File.Exists(Dir & "/Data/删除.mdb"), "task file and database deleted")
        Check(Row(Main, "运行中") IsNot Nothing And IO.File.Exists(Dir & "/Data/运行中.mdb"), "running task left alone")
        Main.Lv_List.SelectedItems.Clear()
        Row(Main, "初始化").Selected = True
        ' Initialising must reset FinishNum in the task file and the list column to 0 and empty
        ' that task's DataList, while another task's database keeps its two rows.
        Main.ToolStripMenuItem16.PerformClick()
        Dim Doc As New Xml.XmlDocument
        Doc.Load(Dir & "/Task/初始化.xml")
        Check(Doc("Task")("FinishNum").InnerText = "0" And Row(Main, "初始化").SubItems(2).Text = "0", "counters reset")
        Check(New Cls_Data().AccessData_Search(Database("初始化"), "DataList", "", "").Count = 0, "database emptied")
        Check(New Cls_Data().AccessData_Search(Db, "DataList", "", "").Count = 2, "other database kept")
        Row(Main, "初始化").Selected = True
        Main.修改任务为完成状态ToolStripMenuItem.PerformClick()
        Doc.Load(Dir & "/Task/初始化.xml")
        ' TaskState 2 is expected to pair with icon 2 for finished, and state 0 with icon 0 for
        ' waiting.
        Check(Row(Main, "初始化").ImageIndex = 2 And Doc("Task")("TaskState").InnerText = "2", "marked finished")
        Main.修改任务为停止状态ToolStripMenuItem.PerformClick()
        Doc.Load(Dir & "/Task/初始化.xml")
        Check(Row(Main, "初始化").ImageIndex = 0 And Doc("Task")("TaskState").InnerText = "0", "marked waiting")
    End Sub

    <Test>
    Public Sub OldTaskIsUpgradedAtStartUp()
        Dim Db As String = TaskWithData("旧任务")
        Dim Doc As New Xml.XmlDocument
        Doc.Load(Dir & "/Task/旧任务.xml")
        Doc("Task").Attributes("Version").Value = "10.5"
        Doc("Task").RemoveChild(Doc("Task")("SearchType"))
        Doc.Save(Dir & "/Task/旧任务.xml")
        ' An old database: DataList without the five columns.
        Using Conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Dir & "/Data/旧任务.mdb")
            Conn.Open()
            For Each C As String In {"P_RegTime", "C_Experience", "C_Logintime", "C_Wealth", "C_Clubstuff"}
                Call New Mono.Data.Sqlite.SqliteCommand("alter table DataList drop column " & C, Conn).ExecuteNonQuery()
            Next
        End Using
        Dim D As New Cls_Data
        ' A search that names a missing column is expected to return Nothing rather than an empty
        ' view.
        Check(D.AccessData_Search(Db, "DataList", "P_RegTime", "") Is Nothing, "old database lacks P_RegTime")
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Doc.Load(Dir & "/Task/旧任务.xml")
        Check(Doc("Task").Attributes("Version").Value = "10.9" And Doc("Task")("SearchType").InnerText = "Co", "task file upgraded")
        Check(D.AccessData_Search(Db, "DataList", "P_RegTime,C_Experience,C_Logintime,C_Wealth,C_Clubstuff", "").Count = 2, "five columns added")
    End Sub
End Class
