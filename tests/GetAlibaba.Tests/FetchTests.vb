Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>
''' Starts the stand-in web site (stubs/site) for this test process: a free port, the site's CA in a
''' fresh Mono trust store (XDG_CONFIG_HOME), http_proxy pointing at it; the site ends with the
''' test process. SignIn returns the session cookie its sign-in page sets.
''' </summary>
Public Module SiteHelper
    ''' <summary>
    ''' Every stdout line of the site process, added by the output-reading thread and read by the
    ''' tests, so every access is inside SyncLock.
    ''' </summary>
    Public ReadOnly Requests As New List(Of String)
    Private Site As Process

    Public Function StartSite() As Integer
        ' Binding port 0 gets a free port from the system. The listener is stopped at once so that
        ' the site can bind that port.
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        ' The work folder is keyed by this process's id, so runs in separate processes do not
        ' share files.
        Dim Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "site-test-" & Process.GetCurrentProcess().Id)
        Dim Exe As String = IO.Path.GetFullPath(IO.Path.Combine(Dir, "..", "..", "..", "..", "..", "stubs", "site", "bin", "Debug", "net48", "Site.exe"))
        ' The site receives its port, its work folder and this process's id.
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ " & Port & " """ & Work & """ " & Process.GetCurrentProcess().Id) With {.UseShellExecute = False, .RedirectStandardOutput = True, .RedirectStandardError = True}
        Site = Process.Start(Info)
        ' The handler is attached before BeginOutputReadLine, so the site's first lines, including
        ' "ready", are captured.
        AddHandler Site.OutputDataReceived, Sub(s, e)
                                                If e.Data IsNot Nothing Then SyncLock Requests : Requests.Add(e.Data) : End SyncLock
                                            End Sub
        Site.BeginOutputReadLine()
        Site.BeginErrorReadLine()
        ' Cleanup when the process exits: stop the site, end the updaters it started and remove
        ' the work folder.
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e)
                                                            If Not Site.HasExited Then Site.Kill()
                                                            ' The update offer at start-up (answered OK) starts AutoUpdate.exe, which would hold the runner's pipes.
                                                            Dim Updaters As Integer() = Children("AutoUpdate.exe")
                                                            If Updaters.Length > 0 Then Process.Start("kill", String.Join(" ", Updaters)).WaitForExit()
                                                            IO.Directory.Delete(Work, True)
                                                        End Sub
        ' The CA file in the work folder is read only after the site has printed "ready".
        WaitFor(Function() Requested("ready"), 30, "the site")
        ' openssl prints the certificate's subject hash, and the copy is named "<hash>.0" in the
        ' Trust folder.
        Dim Hash As Process = Process.Start(New ProcessStartInfo("openssl", "x509 -hash -noout -in """ & Work & "/ca.crt""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Trust As String = IO.Path.Combine(Work, "config", ".mono", "new-certs", "Trust")
        IO.Directory.CreateDirectory(Trust)
        IO.File.Copy(IO.Path.Combine(Work, "ca.crt"), IO.Path.Combine(Trust, Hash.StandardOutput.ReadLine().Trim() & ".0"))
        ' Pointing XDG_CONFIG_HOME at Work/config makes the Trust folder created above the one
        ' used for certificate checks.
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(Work, "config"))
        ' http_proxy sends the program's requests to the site, including those for other hosts.
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Return Port
    End Function

    ''' <summary>True when the site logged a line (request) containing the text.</summary>
    Public Function Requested(ByVal Text As String) As Boolean
        ' The output-reading thread may be adding a line at the same moment.
        SyncLock Requests
            Return Requests.Any(Function(L) L.Contains(Text))
        End SyncLock
    End Function

    ''' <summary>Signs in as the program's browser window would (its sign-in page is left to load first).</summary>
    Public Sub SignedIn()
        ' Waits until the program's browser window has asked for its sign-in page, then gives it
        ' half a second to load before the session is taken directly.
        WaitFor(Function() Requested("signin.htm?Done="), 20, "the browser window's sign-in page")
        Pump(500)
        ' The cookie from SignIn becomes the program's session.
        Mod_Main.aspcookies = SignIn()
    End Sub

    ''' <summary>Ids of the processes this test process started whose command line holds the name (from /proc).</summary>
    Public Function Children(ByVal Name As String) As Integer()
        Dim Own As String = Process.GetCurrentProcess().Id.ToString()
        ' Only /proc entries whose names are all digits are processes.
        Return IO.Directory.GetDirectories("/proc").Select(Function(D) IO.Path.GetFileName(D)).Where(Function(P) P.All(AddressOf Char.IsDigit)).Where(
            Function(P)
                Try
                    Dim Stat As String = IO.File.ReadAllText("/proc/" & P & "/stat")
                    ' The command name in stat may contain spaces, so parsing starts after the
                    ' last ")". For "812 (mono x) S 640 …" the text after it is "S 640 …", and
                    ' field 1 is the parent id, 640. Only direct children match.
                    Return Stat.Substring(Stat.LastIndexOf(")"c) + 2).Split(" "c)(1) = Own AndAlso IO.File.ReadAllText("/proc/" & P & "/cmdline").Contains(Name)
                Catch ex As Exception
                    ' A process can end between the directory listing and the reads, and it is
                    ' then skipped.
                    Return False
                End Try
            End Function).Select(Function(P) CInt(P)).ToArray()
    End Function

    Public Function SignIn() As String
        ' This needs StartSite to have run first, because the request relies on the proxy and
        ' certificate settings made there.
        Dim R As Net.HttpWebRequest = Net.WebRequest.Create("https://login.1688.com/member/signin.htm")
        R.Method = "POST"
        R.ContentType = "application/x-www-form-urlencoded"
        Dim Body As Byte() = Text.Encoding.ASCII.GetBytes("loginId=tester&password=secret")
        R.GetRequestStream().Write(Body, 0, Body.Length)
        Using Response As Net.WebResponse = R.GetResponse()
            ' Keeps only the first part of Set-Cookie, the name=value pair, without its
            ' attributes.
            Return Response.Headers("Set-Cookie").Split(";"c)(0)
        End Using
    End Function
End Module

''' <summary>Fetching pages through the stand-in site: new search tasks, collection, update check, proxy test.</summary>
Public Class FetchTests
    ''' <summary>确定 on FrmTask; PerformClick fires only while the button is shown.</summary>
    Private Sub OK(ByVal Task As FrmTask)
        ' Clicking only works while FrmTask is visible, so callers show the form or open it from
        ' the menu first.
        Task.Button1.PerformClick()
    End Sub

    <Test>
    Public Sub NewSearchTaskCountsTheMembersAndCreatesTheTask()
        StartSite()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        SignedIn()
        Main.新建任务.PerformClick()
        Dim Task As FrmTask = MyProject.Forms.FrmTask
        Pump()
        ' An empty keyword must be refused before any request is made.
        Task.keywords.Text = ""
        OK(Task)
        ' After the refusal the 确定 button must be usable again.
        Check(Shown("请输入关键词") And Task.Button1.Enabled, "empty keyword: message, button usable ")
        Task.keywords.Text = "五金"
        Task.Province.Text = "浙江"
        OK(Task)
        Dim Add As FrmTaskAdd = MyProject.Forms.FrmTaskAdd
        WaitFor(Function() Add.Visible, 20, "FrmTaskAdd")
        ' The count 31 comes from the site's search result for 五金 in 浙江.
        Check(Add.AllNum.Text = "31" And Add.ItemTitle.Text = "五金", "count from the site: " & Add.AllNum.Text)
        ' Keyword and province appear UTF-8 percent-encoded in the search address, starting at
        ' page 1.
        Check(Add.SoUrl.Text.StartsWith("https://s.1688.com/company/company_search.htm?beginPage=1&keywords=%E4%BA%94%E9%87%91&province=%E6%B5%99%E6%B1%9F"), "search address: " & Add.SoUrl.Text)
        Add.Button1.PerformClick()
        Pump()
        ' The task file exists only after FrmTaskAdd's Button1 is clicked.
        Dim Xml As String = IO.File.ReadAllText(Dir & "/Task/五金.xml")
        Check(Xml.Contains("<AllNum>31</AllNum>") And Xml.Contains("province=%E6%B5%99%E6%B1%9F"), "task file: " & Xml)
        Check(Main.Lv_List.Items.Count = 1 AndAlso Main.Lv_List.Items(0).Text = "五金", "task listed")
    End Sub

    <Test>
    Public Sub NewSearchTaskWithoutMatchesOrSessionSaysSo()
        StartSite()
        Dim Task As FrmTask = MyProject.Forms.FrmTask
        Task.Show()
        Task.keywords.Text = "五金"
        OK(Task)
        ' Without aspcookies the search is not run: the login window opens and 确定 stays enabled.
        Check(Shown("请登录阿里巴巴网站后，再使用新建任务功能") And MyProject.Forms.FrmIE.Visible And Task.Button1.Enabled, "no session: login prompt, 确定 usable")
        ' A direct sign-in supplies the session, so the next click reaches the search and gets no
        ' matches.
        Mod_Main.aspcookies = SignIn()
        Task.keywords.Text = "无此商品"
        OK(Task)
        Check(Shown("搜索不到会员数据") And Not MyProject.Forms.FrmTaskAdd.Visible, "no match: message and no task")
    End Sub

    ''' <summary>
    ''' A task for the keyword as FrmTaskAdd writes it, the main window with it selected and signed in
    ''' (unless Cookie is given); settings: no pause between pages, the list pane shown.
    ''' </summary>
    Private Function MainWithTask(ByVal Keyword As String, ByVal AllNum As Integer, Optional ByVal Cookie As String = Nothing) As FrmSetup
        StartSite()
        Dim Config As String = IO.File.ReadAllText(Dir & "/Config.xml")
        ' A pause of 0 between pages and a visible list pane keep collection fast and fill the
        ' ListView the tests count.
        IO.File.WriteAllText(Dir & "/Config.xml", Config.Replace("<JianGeTime>70</JianGeTime>", "<JianGeTime>0</JianGeTime>").Replace("<IfShowPageList>False</IfShowPageList>", "<IfShowPageList>True</IfShowPageList>"))
        Dim P As String = WriteTask(Keyword, 0, AllNum)
        ' Rewrites the address that WriteTask leaves so it searches the keyword from page 1.
        ' Inside the XML file the & has to be written as &amp;.
        IO.File.WriteAllText(P, IO.File.ReadAllText(P).Replace("company_search.htm?keywords=test", "company_search.htm?beginPage=1&amp;keywords=" & Uri.EscapeDataString(Keyword)))
        NewDatabase(Keyword)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        SignedIn()
        ' A given cookie replaces the session after sign-in. For example "site_session=none"
        ' leaves the program with a session the site rejects.
        If Cookie IsNot Nothing Then Mod_Main.aspcookies = Cookie
        Main.Lv_List.Items(0).Selected = True
        Return Main
    End Function

    Private Function TaskTab(ByVal Main As FrmSetup) As FrmGet
        ' The last tab is the one that the latest 开始 opened.
        Return Main.TabControl.TabPages.Cast(Of TabPage)().Last().Controls.OfType(Of FrmGet)().First()
    End Function

    Private Function TaskFile(ByVal Name As String) As String
        Return IO.File.ReadAllText(Dir & "/Task/" & Name & ".xml")
    End Function

    <Test>
    Public Sub CollectionWalksTheListAndContactPagesIntoTheGrid()
        Dim Main As FrmSetup = MainWithTask("服装", 14)
        Main.开始.PerformClick()
        Dim Tab As FrmGet = TaskTab(Main)
        ' State 2 in the task file marks the run as ended, and only then is the grid read.
        WaitFor(Function() TaskFile("服装").Contains("<TaskState>2</TaskState>"), 40, "the task to finish")
        Pump()
        ' Skips the grid's empty new-row line so that only collected rows are counted.
        Dim Rows As DataGridViewRow() = Tab.DataGridView1.Rows.Cast(Of DataGridViewRow)().Where(Function(R) Not R.IsNewRow).ToArray()
        Check(Tab.ListView1.Items.Count = 14 And Rows.Length = 14, "14 members listed and collected: " & Tab.ListView1.Items.Count & "/" & Rows.Length)
        ' Fourteen members come from a single list page that is fetched in two requests. No second
        ' page is asked for.
        Check(Requested("startIndex=6") And Requested("excludeCompanyUserIds=") And Not Requested("beginPage=2"), "one list page in two parts")
        ' Cell 2 holds the member account.
        Dim Row As DataGridViewRow = Rows.First(Function(R) R.Cells(2).Value = "gzfz004")
        ' Cell 0 is skipped, and the next 14 cells are compared with the fields the contact page
        ' holds.
        Check(String.Join("|", Row.Cells.Cast(Of DataGridViewCell)().Skip(1).Take(14).Select(Function(C) C.Value)) = "广州华通服装有限公司|gzfz004|诚信通会员|胡刚|女士|外贸主管|13410902766|020-86014934|020-87014934|广东省广州市天河区天河路114号|510000||http://www.gzfz004.example.cn/|胡刚004", "contact page parsed: " & String.Join("|", Row.Cells.Cast(Of DataGridViewCell)().Select(Function(C) C.Value)))
        Check(TaskFile("服装").Contains("<FinishNum>14</FinishNum>") And Main.Lv_List.Items(0).SubItems(2).Text = "14" And Main.Lv_List.Items(0).ImageIndex = 2, "progress in the task file and the list")
        Check(New Cls_Data().AccessData_Search(Database("服装"), "pagelist", "flag=1", "").Count = 14, "pagelist rows done")
        Tab.全选AToolStripMenuItem.PerformClick()
        Tab.采集出错CToolStripMenuItem.PerformClick()
        ' After 全选, 采集出错 marks every row of the tab, and the marks must reach pagelist as flag 2.
        Check(New Cls_Data().AccessData_Search(Database("服装"), "pagelist", "", "flag=2").Count = 14, "marks on the collecting tab saved to pagelist")
    End Sub

    <Test>
    Public Sub CollectionEndsWhenTheListRunsOutBeforeAllNum()
        ' 6 members sell 茶叶 and 10 are asked for: the list service's second part holds none.
        Dim Main As FrmSetup = MainWithTask("茶叶", 10)
        Main.开始.PerformClick()
        Dim Tab As FrmGet = TaskTab(Main)
        WaitFor(Function() TaskFile("茶叶").Contains("<TaskState>2</TaskState>"), 40, "the task to finish")
        Check(Tab.TextBox1.Text.Contains("列表页数据、详细数据采集完成") And TaskFile("茶叶").Contains("<FinishNum>6</FinishNum>"), "finished with the 6 members: " & TaskFile("茶叶"))
    End Sub

    <Test>
    Public Sub UnregisteredCollectionStopsAtTheTrialLimit()
        Dim Main As FrmSetup = MainWithTask("五金", 110)
        Dim P As String = Dir & "/Task/五金.xml"
        ' Starting from 99, the next saved record reaches the trial limit of 100.
        IO.File.WriteAllText(P, IO.File.ReadAllText(P).Replace("<FinishNum>0</FinishNum>", "<FinishNum>99</FinishNum>"))
        Main.开始.PerformClick()
        Dim Tab As FrmGet = TaskTab(Main)
        ' It ends as 未注册 (state 0) when the 100th record comes while the list is walked, else as 完成 once the listed rows are done.
        WaitFor(Function() Not TaskFile("五金").Contains("<TaskState>1</TaskState>"), 60, "the task to stop")
        Dim Fetched As Func(Of Integer) = Function() Requests.Where(Function(L) L.Contains("contactinfo")).Count()
        ' The number of contact-page fetches is taken when the task stops, and it must not grow
        ' during the pause that follows.
        Dim Count As Integer = Fetched()
        Pump(1500)
        ' FinishNum is read from the file text: the split at "<FinishNum>" and then at "<" leaves,
        ' for example, "100".
        Check(Fetched() = Count And Val(Split(Split(TaskFile("五金"), "<FinishNum>")(1), "<")(0)) >= 100, "collection stopped past 99 records")
        Check(Tab.TextBox1.Text.Contains("未注册(不保存进度)只能采集100条数据") And Main.Lv_List.Items(0).ImageIndex <> 1, "trial message, task no longer running")
    End Sub

    <Test>
    Public Sub CollectionWithoutSessionStopsAndOpensTheLoginWindow()
        Dim Main As FrmSetup = MainWithTask("服装", 14, "site_session=none")
        Main.开始.PerformClick()
        Dim Tab As FrmGet = TaskTab(Main)
        ' The rejected session is reported in the tab's text box.
        WaitFor(Function() Tab.TextBox1.Text.Contains("登录超时，或是未登录"), 20, "the login message")
        Pump()
        ' After that message the task file holds state 2 and the list shows icon 3.
        Check(TaskFile("服装").Contains("<TaskState>2</TaskState>") And Main.Lv_List.Items(0).ImageIndex = 3, "task stopped")
        ' The login window opens on the task's list address, so the user can sign in and come
        ' back.
        Check(MyProject.Forms.FrmIE.Visible And MyProject.Forms.FrmIE.txtUrl.Text.StartsWith("https://s.1688.com/company/company_search.htm?beginPage=1"), "login window at the list address: " & MyProject.Forms.FrmIE.txtUrl.Text)
        Check(Not Requested("contactinfo"), "no contact page fetched")
    End Sub

    <Test>
    Public Sub StopCollectionEndsTheThreads()
        Dim Main As FrmSetup = MainWithTask("五金", 110)
        Main.开始.PerformClick()
        Dim Tab As FrmGet = TaskTab(Main)
        ' Stops once a few records are in, so the stop lands in the middle of a run.
        WaitFor(Function() Tab.DataGridView1.Rows.Count > 3, 20, "some records")
        Main.停止.PerformClick()
        ' 停止 writes state 0 at once, before the pause below.
        Check(TaskFile("五金").Contains("<TaskState>0</TaskState>") And Main.Lv_List.Items(0).ImageIndex = 0, "state 0 in the task file and the list")
        Pump(1500)
        ' Both list-service and contact-page requests are counted. The first 1.5 s lets requests
        ' already under way finish.
        Dim Fetched As Func(Of Integer) = Function() Requests.Where(Function(L) L.Contains("companySearchBusinessService") Or L.Contains("contactinfo")).Count()
        Dim Count As Integer = Fetched()
        Pump(2000)
        Check(Fetched() = Count And Not Tab.SoTrue, "no page fetched after the stop")
        ' 开始 again on the task whose tab is shown: a new tab collects; 退出 while it runs, with the tray icon shown, ends the program.
        Main.开始.PerformClick()
        Dim Again As FrmGet = TaskTab(Main)
        WaitFor(Function() Again.DataGridView1.Rows.Count > 3, 20, "records on the new tab")
        ' With the tray icon shown, ending the program has to hide the icon as well as save the
        ' task as state 0.
        Main.Notifyicon.Visible = True
        ClickToEnd(Main.退出XToolStripMenuItem, Function() TaskFile("五金").Contains("<TaskState>0</TaskState>") And Not Main.Notifyicon.Visible)
    End Sub

    <Test>
    Public Sub UpdateCheckAtStartUpOffersTheListedVersionAndStartsTheUpdater()
        StartSite()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        WaitFor(Function() Shown("软件有更新版 V11.2"), 20, "the update offer")
        ' changelog.htm fetches are counted. The updater makes one each time it starts.
        Dim Checks As Func(Of Integer) = Function() Requests.Where(Function(L) L.Contains("/getalibaba/changelog.htm")).Count()
        Dim Before As Integer = Checks()
        ' The update offer accepted at start-up leaves one AutoUpdate.exe child, which has fetched
        ' the change log.
        WaitFor(Function() Children("AutoUpdate.exe").Length = 1 And Checks() > Before, 30, "AutoUpdate.exe reading changelog.htm")
        Main.ToolStripMenuItem10.PerformClick()
        ' 检查更新 starts a second updater, which makes another fetch.
        WaitFor(Function() Children("AutoUpdate.exe").Length = 2 And Checks() > Before + 1, 30, "检查更新 starting AutoUpdate.exe")
    End Sub

    <Test>
    Public Sub ProxyTestButtonSaysWhetherAPageCameBack()
        Dim Port As Integer = StartSite()
        ' Clears the environment proxy so that only the proxy fields of 系统选项 send the test request
        ' to the site.
        Environment.SetEnvironmentVariable("http_proxy", Nothing)
        Dim Sys As FrmSystem = MyProject.Forms.FrmSystem
        Sys.Show()
        Sys.TabControl1.SelectedTab = Sys.TabPage2
        Pump()
        Sys.Sys_chkUseProxy.Checked = True
        Sys.Sys_txtProxyAddress.Text = "127.0.0.1"
        ' The port number becomes the text of the port box.
        Sys.Sys_txtProxyPort.Text = Port
        Sys.Sys_Test_Url.Text = "http://www.dalvabex.example/getalibaba/changelog.htm"
        Sys.Button3.PerformClick()
        ' The site logs the absolute address in the GET line, which shows the request went out as
        ' a proxy request.
        Check(Shown("代理服务器连接正常") And Requested("GET http://www.dalvabex.example/getalibaba/changelog.htm"), "page through the proxy fields ")
        ' The site answers this address with no page, so the test must report a failure.
        Sys.Sys_Test_Url.Text = "http://www.dalvabex.example/nothing.htm"
        Sys.Button3.PerformClick()
        Check(Shown("无法通过代理服务器获取测试网页"), "no page: says so")
        Sys.Close()
    End Sub
End Class
