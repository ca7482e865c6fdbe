' Fills in missing certification dates for member rows in a Jet database by fetching each member's
' credit-detail web page on a background thread and saving the date found there. The Start handler
' reads the page-batch size and pause length, sets the shared Strue flag and launches LoadData on
' thread T. LoadData queries the unfilled rows, fetches and parses one page per row, and calls
' SaveData for each date it may store. The worker never touches controls itself: every log line,
' result row and end state goes through AddItem, which hands the work to the UI thread. Stop
' clears Strue, a login or verification page ends the worker, and Timer1 shows elapsed time
' meanwhile.
Imports System
Imports System.Data
Imports System.Data.OleDb
Imports Microsoft.VisualBasic

Public Class FrmGetUserRegDate
    Public TaskName As String
    Public TaskDataFilePath As String
    ''' <summary>
    ''' Holds the current worker; Start aborts a still-live one before creating the next, and
    ''' FormClosing aborts it too.
    ''' </summary>
    Dim T As System.Threading.Thread    '声明线程对象
    Dim Strue As Boolean = False

    Dim h, m, s As Integer 'h小时 m分钟 s秒 
    Dim DoTimes As String
    ''' <summary>
    ''' OpenWebNum counts pages fetched since the last pause; Start never resets it, so a count left
    ''' over from an earlier run carries into the next.
    ''' </summary>
    Dim OpenWebNum As Integer, OpenWebNumMax As Integer '打开网页数计数
    Dim SleepInt As Integer

    Public Delegate Sub AddItemCallback(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String, ByVal Str3 As String)
    Private Sub AddItem(ByVal StrType As String, ByVal Str1 As String, ByVal Str2 As String, ByVal Str3 As String)
        On Error Resume Next
        ' Called from the worker, the method re-enters itself through Invoke with the same four
        ' arguments; Invoke waits for the UI thread, so log lines and rows appear in the order the
        ' worker sent them.
        If Me.TextBox1.InvokeRequired Then
            Dim d As New AddItemCallback(AddressOf AddItem)
            Me.Invoke(d, New Object() {StrType, Str1, Str2, Str3})
            '参数类型之类的错误要注意，输出别的线程使用的控件时，必定要像案例中这样写。
        Else
            If StrType = "完成" Then
                TextBox1.Text = Now & " " & Str1
                Me.ToolStripButton1.Enabled = True
                Me.ToolStripButton2.Enabled = False
                Me.Timer1.Enabled = False
                Me.ToolStripTextBox1.Enabled = True
                Me.ToolStripTextBox2.Enabled = True
            ElseIf StrType = "显示" Then
                ' Once the list holds more than DataNum rows it is emptied, so only recent results
                ' stay visible; the three columns are account, company name and date.
                If Me.ListView1.Items.Count > DataNum Then Me.ListView1.Items.Clear()
                Dim lsv1 As ListViewItem = Me.ListView1.Items.Add(Str1, 0) '会员帐户
                lsv1.SubItems.AddRange(New String() {Str2, Str3})
            ElseIf StrType = "验证码" Then
                ' Str1 carries the URL of the blocked page, which FrmIE opens so the user can pass
                ' the check by hand.
                TextBox1.AppendText(vbCrLf & Now & " 发现您的网络环境有异常，为保证正常使用，请在弹出的网页输入验证，按确定退出。")
                FrmIE.WebBrowser1.Navigate(Str1)
                FrmIE.Show()
                FrmIE.Owner = Me
                Me.ToolStripButton1.Enabled = True
                Me.ToolStripButton2.Enabled = False
                Me.Timer1.Enabled = False
            ElseIf StrType = "登录" Then
                ' Here the URL arrives in Str2 and is only put in FrmIE's address box, not
                ' navigated to.
                TextBox1.AppendText(vbCrLf & Now & "请重新登录，或是按【浏览】后，刷新网页，输入验证码，再按右上角的【确定退出】，重新开始采集。" & vbCrLf & Str2)
                FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，输入验证码，再按右上角的【确定退出】，重新开始采集。"

                FrmIE.txtUrl.Text = Str2
                FrmIE.Show()
                FrmIE.Owner = Me
                Me.ToolStripButton1.Enabled = True
                Me.ToolStripButton2.Enabled = False
                Me.Timer1.Enabled = False
                Me.ToolStripTextBox1.Enabled = True
                Me.ToolStripTextBox2.Enabled = True
            Else
                ' The log is cleared entirely once it passes 25000 characters, then the caret is
                ' moved to the end so the newest line stays in view.
                If TextBox1.TextLength > 25000 Then TextBox1.Clear()
                TextBox1.Text = TextBox1.Text & vbCrLf & Str1
                TextBox1.SelectionStart = Me.TextBox1.Text.Length
                TextBox1.ScrollToCaret()
            End If
        End If
    End Sub

    Private Sub ToolStripButton1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton1.Click

        Try
            ' An empty cookie string means no login has been completed, so the run does not start.
            If aspcookies = "" Then
                MessageBox.Show("请在弹出的浏览器中登录阿里网站成功后，点右上角的【完成登录】，再开始采集。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information, MessageBoxDefaultButton.Button1)
                FrmIE.Show()
                FrmIE.Owner = Me
                Exit Sub
            End If

            ' CInt throws on an empty or non-numeric box, which the Catch below reports; fractions
            ' are rounded, so "2.5" becomes 2.
            OpenWebNumMax = CInt(ToolStripTextBox1.Text.Trim)
            SleepInt = CInt(ToolStripTextBox2.Text.Trim)
            ' Negative values also reach this prompt; the worker clamps them to zero when it
            ' sleeps.
            If SleepInt < 200 Then
                If MessageBox.Show("时间间隔小于200秒，可能会被阿里网站服务器封杀电脑访问权限，是否继续开始采集？", "提示", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = Windows.Forms.DialogResult.No Then Exit Sub
            End If

            TextBox1.Text = "开始 " & Now
            Me.Timer1.Enabled = True
            ' Strue is the stop flag. The worker reads it once per member, so the page in progress
            ' and any running pause finish first, unless a new start ends that worker below.
            Strue = True

            ' Resets the clock so Timer1 counts again from 00:00:00.
            h = 0 : m = 0 : s = 0
            ToolStripButton1.Enabled = False
            ToolStripButton2.Enabled = True
            ToolStripTextBox1.Enabled = False
            ToolStripTextBox2.Enabled = False
            ' A worker stopped during a page or a pause has not seen Strue yet: it ends here.
            If T IsNot Nothing AndAlso T.IsAlive Then T.Abort()
            T = New System.Threading.Thread(New System.Threading.ThreadStart(AddressOf LoadData))
            ' As a background thread it does not keep the process alive once the forms close.
            T.IsBackground = True
            T.Start()
        Catch ex As Exception
            MessageBox.Show("运行出错！原因：" & vbCrLf & ex.Message, "出错")
        End Try
    End Sub

    Private Sub LoadData()
        Dim sConnectionString As String = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source ="
        sConnectionString &= TaskDataFilePath
        Dim myConn As New OleDbConnection(sConnectionString)
        myConn.Open()
        ' Rows already given a date drop out of this query, so a restart resumes with what is
        ' left, while rows whose page yielded no date come back on every run.
        Dim mySQL As String = "select ID,CompanyName,AlibabaID from [DataList] where MemberType like '%诚信通%' and MemberRegDate is null"
        Dim myda As New OleDbDataAdapter(mySQL, myConn)
        Dim ds As New DataSet
        ' All matching rows are read up front and the connection stays open for the whole loop;
        ' rows changed during the run are not read again.
        myda.Fill(ds, "DataList")
        Dim dt As DataTable = ds.Tables("DataList")
        Dim dv As New DataView
        dv.Table = dt
        Dim i As Integer
        For i = 0 To dv.Count - 1
            If Strue = False Then myConn.Close() : Exit Sub
            Dim ID As String = ""
            Dim UserName As String = ""
            Dim AlibabaID As String = ""
            Dim RegDate As String

            ID = dv(i).Row(0).ToString
            UserName = dv(i).Row(1).ToString
            AlibabaID = dv(i).Row(2).ToString

            AddItem("状态", Now & " 会员：" & AlibabaID & "开始...", "", "")

            Dim Cominfourl As String = "https://" & AlibabaID & ".1688.com/page/creditdetail.htm"
            Dim PageCode As String
            Dim tgcls As New SumGetCls
            ' The second fetch is tried only when the first returns an empty page; either way the
            ' counter rises once per member.
            PageCode = tgcls.GetHtmlCode(Cominfourl, "gb2312", aspcookies, Cominfourl).Trim
            OpenWebNum += 1
            If PageCode = "" Then PageCode = tgcls.GetPageCode(Cominfourl, "gb2312", 120000, False, "", 0, "", "", "", aspcookies)

            ' With IfTrySoft set, the whole page source is written to the log, which can trigger
            ' the 25000-character clear in AddItem.
            If IfTrySoft Then AddItem("状态", "==源码开始==" & vbCrLf & PageCode & vbCrLf & "==源码结束==", "", "")

            ' The login prompt means the cookies no longer work, so the run stops and FrmIE is
            ' offered for logging in again.
            If InStr(PageCode, "<div id=""msgTip"">1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
                AddItem("登录", "", Cominfourl, "")
                Strue = False
                myConn.Close()
                Exit Sub
            End If
            ' Unlike the login case, Strue stays set here; the worker just ends and AddItem
            ' re-enables Start.
            If InStr(PageCode, "发现您的网络环境有异常，为保证正常使用，请验证") > 0 Then
                AddItem("验证码", Cominfourl, "", "")
                myConn.Close()
                Exit Sub
            End If

            '<span class="title-remark">该信息于2018年05月23日通过中诚信专业认证</span>

            RegDate = tgcls.GetContent(PageCode, "<span class=""title-remark"">该信息于", "通过", 0)
            ' With the sample span above, the text between the two markers is "2018年05月23日", and
            ' tags and spaces are then stripped; an empty result is logged as not found and never
            ' saved.
            RegDate = tgcls.DELHtml(RegDate)
            RegDate = tgcls.DELSpace(RegDate)
            AddItem("状态", If(RegDate = "", ">> 获取不到[诚信通开通日期]！", ">> 填补[诚信通开通日期]成功！"), "", "")
            AddItem("显示", AlibabaID, UserName, RegDate)
            ' The row is always shown, but it is written to the database only when both
            ' SoftRegTrue and SumTrue are set and a date was found; without one it stays null and
            ' is read again on the next start.
            If SoftRegTrue = False Or SumTrue = False Then
                AddItem("状态", "未注册用户不能保存[诚信通开通日期]！请升级为企业版注册用户！", "", "")
            Else
                If SumTrue = True And RegDate <> "" Then
                    SaveData(RegDate, ID)
                End If
            End If

            ' With OpenWebNumMax 5 and SleepInt 300, the fifth page is followed by a 300000 ms
            ' sleep before counting restarts; a maximum of zero or below pauses after every page.
            If OpenWebNum >= OpenWebNumMax Then
                AddItem("状态", ">> 连续访问 " & OpenWebNum & " 页，暂停" & SleepInt & "秒！" & vbCrLf, "", "")
                System.Threading.Thread.Sleep(Math.Max(SleepInt, 0) * 1000)
                OpenWebNum = 0
            End If
        Next
        myConn.Close()
        myConn.Dispose()

        AddItem("完成", "全部完成！", "", "")
    End Sub

    ''' <summary>
    ''' Opens its own connection for each row, separate from LoadData's read connection; the date
    ''' goes in as the single positional parameter, which OleDb binds by order rather than by name.
    ''' </summary>
    Private Sub SaveData(ByVal _Str As String, ByVal ID As String)
        Dim sConnectionString As String = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source ="
        sConnectionString &= TaskDataFilePath
        Dim myConn As New OleDbConnection(sConnectionString)
        myConn.Open()
        Dim mySQL As String = "update [DataList] set MemberRegDate = ? where id =" & ID & ""
        Dim mycmd As New OleDbCommand(mySQL, myConn)
        mycmd.Parameters.AddWithValue("?", _Str)
        mycmd.ExecuteNonQuery()
        mycmd.Dispose()
        mySQL = Nothing
        myConn.Close()
        myConn.Dispose()

    End Sub

    Private Sub OpenWeb()
        ' Shares OpenWebNum with LoadData and pauses only when JianGeTime is positive; And
        ' evaluates both sides, unlike AndAlso.
        OpenWebNum += 1
        If JianGeTime > 0 And OpenWebNum >= GetNum Then
            AddItem("状态", "打开网页达到 " & GetNum & " 个,暂停 " & JianGeTime & " 秒后继续采集", "", "")
            System.Threading.Thread.Sleep(JianGeTime * 1000)
            OpenWebNum = 0
        End If
    End Sub

    '计时
    Private Sub Timer1_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles Timer1.Tick
        ' Each tick counts as one second of the display; from 00:59:59 one tick carries s into m
        ' and m into h, giving "01:00:00".
        s += 1
        If s = 60 Then m += 1 : s = 0
        If m = 60 Then h += 1 : m = 0
        ' Each part is padded to two digits; hours above 99 simply widen the text.
        If s > 9 Then DoTimes = s Else DoTimes = "0" & s
        If m > 9 Then DoTimes = m & ":" & DoTimes Else DoTimes = "0" & m & ":" & DoTimes
        If h > 9 Then DoTimes = h & ":" & DoTimes Else DoTimes = "0" & h & ":" & DoTimes
        Me.txtbar2.Text = DoTimes
    End Sub

    Private Sub 查看注册时间网页VToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles 查看注册时间网页VToolStripMenuItem.Click
        ViewUrl()
    End Sub
    Private Sub ViewUrl()
        ' With nothing selected nothing opens; the first column holds the account that "显示" rows
        ' carry in Str1.
        If ListView1.SelectedItems.Count = 0 Then Exit Sub
        Dim mIndex As Integer
        mIndex = ListView1.SelectedItems.Item(0).Index
        Dim aliasid As String = ListView1.Items.Item(mIndex).Text
        Dim url As String = "https://" & aliasid & ".1688.com/page/creditdetail.htm"

        ' Process.Start with a URL hands it to the default browser, separate from FrmIE and its
        ' login cookies.
        System.Diagnostics.Process.Start(url)
    End Sub
    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        ViewUrl()
    End Sub
    '停止
    Private Sub ToolStripButton2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton2.Click
        ' The clock stops and the inputs unlock at once, before the worker has necessarily ended.
        Me.Timer1.Enabled = False
        Strue = False
        Me.ToolStripButton1.Enabled = True
        ToolStripButton2.Enabled = False
        Me.ToolStripTextBox1.Enabled = True
        Me.ToolStripTextBox2.Enabled = True
    End Sub

    Private Sub FrmGetUserRegDate_FormClosing(ByVal sender As System.Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        Try
            ' If Start was never clicked, T is Nothing and IsAlive throws; the empty Catch absorbs
            ' that so the form still closes.
            If T.IsAlive Then T.Abort()    '终止线程 
        Catch ex As Exception
            '不捕获该异常
        End Try
    End Sub


    Private Sub FrmGetUserRegDate_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.Text = "填补诚信通会员开通日期... 任务名称：" & TaskName
        ' Start stays disabled unless the version string equals "企业版" exactly.
        If SoftRegVer <> "企业版" Then
            ToolStripButton1.Enabled = False
            MessageBox.Show("此功能只限企业版用户使用。", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If
    End Sub

    Private Sub ToolStripButton3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripButton3.Click
        ' Shows help text, including a sample of the date phrase that LoadData cuts out of each
        ' page.
        Me.TextBox1.Text = "自动填补所有诚信通会员的""认证日期""（本功能只限诚信通会员有效）" & vbCrLf _
            & vbCrLf _
            & vbCrLf _
            & "例如：" & vbCrLf _
            & "(查看工商注册信息的弹出页中""该信息于2018年05月23日通过中诚信专业认证""'," _
            & "就是本软件所获取的会员企业诚信通认证日期)" & vbCrLf _
            & "https://yzyny.1688.com/page/creditdetail.htm" & vbCrLf _
            & "由于阿里巴巴对此网页访问有限制，采集过程中需要较长时间的暂停，请耐心等待。"
    End Sub

    Private Sub ToolStripTextBox2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox2.Click

    End Sub

    Private Sub ToolStripTextBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox2.KeyPress
        ' Allows digits, '.', and backspace, and '-' only while the box is empty: "-" typed into
        ' an empty box is kept, but "5" followed by "-" is rejected; every other key is swallowed
        ' by setting Handled.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = Chr(8) Then
            e.Handled = False
        ElseIf e.KeyChar = "-" And ToolStripTextBox2.Text = "" Then
            e.Handled = False
        Else
            '其他的一律截获
            e.Handled = True
        End If
    End Sub

    Private Sub ToolStripTextBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ToolStripTextBox1.Click

    End Sub

    Private Sub ToolStripTextBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ToolStripTextBox1.KeyPress
        ' Same filter as the pause box, so the page count can also hold a dot or a leading minus,
        ' which CInt then rounds or accepts.
        If Char.IsDigit(e.KeyChar) Or e.KeyChar = "." Or e.KeyChar = Chr(8) Then
            e.Handled = False
        ElseIf e.KeyChar = "-" And ToolStripTextBox1.Text = "" Then
            e.Handled = False
        Else
            '其他的一律截获
            e.Handled = True
        End If
    End Sub
End Class
