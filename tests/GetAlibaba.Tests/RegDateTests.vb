Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Filling in 诚信通 certification dates (FrmGetUserRegDate), an enterprise-edition job.</summary>
Public Class RegDateTests
    ''' <summary>Every text the log box showed (the end of a run replaces it).</summary>
    Private ReadOnly Log As New Text.StringBuilder

    ''' <summary>
    ''' A task whose DataList holds the rows (member, company, member type, date or Nothing for
    ''' null), the main window showing it selected.
    ''' </summary>
    Private Function LayOut(ByVal ParamArray Rows As String()()) As FrmSetup
        WriteTask("认证")
        Dim Db As String = NewDatabase("认证")
        For Each R As String() In Rows
            Check(New Cls_Data().AccessData_Save(Db, "DataList", "AlibabaID,CompanyName,MemberType,MemberRegDate", "'" & R(0) & "','" & R(1) & "','" & R(2) & "'," & If(R(3) Is Nothing, "null", "'" & R(3) & "'")) = "OK", "row saved")
        Next
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Main.Lv_List.Items(0).Selected = True
        Return Main
    End Function

    ''' <summary>Member to date (null as "&lt;null&gt;").</summary>
    Private Function Dates() As Dictionary(Of String, String)
        Dim V As DataView = New Cls_Data().AccessData_Search(Database("认证"), "DataList", "AlibabaID,MemberRegDate", "")
        Return V.Cast(Of DataRowView)().ToDictionary(Function(R) R(0).ToString, Function(R) If(IsDBNull(R(1)), "<null>", R(1).ToString))
    End Function

    ''' <summary>Past the licence check as an enterprise copy, signed in at the stand-in site.</summary>
    Private Function Enterprise(ByVal Main As FrmSetup) As FrmGetUserRegDate
        ' FrmSetup's Load reads the licence state afresh and its sign-in window takes the cookie the
        ' browser has (none), so both are set after that; its update prompt (modal) is answered first.
        WaitFor(Function() Shown("软件有更新版"), 20, "the update check")
        SignedIn()
        SoftRegTrue = True
        SumTrue = True
        SoftRegVer = "企业版"
        Main.ToolStripMenuItem17.PerformClick()
        Dim F As FrmGetUserRegDate = MyProject.Forms.FrmGetUserRegDate
        Check(F.ToolStripButton1.Enabled And Not Shown("企业版"), "start enabled")
        AddHandler F.TextBox1.TextChanged, Sub() Log.AppendLine(F.TextBox1.Text)
        Return F
    End Function

    <Test>
    Public Sub UnregisteredCopyCannotStart()
        Dim Main As FrmSetup = LayOut()
        Main.填补注册时间ToolStripMenuItem.PerformClick()
        Pump()
        Dim F As FrmGetUserRegDate = MyProject.Forms.FrmGetUserRegDate
        Check(F.Visible And Not F.ToolStripButton1.Enabled, "start disabled")
        Check(Shown("此功能只限企业版用户使用"), "enterprise-only message")
        F.Close()
    End Sub

    <Test>
    Public Sub FillDatesFromCreditPages()
        StartSite()
        Dim Main As FrmSetup = LayOut({"nbwj001", "宁波金鼎五金制品有限公司", "诚信通会员", Nothing},
                                      {"nosuch999", "无此会员公司", "诚信通会员", Nothing},
                                      {"gzwj002", "广州恒达五金制品有限公司", "免费会员", Nothing},
                                      {"szwj003", "深圳永盛五金制品有限公司", "诚信通会员", "2000年01月01日"})
        Dim F As FrmGetUserRegDate = Enterprise(Main)
        F.ToolStripTextBox1.Text = "1"
        ' A negative pause (the box takes a leading minus) pauses not at all.
        F.ToolStripTextBox2.Text = "-1"
        F.ToolStripButton1.PerformClick()
        Check(Shown("时间间隔小于200秒"), "a short pause asks first")
        WaitFor(Function() F.TextBox1.Text.Contains("全部完成"), 20, "the run to finish")
        Dim D As Dictionary(Of String, String) = Dates()
        Check(D("nbwj001") = "2016年02月02日", "date saved: " & D("nbwj001"))
        Check(F.ListView1.Items.Count = 2 AndAlso F.ListView1.Items(0).SubItems(1).Text = "宁波金鼎五金制品有限公司" AndAlso F.ListView1.Items(0).SubItems(2).Text = "2016年02月02日", "member, company, date listed")
        ' A member page not found holds no date: it is listed without one and stays null, to be read again.
        Check(F.ListView1.Items(1).Text = "nosuch999" And F.ListView1.Items(1).SubItems(2).Text = "" And D("nosuch999") = "<null>" And Log.ToString.Contains("获取不到[诚信通开通日期]"), "not found: no date saved")
        Check(D("gzwj002") = "<null>" And D("szwj003") = "2000年01月01日" And Not Requested("gzwj002") And Not Requested("szwj003"), "only 诚信通 rows without a date are read")
        Check(Log.ToString.Contains("连续访问 1 页，暂停-1秒"), "the pause step ran")
        Check(F.ToolStripButton1.Enabled And Not F.ToolStripButton2.Enabled And F.ToolStripTextBox1.Enabled, "ready again, the pause settable")
        ' 查看注册时间网页 starts the credit page's address; made runnable here as the browser.
        Dim Work As String = IO.Path.Combine(IO.Path.GetTempPath(), "regdate-" & Process.GetCurrentProcess().Id)
        Dim Page As String = IO.Path.Combine(Work, "https:", "nbwj001.1688.com", "page", "creditdetail.htm")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(Page))
        IO.File.WriteAllText(Page, "#!/bin/sh" & vbLf & "echo ""$0"" > """ & Work & "/opened""" & vbLf)
        Process.Start("chmod", "+x """ & Page & """").WaitForExit()
        Environment.CurrentDirectory = Work
        F.ListView1.Items(0).Selected = True
        F.查看注册时间网页VToolStripMenuItem.PerformClick()
        WaitFor(Function() IO.File.Exists(Work & "/opened"), 10, "the page address started")
        Check(IO.File.ReadAllText(Work & "/opened").Trim().EndsWith("https://nbwj001.1688.com/page/creditdetail.htm"), "credit page address")
        Environment.CurrentDirectory = Dir
        IO.Directory.Delete(Work, True)
        F.Close()
    End Sub

    <Test>
    Public Sub StopEndsTheRunAndLoginPageStopsIt()
        StartSite()
        Dim Main As FrmSetup = LayOut({"nbwj001", "宁波金鼎五金制品有限公司", "诚信通会员", Nothing},
                                      {"gzwj002", "广州恒达五金制品有限公司", "诚信通会员", Nothing},
                                      {"szwj003", "深圳永盛五金制品有限公司", "诚信通会员", Nothing},
                                      {"nosuch999", "无此会员公司", "诚信通会员", Nothing})
        Dim F As FrmGetUserRegDate = Enterprise(Main)
        F.ToolStripTextBox1.Text = "1"
        F.ToolStripTextBox2.Text = "2"
        F.ToolStripButton1.PerformClick()
        WaitFor(Function() Log.ToString.Contains("暂停2秒"), 20, "the first member")
        F.ToolStripButton2.PerformClick()
        Pump(2500)
        Check(Dates()("gzwj002") = "<null>" And Not Requested("gzwj002") And F.ToolStripButton1.Enabled, "stopped before the next member")
        ' Stop during the pause, then start at once: only the new run reads the members left.
        F.ToolStripButton1.PerformClick()
        WaitFor(Function() F.TextBox1.Text.Contains("暂停2秒"), 20, "the pause after gzwj002")
        F.ToolStripButton2.PerformClick()
        F.ToolStripButton1.PerformClick()
        WaitFor(Function() F.TextBox1.Text.Contains("全部完成"), 20, "the new run to finish")
        Pump(2500)
        Check(Requests.Where(Function(L) L.Contains("szwj003.1688.com/page/creditdetail")).Count() = 1 And Dates()("szwj003") = "2018年04月04日", "one run after the restart")
        ' A session the site does not know: its login page stops the run and opens the sign-in window.
        aspcookies = "site_session=none"
        F.ToolStripButton1.PerformClick()
        WaitFor(Function() Log.ToString.Contains("请重新登录"), 20, "the login page")
        Check(MyProject.Forms.FrmIE.Visible And MyProject.Forms.FrmIE.txtUrl.Text = "https://nosuch999.1688.com/page/creditdetail.htm", "sign-in window at the page")
        Check(Dates()("nosuch999") = "<null>" And F.ToolStripButton1.Enabled And Not F.ToolStripButton2.Enabled And F.ToolStripTextBox2.Enabled, "row left, run ended")
        F.Close()
    End Sub
End Class
