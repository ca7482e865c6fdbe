Imports System.Reflection
Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Exports of a task's data (left list, grid to text and Excel) and the record viewer.</summary>
Public Class ExportTests
    ''' <summary>
    ''' Column titles of the formatted export, tab-separated and in the same order as the fields of
    ''' Row(N), so a whole exported line can be compared with Row(N) and the viewer test can pair
    ''' each title with its field.
    ''' </summary>
    Private Const Header As String = "序号	公司名称	会员帐号	会员类型	联系人	称呼	职务	手机	电话	传真	地址	邮编	邮箱(需填补)	网址	旺旺号"

    <Test>
    Public Sub ListExportWritesColumnsThenNoticeWhenUnregistered()
        ' Thirteen records are laid out so the file can show where the unregistered export stops
        ' writing rows.
        Dim Task As FrmGet = OpenTask(13)
        Dim Path As String = IO.Path.Combine(Dir, "list.xls")
        ' The file dialog is modal and the click does not return until the dialog is answered, so
        ' the answering timer has to be armed before the click.
        AnswerFileDialog(Path)
        ' Queues the reply for a prompt that this export shows after the file dialog.
        Answers.Enqueue(DialogResult.No)
        Task.导出数据SToolStripMenuItem.PerformClick()
        Check(Shown("成功保存到Excel!"), "success message")
        Dim Lines As String() = IO.File.ReadAllLines(Path)
        ' Each title in the list export begins with a space.
        Check(Lines(0) = " 序号	 公司名称	 旺旺号	 阿里网址", "list headers: " & Lines(0))
        Check(Lines(11) = "11	公司11	旺旺11	https://member11.1688.com/", "11th row: " & Lines(11))
        ' Fourteen lines in all: the header, rows 1 to 11, and then two identical notice lines.
        ' Records 12 and 13 never appear.
        Check(Lines.Length = 14 AndAlso Lines(12).StartsWith("请联系示例公司注册软件后") AndAlso Lines(13) = Lines(12), "notice after the first rows: " & Lines(12))
    End Sub

    <Test>
    Public Sub FormattedExcelExportFillsTemplateWithGrid()
        Dim Task As FrmGet = OpenTask(2)
        Dim Path As String = IO.Path.Combine(Dir, "grid.xls")
        AnswerFileDialog(Path)
        Answers.Enqueue(DialogResult.No)
        Task.导出保存到ExcelOToolStripMenuItem.PerformClick()
        Check(Shown("成功保存到Excel!"), "success message")
        Dim Lines As String() = IO.File.ReadAllLines(Path)
        ' Three lines: the header and the two records.
        Check(Lines.Length = 3 AndAlso Lines(0) = Header, "grid headers: " & Lines(0))
        ' The formatted export writes a cell holding 0 as a single space. In Row(2) the only
        ' tab-bounded "0" is the 电话 value, so the Replace changes just that cell.
        Check(Lines(2) = Row(2).Replace("	0	", "	 	"), "second row, 0 as a space: " & Lines(2))
    End Sub

    <Test>
    Public Sub QuickAndAdvancedExportsRefuseUnregisteredCopy()
        Dim Task As FrmGet = OpenTask(2)
        Dim Path As String = IO.Path.Combine(Dir, "refused.xls")
        ' Both clicks run while Mod_Main's registration flags are still unset.
        Task.快速输出至ExcelToolStripMenuItem.PerformClick()
        Task.高级导出功能MToolStripMenuItem.PerformClick()
        Dim Export As FrmSaveData = MyProject.Forms.FrmSaveData
        AnswerFileDialog(Path)
        ' Button1 takes the path from the dialog, and Button2 is the export that gets refused. The
        ' message is therefore counted twice and the file never appears.
        Export.Button1.PerformClick()
        Export.Button2.PerformClick()
        Check(Messages.Where(Function(M) M.Contains("未注册，不能导出！")).Count() = 2, "both refused: " & String.Join(" / ", Messages))
        Check(Not IO.File.Exists(Path), "nothing written")
        Export.Close()
    End Sub

    <Test>
    Public Sub RegisteredQuickAndAdvancedExportsWriteChosenColumns()
        Dim Task As FrmGet = OpenTask(2)
        ' Both flags are set, so the quick and advanced exports go ahead.
        Mod_Main.SoftRegTrue = True
        Mod_Main.SumTrue = True
        Dim Path As String = IO.Path.Combine(Dir, "quick.xls")
        AnswerFileDialog(Path)
        Task.快速输出至ExcelToolStripMenuItem.PerformClick()
        Check(Shown("成功导出Excel!"), "quick export done")
        Dim Lines As String() = IO.File.ReadAllLines(Path)
        ' The quick export puts a space before every title, after each tab as well as at the
        ' start. Data cells are written as they are, so the "0" stays.
        Check(Lines(0) = " " & Header.Replace("	", "	 ") AndAlso Lines(2) = Row(2), "quick export: " & Lines(0) & " / " & Lines(2))
        ' A cell without a value (the second record's 电话) is exported empty, not as its neighbour's text.
        Task.DataGridView1.Rows(1).Cells(8).Value = Nothing
        ' One pass for each format. The advanced window is reopened every time because a finished
        ' export disposes it (see the wait below).
        For Each Ext As String In {"txt", "xls"}
            Task.高级导出功能MToolStripMenuItem.PerformClick()
            Dim Export As FrmSaveData = MyProject.Forms.FrmSaveData
            Pump()
            For Each Item As ListViewItem In Export.ListView1.Items
                ' Only these three columns are ticked, so each format must produce exactly those
                ' columns in this order.
                Item.Checked = {"公司名称", "联系人", "电话"}.Contains(Item.Text)
            Next
            Export.SaveToTxt.Checked = Ext = "txt"
            Export.SaveToExcel.Checked = Ext = "xls"
            Path = IO.Path.Combine(Dir, "chosen." & Ext)
            AnswerFileDialog(Path)
            Export.Button1.PerformClick()
            ' Queues the reply to the prompt that follows a finished advanced export.
            Answers.Enqueue(DialogResult.Cancel)
            Export.Button2.PerformClick()
            ' The window being disposed shows that the export ended, and only then is the file
            ' read.
            WaitFor(Function() Export.IsDisposed, 10, "export of " & Ext)
            Lines = IO.File.ReadAllLines(Path)
            Check(Lines.Length = 3 AndAlso Lines(0) = "公司名称	联系人	电话" AndAlso Lines(2) = "公司2	联系人2	", Ext & " export: " & String.Join(" / ", Lines))
        Next
        Check(Messages.Where(Function(M) M.Contains("成功导出!")).Count() = 2, "advanced exports done")
    End Sub

    <Test>
    Public Sub ViewRecordShowsTheRowsFields()
        Dim Task As FrmGet = OpenTask(2)
        Task.DataGridView1.ClearSelection()
        Task.DataGridView1.Rows(1).Selected = True
        Task.ToolStripMenuItem1.PerformClick()
        Dim View As FrmView = MyProject.Forms.FrmView
        Check(View.Visible, "viewer open")
        ' Pairs each title with its value, each pair as CRLF, title, ":" and value. For record 2
        ' the text begins with vbCrLf & "序号:2" & vbCrLf & "公司名称:公司2".
        Dim Expected As String = String.Concat(Header.Split(CChar(vbTab)).Zip(Row(2).Split(CChar(vbTab)), Function(H, V) vbCrLf & H & ":" & V))
        Check(View.TextBox1.Text = Expected, "fields: " & View.TextBox1.Text)
    End Sub

    ''' <summary>The grid row of record N as tab-separated text.</summary>
    Private Function Row(ByVal N As Integer) As String
        ' Fifteen fields match Header. 电话 is "0", and 传真 and 邮编 are empty, so they exercise the
        ' exporters' handling of zero and empty cells.
        Return String.Format("{0}	公司{0}	member{0}	诚信通	联系人{0}	先生	经理	1380000000{0}	0		地址{0}		m{0}@example.com	http://m{0}.1688.com	旺旺{0}", N)
    End Function

    ''' <summary>
    ''' Lays out a finished task holding the records in DataList and pagelist, opens it with 查看任务数据
    ''' (with the list page shown) and waits until grid and list are loaded.
    ''' </summary>
    Private Function OpenTask(ByVal Records As Integer) As FrmGet
        ' The task file is written with state 2 and both counts equal to Records, so the task
        ' opens as finished.
        WriteTask("导出", 2, Records, Records)
        Dim Con As String = NewDatabase("导出")
        Dim Data As New Cls_Data
        For i As Integer = 1 To Records
            ' Skip(1) drops the 序号. The other 14 values line up with the 14 column names in the
            ' insert below.
            Dim Fields As String() = Row(i).Split(CChar(vbTab)).Skip(1).ToArray()
            ' Values are joined into one quoted list with no escaping, so the test data must
            ' contain no single quotes.
            Check(Data.AccessData_Save(Con, "DataList", "CompanyName,AlibabaID,MemberType,LinkMan,Sex,Duty,Mobile,Phone,Fax,Address,PostCode,Email,SiteUrl,wangwang", "'" & String.Join("','", Fields) & "'") = "OK", "DataList row")
            ' Each pagelist row carries flag 1 and the same company, account and 旺旺 as its
            ' DataList row.
            Data.AccessData_Save(Con, "pagelist", "company,alibabaid,wangwang,userId,flag", String.Format("'公司{0}','member{0}','旺旺{0}','{0}',1", i))
        Next
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        ' Set before 查看数据 so that the list page is shown with the grid.
        Mod_Main.IfShowPageList = True
        Main.Lv_List.Items(0).Selected = True
        Main.查看数据.PerformClick()
        ' 查看数据 opens a tab named after the task, and that tab hosts the FrmGet.
        Dim Task As FrmGet = Main.TabControl.TabPages("导出").Controls.OfType(Of FrmGet)().First()
        ' Both text boxes must report the load before the grid and the list can be read.
        WaitFor(Function() Task.TextBox1.Text.StartsWith("共有数据") AndAlso Task.TextBox2.Text.Contains("加载完成"), 10, "task data")
        Return Task
    End Function

    ''' <summary>Answers the next file dialog as a user would: types the path, clicks its save button.</summary>
    Private Sub AnswerFileDialog(ByVal Path As String)
        ' The file dialog runs as a private nested form type of CommonDialog, so it is found
        ' through reflection among the open forms.
        Dim FormType As Type = GetType(CommonDialog).GetNestedType("DialogForm", BindingFlags.NonPublic)
        ' A WinForms timer ticks on the UI thread while the modal dialog's message loop runs. That
        ' lets it answer the dialog its own test is blocked on.
        Dim T As New Timer With {.Interval = 100}
        AddHandler T.Tick, Sub()
                               Dim F As Form = Application.OpenForms.Cast(Of Form)().FirstOrDefault(Function(O) O.GetType() Is FormType AndAlso O.Visible)
                               If F Is Nothing Then Return
                               ' Stopped as soon as a dialog is found, so each call answers
                               ' exactly one dialog.
                               T.Stop()
                               ' The form's private owner field leads back to the FileDialog that
                               ' created it.
                               Dim Dialog As FileDialog = FormType.GetField("owner", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(F)
                               CType(GetType(FileDialog).GetField("fileNameComboBox", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(Dialog), ComboBox).Text = Path
                               ' Calls the dialog's own save-button handler, so the typed path is
                               ' handled as if the user had clicked.
                               GetType(FileDialog).GetMethod("OnClickOpenSaveButton", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Dialog, New Object() {Nothing, EventArgs.Empty})
                           End Sub
        T.Start()
    End Sub
End Class
