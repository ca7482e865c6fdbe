' Builds company-search tasks in three ways and hands each one to another form. The first turns a
' keyword plus province, city and filter choices into a 1688 search URL, fetches the page and
' passes the counts to FrmTaskAdd. The second reads category lists from a local Jet database and
' passes the chosen category URL to FrmBar. The third lets the scripts of an HTML form in
' WebBrowser1 build the URL and hands it to FrmBars. LoadProvince must run before Province
' changes, because the city list is filtered from Cdataview. Most handlers use On Error Resume
' Next, so a failing step is skipped and the steps after it still run.
Imports System.Data.OleDb
Imports System.IO

Public Class FrmTask
    ''' <summary>
    ''' Province rows (ID, ProvinceName, OrderBy) set by LoadProvince; Pdataview wraps them and
    ''' feeds the Province combo.
    ''' </summary>
    Dim Pdatatable As DataTable   '表table
    ''' <summary>
    ''' City rows carrying their ProvinceName; Province_SelectedIndexChanged filters Cdataview on
    ''' that column.
    ''' </summary>
    Dim Cdatatable As DataTable

    Dim Pdataview As New DataView   '视图view
    Dim Cdataview As New DataView
    '定义两个DataTable
    Dim BigTb As DataTable
    ''' <summary>
    ''' BigTb holds the distinct BigTitle values and SmallTb holds every BigTitle, SmallTitle, Url
    ''' row, so both category combos are filled from memory after one database read.
    ''' </summary>
    Dim SmallTb As DataTable
    '定义两个DataView
    Dim BigDv As New DataView
    ''' <summary>
    ''' SmallDv's RowFilter is shared state: ComB_Big narrows it to one big category and ComB_Small
    ''' narrows it further to a single row.
    ''' </summary>
    Dim SmallDv As New DataView
    ''' <summary>
    ''' The Jet provider opens the named file in the startup folder as the database holding the
    ''' Class, Province and City tables; each database method opens its own connection from this
    ''' string.
    ''' </summary>
    Dim strCon As String = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & Application.StartupPath & "\GetAlibabaClass.dll"

    Public Sub LoadBigClass()
        On Error Resume Next
        Dim c As OleDbConnection
        Dim Sql As String
        Dim Da As OleDbDataAdapter
        Dim DSet As DataSet
        Dim Da2 As OleDbDataAdapter
        Dim DSet2 As DataSet
        '连接数据库
        c = New OleDbConnection(strCon)
        c.Open()
        ' Distinct gives one row per big category, which becomes one ComB_Big entry.
        Sql = "select Distinct BigTitle from [Class]"
        Da = New OleDbDataAdapter(Sql, c)
        DSet = New DataSet
        Da.Fill(DSet, "Class")
        BigTb = DSet.Tables("Class")
        BigDv.Table = BigTb

        ' The full table is kept so small titles and URLs can be filtered in memory later without
        ' reopening the database.
        Sql = "select BigTitle,SmallTitle,Url from [Class]"
        Da2 = New OleDbDataAdapter(Sql, c)
        DSet2 = New DataSet
        Da2.Fill(DSet2, "Class")
        SmallTb = DSet2.Tables("Class")
        SmallDv.Table = SmallTb

        ' The tables taken from the DataSets stay referenced by BigTb and SmallTb, so the views
        ' keep their rows after these disposals.
        Da.Dispose()
        DSet.Dispose()
        Da2.Dispose()
        DSet2.Dispose()

        c.Close()
        c.Dispose()
        Dim i As Int16

        For i = 0 To BigDv.Count - 1
            ' Column 0 is BigTitle, the only column the first query returns.
            ComB_Big.Items.Add(BigDv.Item(i).Row(0).ToString)
        Next
        ' Selecting the first entry fires ComB_Big_SelectedIndexChanged, which fills ComB_Small
        ' for that category.
        ComB_Big.SelectedIndex = 0


    End Sub

    Public Sub LoadProvince()

        Dim Cn As OleDbConnection
        Dim Da As OleDbDataAdapter
        Dim Sql As String
        Dim ds As DataSet
        Dim i As Int16
        Dim DaC As OleDbDataAdapter
        Dim dsC As DataSet
        Dim SqlC As String
        Try
            '连接数据库

            Cn = New OleDbConnection(strCon)
            Cn.Open()
            ' Both tables are read on one connection; the City query keeps ProvinceName because
            ' cities are matched to the selected province by name, not by ID.
            Sql = "select ID,ProvinceName,OrderBy from [Province]"
            Da = New OleDbDataAdapter(Sql, Cn)
            ds = New DataSet
            Da.Fill(ds, "Province")
            Pdatatable = ds.Tables("Province")
            Pdataview.Table = Pdatatable


            SqlC = "select ID,CityName,ProvinceName,OrderBy from [City]"
            DaC = New OleDbDataAdapter(SqlC, Cn)
            dsC = New DataSet
            DaC.Fill(dsC, "city")
            Cdatatable = dsC.Tables("city")
            Cdataview.Table = Cdatatable


            Da.Dispose()
            ds.Dispose()
            DaC.Dispose()
            dsC.Dispose()


            Cn.Close()
            Cn.Dispose()


            Province.Items.Clear() ' the designer's list, else every province shows twice
            For i = 0 To Pdataview.Count - 1
                ' Column 1 is ProvinceName; entries follow the table's row order, since Pdataview
                ' has no sort.
                Province.Items.Add(Pdataview.Item(i).Row(1).ToString)
            Next
        Catch ex As Exception
            ' The caption names the method; the form still opens with whatever was loaded before
            ' the error.
            MessageBox.Show(ex.Message, "LoadProvince出错")
        End Try

    End Sub


    ''' <summary>
    ''' Each selection becomes a query value, the URL is built only from the non-empty parts, and
    ''' the page is fetched and saved to 2_Co2.txt. Then either a sign-in prompt opens, or the total
    ''' and page counts go to FrmTaskAdd and this form closes.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim strKey As String
        Dim strProvince As String
        Dim strCity As String
        Dim strBisType As String
        Dim strEmployee As String
        Dim strFactorySize As String
        ' Disabled for the fetch so a second click cannot start another search; re-enabled on the
        ' empty-keyword exit and at the end.
        Button1.Enabled = False
        Dim ChangeUrl As New SumGetCls

        ' The keyword and place names go through ChangeURL_gb2312_utf8 before entering the query
        ' string; the "all" entries give an empty value, so their parameter is left out.
        If keywords.Text = "" Then
            strKey = ""
        Else
            strKey = ChangeUrl.ChangeURL_gb2312_utf8(keywords.Text.Trim, "gb2312")
        End If

        If Province.Text = "所有省份" Then
            strProvince = ""
        Else
            strProvince = ChangeUrl.ChangeURL_gb2312_utf8(Province.Text, "gb2312")
        End If

        If City.Text = "所有城市" Then
            strCity = ""
        Else
            strCity = ChangeUrl.ChangeURL_gb2312_utf8(City.Text, "gb2312")
        End If

        ' Each business type label maps to one code; any other text leaves bizType out of the URL.
        If bizType.Text = "生产加工" Then
            strBisType = "1"
        ElseIf bizType.Text = "经销批发" Then
            strBisType = "2"
        ElseIf bizType.Text = "招商代理" Then
            strBisType = "4"
        ElseIf bizType.Text = "商业服务" Then
            strBisType = "8"
        Else
            strBisType = ""
        End If

        ' Some employee ranges map to several comma-separated codes, e.g. "5人-50人" puts
        ' employeesCount=2,3 in the URL for that one choice.
        If employeesCount.Text = "5人以下" Then
            strEmployee = "1"
        ElseIf employeesCount.Text = "5人-50人" Then
            strEmployee = "2,3"
        ElseIf employeesCount.Text = "51人-100人" Then
            strEmployee = "4"
        ElseIf employeesCount.Text = "101人-500人" Then
            strEmployee = "8,5,9"
        ElseIf employeesCount.Text = "501人-1000人" Then
            strEmployee = "6"
        ElseIf employeesCount.Text = "1000人以上" Then
            strEmployee = "7"
        Else
            strEmployee = ""
        End If
        '厂房面积=100平米以下.VALUE=1&101-200平米.VALUE=2&
        '201-500平米.VALUE=3&501-1000平米.VALUE=4&1000-5000平米.VALUE=5&
        '5000-1万平米.VALUE=6&1万平米以上.VALUE=7

        strFactorySize = ""
        ' The codes follow the table in the comment above; unmatched text leaves factorySize out.
        If factorySize.Text = "100平米以下" Then
            strFactorySize = "1"
        ElseIf factorySize.Text = "101-200平米" Then
            strFactorySize = "2"
        ElseIf factorySize.Text = "201-500平米" Then
            strFactorySize = "3"
        ElseIf factorySize.Text = "501-1000平米" Then
            strFactorySize = "4"
        ElseIf factorySize.Text = "1000-5000平米" Then
            strFactorySize = "5"
        ElseIf factorySize.Text = "5000-1万平米" Then
            strFactorySize = "6"
        ElseIf factorySize.Text = "1万平米以上" Then
            strFactorySize = "7"
        Else
            strFactorySize = ""
        End If
        ' The keyword check comes after all the mappings, so an empty keyword exits here before
        ' any request is made.
        If strKey = "" Then
            MessageBox.Show("请输入关键词！", "提示")
            Button1.Enabled = True
            Exit Sub
        End If
        Dim SoUrl As String
        ' Example: a keyword with only 生产加工 selected gives ...keywords=<encoded>&bizType=1, and
        ' province, city, employees and size are omitted because their strings are empty.
        SoUrl = "https://s.1688.com/company/company_search.htm?beginPage=1&keywords=" & strKey
        If strProvince <> "" Then
            SoUrl = SoUrl & "&province=" & strProvince
        End If
        If strCity <> "" Then
            SoUrl = SoUrl & "&city=" & strCity
        End If
        If strBisType <> "" Then
            SoUrl = SoUrl & "&bizType=" & strBisType
        End If
        If strEmployee <> "" Then
            SoUrl = SoUrl & "&employeesCount=" & strEmployee
        End If
        If strFactorySize <> "" Then
            SoUrl = SoUrl & "&factorySize=" & strFactorySize
        End If

        TextBox1.Text = SoUrl

        Dim html As String

        ' SoUrl is passed both as the address and as the last argument, and aspcookies supplies
        ' the cookies for the request.
        html = ChangeUrl.GetHtmlCode(SoUrl, "utf8", aspcookies, SoUrl)

        ' An empty reply or a 400 page triggers a second fetch through GetPageCode with the
        ' timeout and proxy settings.
        If html = "" Or InStr(html, "<title>400 Bad Request</title>") > 0 Then
            html = ChangeUrl.GetPageCode(SoUrl, "gb2312", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, aspcookies)
        End If

        ' The file is deleted before the append, so it holds only this search: the URL, blank
        ' lines, then the raw page.
        If File.Exists(Application.StartupPath & "\2_Co2.txt") Then
            File.Delete(Application.StartupPath & "\2_Co2.txt")
        End If
        File.AppendAllText(Application.StartupPath & "\2_Co2.txt", "网址：" & SoUrl & vbCrLf & vbCrLf & vbCrLf & html)

        ' Either marker means the reply is a sign-in or error page. Both branches open FrmIE owned
        ' by FrmSetup so the user can sign in, and this form stays open.
        If InStr(html, "<div id=""msgTip"">1688/淘宝会员（仅限会员名）请在此登录</div>") > 0 Then
            MessageBox.Show("请登录阿里巴巴网站后，再使用新建任务功能。", "提示")
            FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，滑动验证条，再按右上角的【完成登录】，开始任务继续采集数据。"
            FrmIE.Show()
            FrmIE.Owner = FrmSetup
        ElseIf InStr(html, "<div id=""err"" data-spm=""1997481305"" style=""width:350px"">") > 0 Then
            MessageBox.Show("请登录阿里巴巴网站后，再使用新建任务功能。", "提示")
            FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，滑动验证条，再按右上角的【完成登录】，开始任务继续采集数据。"
            FrmIE.Show()
            FrmIE.Owner = FrmSetup
        Else
            TextBox1.AppendText(vbCrLf & html)

            ' totalCount and pageCount are read starting after each quoted key and ending at the
            ' next ,"; a closing brace is stripped in case the key was the last in its object.
            Dim allnum As String = ChangeUrl.GetContent(html, "totalCount"":", ",""", 0).Trim
            allnum = allnum.Replace("}", "").Trim
            Dim AllPages As String = ChangeUrl.GetContent(html, "pageCount"":", ",""", 0).Trim
            AllPages = AllPages.Replace("}", "").Trim


            ' A zero or non-numeric total opens FrmIE with the search URL in txtUrl and closes
            ' this form, so the user can pass the check and start again.
            If allnum = 0 Or ChangeUrl.IsNumber(allnum) = False Then
                MessageBox.Show("按您输入的关键词及选择项搜索不到会员数据，可能是选择的参数太多搜索不到数据，或是被阿里限制，请重新输入选择！" & vbCrLf & "AllNum: " & allnum & vbCrLf & "AllPages" & AllPages & vbCrLf & "SoUrl" & SoUrl, "提示")
                FrmIE.Text = "请重新登录，或是按【浏览】后，刷新网页，拉动滑条通过验证，再按右上角的【确定退出】，重新开始采集。"
                FrmIE.IfshowTrue = False
                FrmIE.txtUrl.Text = SoUrl
                FrmIE.Show()
                FrmIE.Owner = FrmSetup
                Me.Close()
                Exit Sub
            Else

                ' FrmTaskAdd gets the keyword as title, the total, and a context of time, URL,
                ' pages and total joined by "；"; for example, 5 pages and 100 results end it with
                ' "；5；100".
                FrmTaskAdd.ItemTitle.Text = keywords.Text
                FrmTaskAdd.AllNum.Text = allnum
                FrmTaskAdd.ItemContext.Text = Now() & "；" & SoUrl & "；" & AllPages & "；" & allnum
                FrmTaskAdd.SoUrl.Text = SoUrl
                FrmTaskAdd.SearchType = "Co"
                FrmTaskAdd.Show()
                Me.Close()

            End If
        End If
        Button1.Enabled = True ' usable again after the sign-in prompt


    End Sub

    ''' <summary>
    ''' Reads the result count between "共找到" and "条", removes spaces and em tags from it, and takes
    ''' the link after the page-1 marker as the next page URL.
    ''' </summary>
    Private Sub Search(ByVal Url As String)
        On Error Resume Next
        Dim ChangeUrl As New SumGetCls
        Dim Url1 As String
        Url1 = ChangeUrl.ChangeURL_gb2312_utf8(Url, "gb2312")
        Dim html As String

        html = ChangeUrl.GetHtmlCode(Url1, "Default", "", "")
        TextBox1.Text = html


        Dim allnum As String
        allnum = ChangeUrl.GetContent(html, "共找到", "条", 0)
        allnum = ChangeUrl.DELSpace(allnum)
        ' Replace with start 1 and no count removes every occurrence.
        allnum = Replace(allnum, "<em>", "", 1)
        allnum = Replace(allnum, "</em>", "", 1)
        Dim NextUrl As String
        NextUrl = ChangeUrl.GetContent(html, "<SPAN Class=""currentpage"">1</SPAN>", "</A>", 0)

        NextUrl = ChangeUrl.GetContent(NextUrl, "href=""", """", 0)
        ' Removing "amp;" turns "&amp;" in the href back into "&".
        NextUrl = Replace(NextUrl.ToLower, "amp;", "", 1).Trim


        ' Without a next-page link, more than 30 results counts as a failed read, while 1 to 29
        ' results use the search URL itself; exactly 30 leaves NextUrl empty.
        If NextUrl = "" And CInt(allnum) > 30 Then
            MessageBox.Show("无法获取到信息，请重试！", "提示")
            Button1.Enabled = True
            Exit Sub
        ElseIf NextUrl = "" And CInt(allnum) > 0 And CInt(allnum) < 30 Then
            NextUrl = Url1
        End If
        ' Unlike Button1, this shows FrmTaskAdd without closing this form.
        If keywords.Text <> "" Then
            FrmTaskAdd.ItemTitle.Text = keywords.Text
        Else
            FrmTaskAdd.ItemTitle.Text = "任务名称"
        End If
        FrmTaskAdd.AllNum.Text = allnum
        FrmTaskAdd.ItemContext.Text = ""
        FrmTaskAdd.SoUrl.Text = NextUrl
        FrmTaskAdd.Show()
    End Sub

    ''' <summary>
    ''' Each province change rebuilds City with "所有城市" first, followed by that province's cities
    ''' sorted by OrderBy, then opens the drop-down.
    ''' </summary>
    Private Sub Province_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Province.SelectedIndexChanged
        On Error Resume Next
        Dim i As Int16
        Application.DoEvents()
        Cdataview.Sort = ("OrderBy asc")
        ' The match is by name, so City.ProvinceName must equal the text shown in Province
        ' exactly.
        Cdataview.RowFilter = "ProvinceName='" & Province.Text & "'"
        City.Items.Clear()
        City.Items.Add("所有城市")

        For i = 0 To Cdataview.Count - 1
            City.Items.Add(Cdataview.Item(i).Row(1).ToString)
        Next
        ' Index 0 is "所有城市", which Button1 turns into no city parameter.
        City.SelectedIndex = 0
        City.DroppedDown = True
    End Sub

    ''' <summary>
    ''' Provinces load first so the combo is filled; the first two tab pages are removed, and
    ''' WebBrowser1 loads alibabatask.html, whose scripts Button6 calls.
    ''' </summary>
    Private Sub FrmNewTask_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        LoadProvince()
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.TabPages.RemoveAt(0)
        TabControl1.SelectedIndex = -1 : TabControl1.SelectedIndex = 0 ' Mono leaves the page hidden when the pages before it are removed
        WebBrowser1.Navigate(Application.StartupPath & "\alibabatask.html")
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.Close()
    End Sub


    ''' <summary>
    ''' FrmBar opens at the chosen category URL with ReUrl adding ?showStyle=noimg, and its title
    ''' and context come from the two category combos; this form then closes.
    ''' </summary>
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        FrmBar.WebBrowser1.Navigate(Txturl.Text)
        FrmBar.ReUrl = Txturl.Text & "?showStyle=noimg"
        FrmBar.KeyWords = "B按分类搜索"
        FrmBar.ItemTitle.Text = ComB_Small.Text
        FrmBar.ItemContext.Text = ComB_Big.Text & "-" & ComB_Small.Text
        FrmBar.Show()
        Me.Close()
    End Sub

    ''' <summary>
    ''' Each parsed category becomes a ListView1 row of big title, small title and URL; nothing is
    ''' stored until Button5 runs.
    ''' </summary>
    Private Sub Button更新分类_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button更新分类.Click
        On Error Resume Next
        Dim gethtml As New SumGetCls
        Dim html As String
        html = gethtml.GetPageCode("http://exodus.1688.com/company/sitemap.htm", "Default", HttpTimeout, chkUseProxy, txtProxyAddress, txtProxyPort, txtUserName, txtPassword, txtDomain, Nothing)
        Dim StrHtml() As String
        ' Chunks are split on the category table markup. Both loops start at 1 to skip the text
        ' before the first split and run to the last chunk. The first row's text names the big
        ' category, and each width="33%" cell holds one small category.
        StrHtml = Split(html, "<table height=""32"" border=""0"" cellpadding=""0"" cellspacing=""0"">")
        Dim I, J As Integer
        For I = 1 To UBound(StrHtml)
            Dim BigTitleRow, BigTitle As String
            BigTitleRow = gethtml.GetContent(StrHtml(I), "<tr>", "</tr>", 0)
            BigTitle = gethtml.DELSpace(gethtml.DELHtml(BigTitleRow))

            Dim StrHtml2() As String
            StrHtml2 = Split(StrHtml(I), "width=""33%"">", -1)

            For J = 1 To UBound(StrHtml2)
                Dim Titles, Urls As String
                Titles = gethtml.GetContent(StrHtml2(J), "class=""C"">", "</A>", 0)
                Urls = gethtml.GetContent(StrHtml2(J), "<A href=""", """ class=", 0)
                ' Cells without the class="C" link fall back to the span pattern, with the URL
                ' ending at "> instead of " class=.
                If Titles = "" Then
                    Titles = gethtml.GetContent(StrHtml2(J), "<span class=C>", "</SPAN>", 0)
                    Urls = gethtml.GetContent(StrHtml2(J), "<A href=""", """>", 0)
                End If
                Dim list1 As ListViewItem
                ' Rows are appended, so running this twice lists each category twice, and Button5
                ' would then store both copies.
                list1 = ListView1.Items.Add(BigTitle)
                list1.SubItems.Add(Titles)
                list1.SubItems.Add(Urls)
            Next
        Next
    End Sub


    ''' <summary>
    ''' Inserts one Class row per call on a fresh connection. The ? parameters bind by position, so
    ''' they must be added in the order BigTitle, SmallTitle, Url; If(x, "") stores an empty string
    ''' in place of Nothing.
    ''' </summary>
    Public Sub SaveData(ByVal Str As String, ByVal Str1 As String, ByVal Str2 As String)
        On Error Resume Next
        Dim c As OleDbConnection
        Dim d As OleDbCommand
        Dim Sql As String
        c = New OleDbConnection(strCon)
        c.Open()
        Sql = "INSERT INTO [Class] (BigTitle,SmallTitle,Url) VALUES (?,?,?)"

        d = New OleDbCommand(Sql, c)
        d.Parameters.AddWithValue("@BigTitle", If(Str, ""))
        d.Parameters.AddWithValue("@SmallTitle", If(Str1, ""))
        d.Parameters.AddWithValue("@Url", If(Str2, ""))
        d.ExecuteNonQuery()
        Sql = Nothing
        d.Dispose()
        c.Close()
        c.Dispose()
    End Sub

    Private Sub Button5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button5.Click


        ' One SaveData call per row: the item text is the big title and sub-items 1 and 2 are the
        ' small title and URL; errors inside SaveData are skipped, so 完成 appears even if some
        ' inserts failed.
        For i = 0 To ListView1.Items.Count - 1
            Call SaveData(ListView1.Items(i).Text, ListView1.Items(i).SubItems(1).Text, ListView1.Items(i).SubItems(2).Text)
        Next
        MsgBox("完成")
    End Sub

    Private Sub ComB_Big_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComB_Big.SelectedIndexChanged
        On Error Resume Next
        Dim i As Int16
        Application.DoEvents()
        ' This filter replaces any earlier one, including the two-column filter left by
        ' ComB_Small.
        SmallDv.RowFilter = "BigTitle='" & ComB_Big.Text & "'"
        ComB_Small.Items.Clear()


        For i = 0 To SmallDv.Count - 1
            ComB_Small.Items.Add(SmallDv.Item(i).Row(1).ToString)

        Next
        ' Selecting the first small category fires ComB_Small_SelectedIndexChanged, which sets
        ' Txturl.
        ComB_Small.SelectedIndex = 0
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        Me.Close()
    End Sub

    Private Sub ComB_Small_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ComB_Small.SelectedIndexChanged
        On Error Resume Next
        ' The URL comes from the row with this small title under the chosen big category, and the
        ' next ComB_Big change restores the big-category filter.
        SmallDv.RowFilter = "BigTitle='" & ComB_Big.Text & "' and SmallTitle='" & ComB_Small.Text & "'"
        ' Column 2 is Url; if no row matches, the error is skipped and Txturl keeps its old text.
        Txturl.Text = SmallDv.Item(0).Row(2).ToString
    End Sub

    ''' <summary>
    ''' The page's scripts check the form and supply the flags, URL and task name. The keyword
    ''' inside the URL is replaced by its ChangeURL_gb2312_utf8 form, then FrmBars receives the
    ''' name, URL and flag and starts with Go.
    ''' </summary>
    Private Sub Button6_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button6.Click
        Try
            ' CanSearch must return 1; any other value leaves the handler without a message.
            If CDbl(WebBrowser1.Document.InvokeScript("CanSearch", New Object() {"form"}).ToString) <> 1 Then Exit Sub
            Dim checkSplitCity As Boolean
            ' Each script result is converted from text to Boolean; text that cannot convert
            ' raises an error handled by the Catch below.
            checkSplitCity = WebBrowser1.Document.InvokeScript("GetcheckSplitCity", New Object() {"form"}).ToString
            Dim checkSplitTown As Boolean
            checkSplitTown = WebBrowser1.Document.InvokeScript("GetcheckSplitTown", New Object() {"form"}).ToString
            Dim checkSplitJYMS As Boolean
            checkSplitJYMS = WebBrowser1.Document.InvokeScript("GetcheckSplitJYMS", New Object() {"form"}).ToString
            Dim checkSplitJYMS2 As Boolean
            checkSplitJYMS2 = WebBrowser1.Document.InvokeScript("GetcheckSplitJYMS2", New Object() {"form"}).ToString
            Dim checkSplitJYMS3 As Boolean
            checkSplitJYMS3 = WebBrowser1.Document.InvokeScript("GetcheckSplitJYMS3", New Object() {"form"}).ToString
            Dim IfGetGSST As Boolean
            IfGetGSST = WebBrowser1.Document.InvokeScript("GetIFGetGSJS", New Object() {"form"}).ToString

            ' The city and county split options cannot both be chosen.
            If (checkSplitCity And checkSplitTown) Then
                MessageBox.Show("拆分市，县 二者只能选择其中一个", "提示", MessageBoxButtons.OK, MessageBoxIcon.Stop, MessageBoxDefaultButton.Button1)
                Exit Sub
            End If
            Dim StrUrl As String
            StrUrl = WebBrowser1.Document.InvokeScript("MakeMSearchUrl", New Object() {"form"})

            Dim StrTemp As String
            StrTemp = WebBrowser1.Document.InvokeScript("MakeMSearchName", New Object() {"form"}).ToString
            Dim strKeyWords As String

            If WebBrowser1.Document.InvokeScript("GetKeyWords", New Object() {"form"}).ToString = "" Then
                MessageBox.Show("请输入关键词!", "提示")
                Exit Sub
            Else
                strKeyWords = WebBrowser1.Document.InvokeScript("GetKeyWords", New Object() {"form"}).ToString
            End If
            ' The placeholder prompt text is treated as no keyword and replaced by 新建任务.
            If strKeyWords = "" Or strKeyWords = "提示：不输入关键字" Then
                strKeyWords = "新建任务"
            End If
            Dim StrReplace As New SumGetCls
            Dim str2 As String
            str2 = StrReplace.ChangeURL_gb2312_utf8(strKeyWords, "gb2312")

            ' Only text in the URL that equals the raw keyword is replaced, so the URL changes
            ' only where the script inserted the keyword unencoded.
            StrUrl = StrUrl.Replace(strKeyWords, str2)
            If checkSplitJYMS2 = True Then
                ' With this option, an empty employeesCount is dropped, e.g.
                ' "...&employeesCount=&city=x" becomes "...&city=x".
                StrUrl = Replace(StrUrl, "&employeesCount=&", "&", 1)
            End If
            TextBox1.Text = "StrTemp :" & vbCrLf & StrTemp & vbCrLf & "GetUrl：" & vbCrLf & StrUrl & "GetIFGetGSJS：" & vbCrLf & IfGetGSST
            FrmBars.T_MakeMSearchName = StrTemp
            FrmBars.T_MakeMSearchUrl = StrUrl
            FrmBars.GetIFGetGSJS1 = IfGetGSST
            FrmBars.Show()
            FrmBars.Owner = FrmSetup
            ' Go runs only after the name, URL and flag are set, so FrmBars starts with this
            ' task's values.
            FrmBars.Go()
            Me.Close()

        Catch ex As Exception
            MessageBox.Show("未知错误，请联系深维公司升级软件，" & vbCrLf & vbCrLf & ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Button6.Enabled = True
        End Try
    End Sub

    Private Sub ListView1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ListView1.SelectedIndexChanged

    End Sub
    Private Sub TabPage3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage3.Click

    End Sub

    ''' <summary>
    ''' Opens FrmTaskIE owned by FrmSetup and closes this form.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs)
        FrmTaskIE.Show()
        FrmTaskIE.Owner = FrmSetup
        Me.Close()
    End Sub

    Private Sub TabPage1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage1.Click

    End Sub
End Class
