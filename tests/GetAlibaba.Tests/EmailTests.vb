Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Filling in members' e-mail addresses: FrmSearchEmail2 hands each row to SearchEmail.</summary>
Public Class EmailTests
    ''' <summary>
    ''' A task whose DataList holds the given rows (company, web site, e-mail or Nothing for null).
    ''' </summary>
    Private Function LayOut(ByVal ParamArray Rows As String()()) As String
        WriteTask("邮箱")
        Dim Db As String = NewDatabase("邮箱")
        For Each R As String() In Rows
            Check(New Cls_Data().AccessData_Save(Db, "DataList", "CompanyName,SiteUrl,email", "'" & R(0) & "','" & R(1) & "'," & If(R(2) Is Nothing, "null", "'" & R(2) & "'")) = "OK", "row saved")
        Next
        Return Db
    End Function

    Private Function Emails(ByVal Db As String) As Dictionary(Of String, String)
        Dim V As DataView = New Cls_Data().AccessData_Search(Db, "DataList", "CompanyName,email", "")
        Return V.Cast(Of DataRowView)().ToDictionary(Function(R) R(0).ToString, Function(R) If(IsDBNull(R(1)), "<null>", R(1).ToString))
    End Function

    <Test>
    Public Sub FillEmailsFromMemberSitesAndBaidu()
        StartSite()
        ' A web site that accepts and never answers (loopback is not sent through the proxy).
        Dim Hang As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        Hang.Start()
        Dim Db As String = LayOut({"宁波金鼎五金制品有限公司", "http://www.nbwj001.example.cn/", ""},
                                  {"广州博创五金制品有限公司", "", Nothing},
                                  {"不应答公司", "http://127.0.0.1:" & CType(Hang.LocalEndpoint, Net.IPEndPoint).Port & "/", Nothing},
                                  {"已有邮箱公司", "http://www.szwj003.example.cn/", "old@example.cn"},
                                  {"深圳天成五金制品有限公司", "http://www.szwj010.example.cn/", Nothing},
                                  {"重复网址公司", "http://www.nbwj001.example.cn/", Nothing},
                                  {"迁移网站公司", "http://www.gzwj002.example.cn/old.htm", Nothing})
        ' A filter line of 系统选项 (one pattern per line, as Config.xml holds them) skips that site.
        IO.File.WriteAllText(Dir & "/Config.xml", IO.File.ReadAllText(Dir & "/Config.xml").Replace("/athena/</EmailReURLstr>", "/athena/" & vbLf & "szwj010</EmailReURLstr>"))
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        ' The update check's prompt (the site lists a newer version) is modal: it would swallow clicks.
        WaitFor(Function() Shown("软件有更新版"), 20, "the update check")
        Pump()
        Main.填补EMailToolStripMenuItem.PerformClick()
        Check(Shown("请选择一个任务") And Not Application.OpenForms.OfType(Of FrmSearchEmail2)().Any(), "no task selected: asks for one")
        Main.Lv_List.Items(0).Selected = True
        Main.ToolStripMenuItem14.PerformClick()
        Dim F As FrmSearchEmail2 = MyProject.Forms.FrmSearchEmail2
        Check(F.Visible And F.TextBox1.Text.Contains("任务[邮箱]"), "opened on the task")
        F.CheckBox2.Checked = True
        F.NumericUpDown1.Value = 0
        F.Button1.PerformClick()
        WaitFor(Function() Emails(Db)("广州博创五金制品有限公司") <> "<null>", 20, "the first rows")
        GetEmailMaxTime = 2
        WaitFor(Function() Shown("填补Email地址完成"), 20, "the run to finish")
        Dim E As Dictionary(Of String, String) = Emails(Db)
        Check(E("宁波金鼎五金制品有限公司") = "sales@nbwj001.example.cn;", "from the member's site: " & E("宁波金鼎五金制品有限公司"))
        Check(Requested("http://www.baidu.com/s") And E("广州博创五金制品有限公司") = "sales@gzwj009.example.cn;", "no site: from the Baidu page: " & E("广州博创五金制品有限公司"))
        Check(E("不应答公司") = "无" And F.TextBox1.Text.Contains("达到最大用时"), "no reply within GetEmailMaxTime: 无")
        Check(E("已有邮箱公司") = "old@example.cn" And Not Requested("szwj003"), "a row with an address is left alone")
        Check(E("深圳天成五金制品有限公司") = "sales@szwj010.example.cn;" And Not Requested("www.szwj010"), "a filtered site is not fetched; Baidu gives the address")
        ' The site's only address is saved for another member already: no find, Baidu is asked next.
        Check(E("重复网址公司") = "无" And Requested("wd=" & Uri.EscapeDataString("重复网址公司")), "an address saved before is not taken: " & E("重复网址公司"))
        ' The page's meta refresh leads to a page declaring utf-8: that page is read again as utf-8.
        Check(E("迁移网站公司") = "sales@gzwj002.example.cn;" And Requested("www.gzwj002.example.cn/index.htm"), "followed page read: " & E("迁移网站公司"))
        Check(F.ListView1.Items.Count = 4 AndAlso F.ListView1.Items(0).SubItems(1).Text = "sales@nbwj001.example.cn;", "found addresses listed")
        Dim Doc As New Xml.XmlDocument
        Doc.Load(Dir & "/Task/邮箱.xml")
        Check(Main.Lv_List.Items(0).ImageIndex = 6 And Doc("Task")("TaskState").InnerText = "6" And F.Button1.Enabled, "task marked done")
        F.Close()
        Main.填补EMailToolStripMenuItem.PerformClick()
        Check(Shown("该任务已经完成邮箱填补工作"), "a done task is refused")
        Hang.Stop()
    End Sub

    <Test>
    Public Sub PauseKeepsTheAddressAndStopEndsTheRun()
        StartSite()
        ' No web site: only the search by person name (以个人姓名查询) is on.
        Dim Db As String = LayOut({"宁波金鼎五金制品有限公司", "", Nothing}, {"乙公司", "", Nothing})
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        WaitFor(Function() Shown("软件有更新版"), 20, "the update check")
        Pump()
        Main.Lv_List.Items(0).Selected = True
        Main.填补EMailToolStripMenuItem.PerformClick()
        Dim F As FrmSearchEmail2 = MyProject.Forms.FrmSearchEmail2
        F.NumericUpDown1.Value = 4
        F.CheckBox2.Checked = True
        F.CheckBox3.Checked = False
        F.CheckBox4.Checked = True
        F.Button1.PerformClick()
        ' The pause after a saved address outlasts GetEmailMaxTime: the address stays.
        WaitFor(Function() Emails(Db)("宁波金鼎五金制品有限公司") <> "<null>", 20, "the first row")
        GetEmailMaxTime = 1
        Pump(2000)
        Check(Emails(Db)("宁波金鼎五金制品有限公司") = "sales@nbwj001.example.cn;", "address kept: " & Emails(Db)("宁波金鼎五金制品有限公司"))
        F.Button2.PerformClick()
        Pump(2500)
        Check(Not F.TimerGo.Enabled And F.Button1.Enabled And Emails(Db)("乙公司") = "<null>", "stopped: the next row is not started")
        Check(Not Application.OpenForms.OfType(Of SearchEmail)().Any(), "the worker is closed")
        F.Close()
    End Sub
End Class
