Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>
''' Starts the stand-in web site (stubs/site) for this test process: a free port, the site's CA in a
''' fresh Mono trust store (XDG_CONFIG_HOME), http_proxy pointing at it; the site ends with the
''' test process. SignIn returns the session cookie its sign-in page sets.
''' </summary>
Public Module SiteHelper
    Public ReadOnly Requests As New List(Of String)
    Private Site As Process

    Public Function StartSite() As Integer
        Dim Free As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Free.Start()
        Dim Port As Integer = CType(Free.LocalEndpoint, Net.IPEndPoint).Port
        Free.Stop()
        Dim Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "site-test-" & Process.GetCurrentProcess().Id)
        Dim Exe As String = IO.Path.GetFullPath(IO.Path.Combine(Dir, "..", "..", "..", "..", "..", "stubs", "site", "bin", "Debug", "net48", "Site.exe"))
        Dim Info As New ProcessStartInfo("mono", """" & Exe & """ " & Port & " """ & Work & """ " & Process.GetCurrentProcess().Id) With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Site = Process.Start(Info)
        AddHandler Site.OutputDataReceived, Sub(s, e)
                                                If e.Data IsNot Nothing Then SyncLock Requests : Requests.Add(e.Data) : End SyncLock
                                            End Sub
        Site.BeginOutputReadLine()
        AddHandler AppDomain.CurrentDomain.ProcessExit, Sub(s, e)
                                                            If Not Site.HasExited Then Site.Kill()
                                                            IO.Directory.Delete(Work, True)
                                                        End Sub
        WaitFor(Function() Requested("ready"), 30, "the site")
        Dim Hash As Process = Process.Start(New ProcessStartInfo("openssl", "x509 -hash -noout -in """ & Work & "/ca.crt""") With {.UseShellExecute = False, .RedirectStandardOutput = True})
        Dim Trust As String = IO.Path.Combine(Work, "config", ".mono", "new-certs", "Trust")
        IO.Directory.CreateDirectory(Trust)
        IO.File.Copy(IO.Path.Combine(Work, "ca.crt"), IO.Path.Combine(Trust, Hash.StandardOutput.ReadLine().Trim() & ".0"))
        Environment.SetEnvironmentVariable("XDG_CONFIG_HOME", IO.Path.Combine(Work, "config"))
        Environment.SetEnvironmentVariable("http_proxy", "http://127.0.0.1:" & Port)
        Return Port
    End Function

    ''' <summary>True when the site logged a line (request) containing the text.</summary>
    Public Function Requested(ByVal Text As String) As Boolean
        SyncLock Requests
            Return Requests.Any(Function(L) L.Contains(Text))
        End SyncLock
    End Function

    ''' <summary>Signs in as the program's browser window would (its sign-in page is left to load first).</summary>
    Public Sub SignedIn()
        WaitFor(Function() Requested("signin.htm?Done="), 20, "the browser window's sign-in page")
        Pump(500)
        Mod_Main.aspcookies = SignIn()
    End Sub

    Public Function SignIn() As String
        Dim R As Net.HttpWebRequest = Net.WebRequest.Create("https://login.1688.com/member/signin.htm")
        R.Method = "POST"
        R.ContentType = "application/x-www-form-urlencoded"
        Dim Body As Byte() = Text.Encoding.ASCII.GetBytes("loginId=tester&password=secret")
        R.GetRequestStream().Write(Body, 0, Body.Length)
        Using Response As Net.WebResponse = R.GetResponse()
            Return Response.Headers("Set-Cookie").Split(";"c)(0)
        End Using
    End Function
End Module

''' <summary>Fetching pages through the stand-in site: new search tasks, collection, update check, proxy test.</summary>
Public Class FetchTests
    ''' <summary>确定 on FrmTask: its Click handler (Mono leaves the tab that Load keeps hidden, so PerformClick would not fire).</summary>
    Private Sub OK(ByVal Task As FrmTask)
        GetType(FrmTask).GetMethod("Button1_Click", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(Task, New Object() {Task.Button1, EventArgs.Empty})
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
        Task.keywords.Text = ""
        OK(Task)
        Check(Shown("请输入关键词") And Task.Button1.Enabled, "empty keyword: message, button usable ")
        Task.keywords.Text = "五金"
        Task.Province.Text = "浙江"
        OK(Task)
        Dim Add As FrmTaskAdd = MyProject.Forms.FrmTaskAdd
        WaitFor(Function() Add.Visible, 20, "FrmTaskAdd")
        Check(Add.AllNum.Text = "31" And Add.ItemTitle.Text = "五金", "count from the site: " & Add.AllNum.Text)
        Check(Add.SoUrl.Text.StartsWith("https://s.1688.com/company/company_search.htm?beginPage=1&keywords=%E4%BA%94%E9%87%91&province=%E6%B5%99%E6%B1%9F"), "search address: " & Add.SoUrl.Text)
        Add.Button1.PerformClick()
        Pump()
        Dim Xml As String = IO.File.ReadAllText(Dir & "/Task/五金.xml")
        Check(Xml.Contains("<AllNum>31</AllNum>") And Xml.Contains("province=%E6%B5%99%E6%B1%9F"), "task file: " & Xml)
        Check(Main.Lv_List.Items.Count = 1 AndAlso Main.Lv_List.Items(0).Text = "五金", "task listed")
        Main.Close()
    End Sub

    <Test>
    Public Sub NewSearchTaskWithoutMatchesOrSessionSaysSo()
        StartSite()
        Dim Task As FrmTask = MyProject.Forms.FrmTask
        Task.Show()
        Task.keywords.Text = "五金"
        OK(Task)
        Check(Shown("请登录阿里巴巴网站后，再使用新建任务功能") And MyProject.Forms.FrmIE.Visible, "no session: login prompt")
        Mod_Main.aspcookies = SignIn()
        Task.Close()
        Task = MyProject.Forms.FrmTask
        Task.Show()
        Task.keywords.Text = "无此商品"
        OK(Task)
        Check(Shown("搜索不到会员数据") And Not MyProject.Forms.FrmTaskAdd.Visible, "no match: message and no task")
    End Sub
End Class
