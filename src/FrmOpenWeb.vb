' Loads a member's public profile page in an embedded browser, reads profile fields out of the
' page text and writes them into one DataList row. Load checks the licence flags and navigates.
' Each finished page starts Timer1, whose ticks either give up after too many tries, follow a
' company-site link when the profile is missing, or parse and save. The caller must set ID1,
' AlibabaID1, MemberType1 and Strconn1 before showing the form. Both finishing paths set
' DataListSearchTrue and close.
Imports System.Data.OleDb
Public Class FrmOpenWeb
    '参数，在打开窗口前把 信息传进来
    '提取 资料所需要的资料
    Public ID1, AlibabaID1, ComName1, LinkMan1, MemberType1, Sex1, Duty1 As String
    Public Strconn1 As String
    ''' <summary>
    ''' Counts timer ticks and is never reset, so a redirect to another page shares the same tick
    ''' budget.
    ''' </summary>
    Private n As Integer = 0

    Private Sub FrmOpenWeb_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error Resume Next
        ' Or rather than OrElse evaluates all three checks, and failing any one of them closes the
        ' form.
        If SoftRegTrue = False Or SumTrue = False Or SoftRegVer <> "企业版" Then
            Me.Close()
            MessageBox.Show("您不是企业版用户，不能使用此功能。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Asterisk)

        Else
            Me.WebBrowser1.Navigate("http://profile.china.alibaba.com/user/" & Me.AlibabaID1 & ".html")
        End If
    End Sub

    Private Sub Timer1_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        On Error Resume Next
        'Timer1 定时器用来，当计时超过设定次数时，则认为 这个ID的资料获取失败了
        n += 1
        Label1.Text = Me.n
        ' With DataListSearchMaxTime at 30, the 31st tick saves "-" as the registration time and
        ' blanks for the rest.
        If n > DataListSearchMaxTime Then
            Timer1.Enabled = False
            SaveData("-", "", "", "", "", "", "")
            DataListSearchTrue = True
            Close()
            Exit Sub
        End If
        Dim Str As String = WebBrowser1.Document.Body.InnerText
        Dim SumGet As New SumGetCls()
        If InStr(Str, "该用户不存在或已注销") > 0 Then
            Timer1.Enabled = False
            Dim CompurlStr As String = ""
            ' A company-site URL is built only for 诚信通 members.
            If InStr(Me.MemberType1, "诚信通") > 0 Then
                CompurlStr = "http://" & Me.AlibabaID1 & ".cn.alibaba.com"
            End If
            Dim targetUrl1 As String = ""
            Dim targetUrlCode1 = SumGet.GetPageCode(CompurlStr, "Default", 120000, False, "", 0, "", "", "", Nothing)
            targetUrl1 = SumGet.GetRegValue(targetUrlCode1, "http://profile.china.alibaba.com/user/.*.html")
            ' The new page raises DocumentCompleted again, which re-enables the timer while n
            ' keeps its count.
            WebBrowser1.Navigate(targetUrl1)
            Exit Sub
        End If

        TextBox1.Text = Str
        Dim P_RegTime As String = SumGet.GetContent(Str, "注册时间：", "经 验 值", 0)
        Dim C_Experience As String = SumGet.GetContent(Str, "经 验 值：", "最近登录时间", 0)
        Dim C_Logintime As String = SumGet.GetContent(Str, "最近登录时间：", "财 富 值", 0)
        Dim C_Wealth As String = SumGet.GetContent(Str, "财 富 值：", "生意经提问数", 0)
        Dim C_Clubstuff As String = SumGet.GetContent(Str, "社区职务：", "注册时间", 0)
        ' Any text without 先生 between these two labels, even an empty result, becomes 女士.
        Dim Sex As String = SumGet.GetContent(Str, "工作经历", "职    务：", 0)
        If InStr(Sex, "先生") > 0 Then
            Sex = "先生"
        Else
            Sex = "女士"
        End If
        Dim Duty As String = SumGet.GetContent(Str, "职    务：", "所 在 地", 0)
        ' The page has loaded: its values are saved and the caller moves on, as on a timeout.
        Timer1.Enabled = False
        SaveData(P_RegTime, C_Experience, C_Logintime, C_Wealth, C_Clubstuff, Duty, Sex)
        DataListSearchTrue = True
        Close()
    End Sub

    Private Sub SaveData(ByVal P_RegTime As String, ByVal C_Experience As String, ByVal C_Logintime As String, _
                     ByVal C_Wealth As String, ByVal C_Clubstuff As String, ByVal _Duty As String, ByVal _Sex As String)
        On Error Resume Next
        Dim cn As New OleDbConnection(Me.Strconn1)
        Dim cm As OleDbCommand
        cn.Open()
        Dim strsql As String
        Dim DutyValue, SexValue As String
        strsql = "update [DataList] set P_RegTime = ?,C_Experience = ?,C_Logintime = ?,C_Wealth = ?,C_Clubstuff = ?,Duty = ?,Sex = ? where id =?"
        ' Only free members get the scraped duty and sex; every other type keeps Duty1 and Sex1 as
        ' passed in.
        If Me.MemberType1 = "免费会员" Then
            DutyValue = _Duty
            SexValue = _Sex
        Else
            DutyValue = Me.Duty1
            SexValue = Me.Sex1
        End If
        cm = New OleDbCommand(strsql, cn)
        ' OleDb binds ? placeholders by position, so these Add calls must follow the column order
        ' in strsql, with ID1 last. If(x, "") turns Nothing into an empty string.
        cm.Parameters.AddWithValue("?", If(P_RegTime, ""))
        cm.Parameters.AddWithValue("?", If(C_Experience, ""))
        cm.Parameters.AddWithValue("?", If(C_Logintime, ""))
        cm.Parameters.AddWithValue("?", If(C_Wealth, ""))
        cm.Parameters.AddWithValue("?", If(C_Clubstuff, ""))
        cm.Parameters.AddWithValue("?", If(DutyValue, ""))
        cm.Parameters.AddWithValue("?", If(SexValue, ""))
        cm.Parameters.AddWithValue("?", If(ID1, ""))
        cm.ExecuteNonQuery()
        cm.Dispose()
        strsql = Nothing
        cn.Close()
        cn.Dispose()

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As System.Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        ' The timer runs only after a page finishes loading.
        Me.Timer1.Enabled = True
    End Sub
End Class
