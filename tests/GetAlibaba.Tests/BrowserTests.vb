Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>The browser stand-in: signing in, the changelog and registration pages, a member's page.</summary>
Public Class BrowserTests
    <Test>
    Public Sub SignInCapturesTheCookieAndLetsATaskStart()
        StartSite()
        WriteTask("甲")
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Dim IE As FrmIE = MyProject.Forms.FrmIE
        WaitFor(Function() IE.WebBrowser1.Text.Contains("请在此登录"), 20, "sign-in page at start-up")
        IE.Button1.PerformClick()
        Check(Shown("没有获取到网站Cookies") And IE.Visible And Mod_Main.aspcookies = "", "no cookie: message, window stays")
        ' The GET form of the sign-in URL carries both loginId and password in the query, which
        ' the site accepts as a sign-in and answers with the session cookie.
        IE.txtUrl.Text = "https://login.1688.com/member/signin.htm?loginId=test&password=pw"
        IE.Button2.PerformClick()
        WaitFor(Function() IE.TextBox1.Text.StartsWith("site_session="), 20, "session cookie captured")
        Dim Cookie As String = IE.TextBox1.Text
        IE.Button1.PerformClick()
        Check(IE.IsDisposed And Shown("请重新开始采集") And Mod_Main.aspcookies = Cookie, "完成登录 stores the cookie and closes")
        Main.重新登录阿里巴巴网站EToolStripMenuItem.PerformClick()
        ' The form closed by the earlier click is disposed, so the test fetches the instance again
        ' from MyProject.Forms instead of reusing the old reference.
        IE = MyProject.Forms.FrmIE
        WaitFor(Function() IE.Visible And IE.WebBrowser1.Text.Contains("请在此登录"), 20, "重新登录 opens the sign-in page")
        Main.Lv_List.Items(0).Selected = True
        Main.开始.PerformClick()
        ' With a cookie stored, starting the selected task must add it to TaskHash and set its
        ' icon to 1 without asking the user to wait in the browser.
        Check(Main.TaskHash.Count = 1 And Main.Lv_List.Items(0).ImageIndex = 1 And Not Shown("请在弹出的浏览器中等待"), "开始 starts the task")
        Main.停止.PerformClick()
    End Sub

    <Test>
    Public Sub ChangelogTabAndRegistrationPage()
        StartSite()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        WaitFor(Function() Main.WebBrowser1.Text.Contains("更新日志"), 20, "changelog tab")
        For Each Item As ToolStripItem In {Main.SoftRegRToolStripMenuItem, Main.ToolReg}
            Item.PerformClick()
            Dim Web As FrmWeb = MyProject.Forms.FrmWeb
            WaitFor(Function() Web.WebBrowser1.Text.Contains("软件注册"), 20, "registration page")
            Check(Web.Visible And Web.WebBrowser1.Url.AbsoluteUri.StartsWith("http://www.dalvabex.example/users/software_reg.asp?") And Web.WebBrowser1.Url.Query.EndsWith("&RegCode=" & Mod_Main.S_UserCode) And Mod_Main.S_UserCode <> "", Item.Text & ": " & Web.WebBrowser1.Url.ToString)
            Check(Web.WebBrowser1.Text.Contains("机器码：" & Mod_Main.S_UserCode) And Web.WebBrowser1.Text.Contains("版本：个人版") And Web.WebBrowser1.Text.Contains("不签发注册码") And Not SoftRegTrue, "the page shows the machine code and issues no key: " & Web.WebBrowser1.Text)
            Web.Close()
        Next
    End Sub

    <Test>
    Public Sub MemberPageFromTheLeftList()
        StartSite()
        WriteTask("乙")
        Check(New Cls_Data().AccessData_Save(NewDatabase("乙"), "pagelist", "company,alibabaid,wangwang,userId,flag", "'宁波金鼎五金制品有限公司','nbwj001','李军001','2200000100037',0") = "OK", "list entry stored")
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Dim IE As FrmIE = MyProject.Forms.FrmIE
        WaitFor(Function() IE.WebBrowser1.Text.Contains("请在此登录"), 20, "sign-in page")
        IE.WebBrowser1.Navigate("https://login.1688.com/member/signin.htm?loginId=test&password=pw")
        WaitFor(Function() IE.TextBox1.Text <> "", 20, "signed in")
        Main.显示采集列表页数据ToolStripMenuItem.PerformClick()
        Main.Lv_List.Items(0).Selected = True
        Main.查看数据.PerformClick()
        ' The first control of the selected tab is taken to be the task's FrmGet; the cast fails
        ' if the view puts anything else there first.
        Dim Task As FrmGet = Main.TabControl.SelectedTab.Controls(0)
        WaitFor(Function() Task.ListView1.Items.Count = 1, 20, "left list")
        Task.ListView1.Items(0).Selected = True
        Task.查看阿里会员网站WToolStripMenuItem.PerformClick()
        WaitFor(Function() IE.WebBrowser1.Text.Contains("李军"), 20, "contact page")
        Check(IE.Visible And IE.txtUrl.Text = "https://nbwj001.1688.com/page/contactinfo.htm" And IE.WebBrowser1.Text.Contains("宁波金鼎五金制品有限公司"), "FrmIE shows the member's contact page")
        Check(Task.ListView1.Items(0).BackColor = Color.LightYellow, "row turns yellow")
    End Sub
End Class
