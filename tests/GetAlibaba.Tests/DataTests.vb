Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>The task databases (Jet stand-in on SQLite): new tasks, the task data view and its lists.</summary>
Public Class DataTests
    Private Const Jet As String = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source ="

    <Test>
    Public Sub OleDbAsTheProgramBindsItIsTheStandIn()
        Dim T As Type = GetType(Cls_Data).GetMethod("GetDataTables_OleDb").GetParameters()(0).ParameterType
        Check(T.Assembly Is GetType(Cls_Data).Assembly, "OleDbConnection comes from " & T.Assembly.FullName)
        Dim Conn As Object = Activator.CreateInstance(T, Jet & Dir & "\Mode.dll")
        Conn.Open()
        Dim Tables As ArrayList = New Cls_Data().GetDataTables_OleDb(Conn)
        Conn.Close()
        Check(Tables.Contains("DataList") And Tables.Contains("pagelist") And Tables.Count = 2, "template tables: " & String.Join(",", Tables.ToArray()))
        Check(New Cls_Data().AccessData_Save(Jet & Dir & "\Data\none.mdb", "pagelist", "company", "'x'") <> "OK", "a missing database fails")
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
        Add.Button1.PerformClick()
        Pump()
        Check(IO.File.Exists(Dir & "/Task/新任务.xml") And IO.File.Exists(Dir & "/Data/新任务.mdb"), "task file and database written")
        Check(Main.Lv_List.Items.Count = 1 AndAlso Main.Lv_List.Items(0).Text = "新任务" AndAlso Main.Lv_List.Items(0).SubItems(1).Text = "50", "list row added")
        Dim Db As String = Jet & Dir & "\Data\新任务.mdb"
        Check(New Cls_Data().AccessData_Save(Db, "pagelist", "company,alibabaid,wangwang,userId", "'甲','a','w','1'") = "OK", "database takes a list entry")
        ' The same name again: asks before overwriting; No keeps the old task.
        Add = MyProject.Forms.FrmTaskAdd
        Add.Show()
        Add.ItemTitle.Text = "新任务"
        UI.Answers.Enqueue(DialogResult.Cancel)
        Add.Button1.PerformClick()
        Check(Shown("此任务已存在") And New Cls_Data().AccessData_Search(Db, "pagelist", "", "").Count = 1, "cancel keeps the task")
        Add.Button1.PerformClick()
        Pump()
        Check(Main.Lv_List.Items.Count = 1 And New Cls_Data().AccessData_Search(Db, "pagelist", "", "").Count = 0, "OK replaces it with an empty database")
        Main.Close()
    End Sub
End Class
