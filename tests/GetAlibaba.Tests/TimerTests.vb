Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>The task timer: scheduling tasks, starting them at the set time, the shutdown after.</summary>
Public Class TimerTests
    ''' <summary>Puts the stand-in shutdown first on PATH; returns the file it records into.</summary>
    Private Function StandInShutdown() As String
        Dim Stub As String = IO.Path.GetFullPath(IO.Path.Combine(Dir, "..", "..", "..", "..", "..", "stubs", "shutdown"))
        ' Prepending with ':' makes the Unix PATH search find the stub before the system's
        ' shutdown.
        Environment.SetEnvironmentVariable("PATH", Stub & ":" & Environment.GetEnvironmentVariable("PATH"))
        Dim Log As String = IO.Path.Combine(Dir, "shutdown.log")
        ' Deleted first so that the file's existence marks a shutdown request made in this test.
        ' SHUTDOWN_LOG tells the stub where to write.
        IO.File.Delete(Log)
        Environment.SetEnvironmentVariable("SHUTDOWN_LOG", Log)
        Return Log
    End Function

    ''' <summary>No site: the program's requests go to a closed local port and fail at once.</summary>
    Private Sub Offline()
        ' Port 0 lets the system choose a free port. After Stop nothing listens there, so requests
        ' that follow http_proxy are refused at once instead of timing out.
        Dim Port As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Port.Start()
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & CType(Port.LocalEndpoint, Net.IPEndPoint).Port)
        Port.Stop()
    End Sub

    ''' <summary>Opens the timer from the main menu and moves the named tasks to the timed list.</summary>
    Private Function OpenTimer(ByVal ParamArray Names As String()) As FrmTimer
        MyProject.Forms.FrmSetup.任务定时器ToolStripMenuItem1.PerformClick()
        Dim T As FrmTimer = MyProject.Forms.FrmTimer
        Pump()
        ' Every test here has exactly two unfinished tasks, split between the untimed list
        ' (ListView1) and the timed list (ListView2).
        Check(T.Visible And T.ListView1.Items.Count + T.ListView2.Items.Count = 2, "the unfinished tasks are listed")
        For Each Name As String In Names
            ' Button1 moves the selected row into ListView2. First throws if the name is not in
            ' ListView1.
            T.ListView1.Items.Cast(Of ListViewItem)().First(Function(I) I.Text = Name).Selected = True
            T.Button1.PerformClick()
        Next
        Return T
    End Function

    ''' <summary>Sets the start time on the form.</summary>
    Private Sub SetTime(ByVal T As FrmTimer, ByVal At As Date)
        ' The day picker takes only the date; hours, minutes and seconds go in their own boxes.
        T.DateTime_Day.Value = At.Date
        T.DateTime_Hours.Value = At.Hour
        T.DateTime_Minutes.Value = At.Minute
        T.DateTime_Seconds.Value = At.Second
    End Sub

    <Test>
    Public Sub ScheduleIsSavedAndShownWhenReopened()
        StandInShutdown()
        WriteTask("甲")
        WriteTask("乙")
        WriteTask("丙", 2)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Dim T As FrmTimer = OpenTimer("甲", "乙")
        T.ListView2.Items.Cast(Of ListViewItem)().First(Function(I) I.Text = "乙").Selected = True
        ' Button2 moves 乙 back out, leaving only 甲 timed.
        T.Button2.PerformClick()
        ' The Tag holds the task's file path, which is later compared with TaskFilePath in
        ' TaskTimes.xml.
        Dim Path As String = T.ListView2.Items(0).Tag
        SetTime(T, New Date(2030, 5, 6, 8, 30, 45))
        T.IFReturn.Checked = False
        T.IfShowDown.Checked = True
        ' A task times file gone missing is written anew.
        IO.File.Delete(IO.Path.Combine(Dir, "TaskTimes.xml"))
        ' Button4 saves the schedule and closes the form.
        T.Button4.PerformClick()
        Pump()
        Check(Shown("信息保存成功!") And T.IsDisposed, "saved and closed")
        Dim Doc As New Xml.XmlDocument
        Doc.Load(IO.Path.Combine(Dir, "TaskTimes.xml"))
        Check(Doc.SelectNodes("Root/Task").Count = 1 And Doc.SelectSingleNode("Root/Task/TaskName").InnerText = "甲" And Doc.SelectSingleNode("Root/Task/TaskFilePath").InnerText = Path, "the file holds the timed task")
        ' The TT_ values show that LoadTaskTimes ran after the save.
        Check(Not TT_IFReturn And TT_IfShowDown And CDate(TT_DateTime_Day) = New Date(2030, 5, 6) And TT_DateTime_Hours = 8 And TT_DateTime_Minutes = 30 And TT_DateTime_Seconds = 45, "LoadTaskTimes read it back")
        ' CheckBox1 is left unchecked here. The tests below check it before saving and then get
        ' the running message.
        Check(Not Main.Timer_TaskTime.Enabled, "the timer waits when not started")
        ' With no names, OpenTimer only reopens the form and checks the counts.
        T = OpenTimer()
        Check(T.ListView2.Items.Count = 1 AndAlso T.ListView2.Items(0).Text = "甲" AndAlso T.ListView2.Items(0).Tag = Path, "the timed task is shown again")
        Check(T.ListView1.Items.Count = 1 And T.ListView1.Items(0).Text = "乙", "and left out of the other list")
        Check(Not T.IFReturn.Checked And T.IfShowDown.Checked And T.DateTime_Day.Value.Date = New Date(2030, 5, 6), "the saved options are shown")
        Check(T.DateTime_Hours.Value = 8 And T.DateTime_Minutes.Value = 30 And T.DateTime_Seconds.Value = 45, "the saved time is shown")
    End Sub

    <Test>
    Public Sub AllTasksStartAtTheTimeAndTheShutdownFollowsTheirEnd()
        Dim Log As String = StandInShutdown()
        ' An unregistered copy ends a task that has 100 records at once (the trial limit).
        Offline()
        WriteTask("甲", 0, 200, 100)
        WriteTask("乙", 0, 200, 100)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        ' The cookie is set only once the sign-in browser is idle, so that page's load does not
        ' replace it.
        WaitFor(Function() Not MyProject.Forms.FrmIE.WebBrowser1.IsBusy, 10, "the sign-in page")
        aspcookies = "signed-in"
        Dim T As FrmTimer = OpenTimer("甲", "乙")
        ' Four seconds ahead leaves room to see the countdown (within 3 s) before the start
        ' (within 8 s).
        SetTime(T, Now.AddSeconds(4))
        T.IFReturn.Checked = False
        T.IfShowDown.Checked = True
        T.CheckBox1.Checked = True
        T.Button4.PerformClick()
        Check(Shown("任务定时器已经在运行!"), "the timer runs")
        WaitFor(Function() Main.ToolStripStatusLabel1.Text.StartsWith("任务定时器倒计时 "), 3, "the countdown")
        ' The TabControl holds one page until tasks start; each started task adds a page keyed by
        ' its name.
        Check(Main.TabControl.TabPages.Count = 1 And Not IO.File.Exists(Log), "nothing started before the time")
        WaitFor(Function() Main.ToolStripStatusLabel1.Text = "任务定时器中任务已全部运行", 8, "the start")
        Check(Main.TabControl.TabPages.ContainsKey("甲") And Main.TabControl.TabPages.ContainsKey("乙"), "both tasks started")
        WaitFor(Function() IO.File.Exists(Log), 5, "the shutdown request")
        ' The stub records its arguments, and the first line must be "-h now". TaskHash empties as
        ' the tasks end.
        Check(Main.TaskHash.Count = 0 And IO.File.ReadAllLines(Log)(0) = "-h now", "shutdown asked once the tasks ended")
    End Sub

    <Test>
    Public Sub OneByOneStartsEachTaskWhenThePreviousEndsThenShutsDown()
        Dim Log As String = StandInShutdown()
        Offline()
        ' 甲's 11 listed members cannot be reached (no site): it stops as unreachable on its worker
        ' thread. 乙's list is already walked and collected: once started it ends as complete.
        WriteTask("甲", 0, 20, 0)
        ' 甲 gets 11 pagelist rows with flag 0. 乙's single row has flag 1.
        Dim Db As String = NewDatabase("甲")
        For i As Integer = 1 To 11
            Call New Cls_Data().AccessData_Save(Db, "pagelist", "company,alibabaid,wangwang,userId,flag", "'甲公司" & i & "','a" & i & "','w','1',0")
        Next
        WriteTask("乙", 0, 1, 0)
        Call New Cls_Data().AccessData_Save(NewDatabase("乙"), "pagelist", "company,alibabaid,wangwang,userId,flag", "'乙公司','a','w','1',1")
        ' JianGeTime is zeroed in Config.xml before the main window is shown, so 甲 ends within the
        ' waits below.
        IO.File.WriteAllText(Dir & "/Config.xml", IO.File.ReadAllText(Dir & "/Config.xml").Replace("<JianGeTime>70</JianGeTime>", "<JianGeTime>0</JianGeTime>"))
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        WaitFor(Function() Not MyProject.Forms.FrmIE.WebBrowser1.IsBusy, 10, "the sign-in page")
        aspcookies = "signed-in"
        Dim T As FrmTimer = OpenTimer("甲", "乙")
        ' Only 2 s ahead, because the first task must start within 6 s.
        SetTime(T, Now.AddSeconds(2))
        ' IFReturn is left as the form sets it, which here gives one task at a time. The test
        ' above clears it to start both tasks together.
        T.IfShowDown.Checked = True
        T.CheckBox1.Checked = True
        T.Button4.PerformClick()
        ' State 2 is the value the task list shows with its finished icon.
        Dim State = Function(Name As String) CInt(ReadTask(Name, "TaskState"))
        WaitFor(Function() Main.TabControl.TabPages.ContainsKey("甲"), 6, "the first task")
        ' The status text counts the timed tasks and how many have started so far.
        Check(Not Main.TabControl.TabPages.ContainsKey("乙") And Main.ToolStripStatusLabel1.Text = "任务定时器,共有任务 2 个,已运行 1 个", "only the first task started")
        WaitFor(Function() Main.TabControl.TabPages.ContainsKey("乙"), 10, "the second task")
        Dim First As FrmGet = Main.TabControl.TabPages("甲").Controls.OfType(Of FrmGet)().First()
        ' The second task starts only after 甲's state is 2, and 甲's log shows it reached its
        ' member list before stopping.
        Check(State("甲") = 2 And First.TextBox1.Text.Contains("连续访问10页"), "the second started after the first had stopped as unreachable")
        WaitFor(Function() IO.File.Exists(Log), 10, "the shutdown request")
        ' The status text and the empty TaskHash confirm that both tasks ran before the shutdown
        ' request.
        Check(State("乙") = 2 And Main.TaskHash.Count = 0 And Main.ToolStripStatusLabel1.Text = "任务定时器中任务已全部运行", "shutdown asked once both tasks ended")
    End Sub

    ''' <summary>
    ''' The task file is loaded afresh on each call, so the result reflects what the program last
    ''' wrote. A missing node throws.
    ''' </summary>
    Private Function ReadTask(ByVal Name As String, ByVal Node As String) As String
        Dim Doc As New Xml.XmlDocument
        Doc.Load(IO.Path.Combine(Dir, "Task", Name & ".xml"))
        Return Doc("Task")(Node).InnerText
    End Function
End Class
