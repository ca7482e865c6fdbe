' Exports the checked columns of MyDataGridView to a .txt or .xls file on a background thread.
' When the form loads, it lists the grid's column headers as checkable items. Button1 picks the
' target path and sets IFTxt, and Button2 runs SaveGoa, which joins the checked header texts into
' TitleStr. SaveGo then starts SaveToTxtStart or ToExcel. Both writers match grid columns to
' TitleStr by header text and report each row through AddItem, which runs on the UI thread. A last
' AddItem call with "完成" closes the form and offers to open the file.
Imports System.Data.OleDb
Imports System.Type
Imports System.Reflection.Missing


Public Class FrmSaveData
    ''' <summary>
    ''' The header texts are read in the Load handler, so the grid's columns must be in place before
    ''' the form is shown.
    ''' </summary>
    Public MyDataGridView As New System.Windows.Forms.DataGridView

    ''' <summary>
    ''' Same signature as AddItem, so AddItem can pass itself to Invoke.
    ''' </summary>
    Public Delegate Sub AddItemCallback(ByVal Str As String, ByVal Str2 As String)
    ''' <summary>
    ''' Handles two kinds of calls. A progress call passes the zero-based row index and the last row
    ''' index as strings. A completion call passes "完成" and the saved file path.
    ''' </summary>
    Private Sub AddItem(ByVal Str As String, ByVal Str2 As String)
        On Error Resume Next
        ' Worker threads re-post the call to the UI thread. Invoke blocks the worker until the
        ' update has run.
        If SavePath.InvokeRequired Then
            Dim Dlg As New AddItemCallback(AddressOf AddItem)
            Me.Invoke(Dlg, New Object() {Str, Str2})
        Else
            If Str = "完成" Then
                Me.Close()
                If MessageBox.Show("成功导出!点确定查看导出文件。", "提示", MessageBoxButtons.OKCancel, MessageBoxIcon.Information) = Windows.Forms.DialogResult.OK Then
                    ' Opens the file with the program associated with its extension.
                    Call System.Diagnostics.Process.Start(Str2)
                End If
                Exit Sub
            End If
            ' For example, row 49 of last index 199 gives 49/199 ≈ 0.24623, rounded to 0.2462,
            ' times 100, so the bar shows "24.62%". The last row gives 100.
            Dim Pp As String = Math.Round(CInt(Str) / CInt(Str2), 4) * 100
            Tspb.Value = Pp
            Txtbar2.Text = Pp & "%"
        End If
    End Sub
    Private Sub FrmSaveData_Load(sender As System.Object, e As System.EventArgs) Handles MyBase.Load
        '加入标题到列表.
        Call LoadTitle()
    End Sub
    ''' <summary>
    ''' Adds one item per grid column in column order, all checked. Unless the user unchecks some,
    ''' every column is exported.
    ''' </summary>
    Private Sub LoadTitle()
        Dim Str As String
        ListView1.Items.Clear()
        For i As Integer = 0 To MyDataGridView.ColumnCount - 1
            Str = MyDataGridView.Columns(i).HeaderText
            ListView1.Items.Add(Str)
        Next
        For i As Integer = 0 To ListView1.Items.Count - 1
            ListView1.Items.Item(i).Checked = True
        Next
    End Sub
    ''' <summary>
    ''' Each checked header is followed by a tab, for example "Name\tAge\t", which the writers
    ''' search.
    ''' </summary>
    Private TitleStr As String '保存选中标题.
    ''' <summary>
    ''' IFTxt follows the format option even when the dialog is cancelled. A cancel leaves SavePath
    ''' empty, so SaveGoa refuses to export.
    ''' </summary>
    Private Sub Button1_Click(sender As System.Object, e As System.EventArgs) Handles Button1.Click
        Dim FilePath As String = ""
        Using Sf As New SaveFileDialog
            Sf.Title = "数据导出..."
            Sf.FileName = "默认名称"
            If SaveToTxt.Checked = True Then
                Sf.DefaultExt = "txt"
                Sf.Filter = "文本文件(*.txt)|*.txt"
                IFTxt = True
            Else
                Sf.DefaultExt = "xls"
                Sf.Filter = "Excle Files(*.xls)|*.xls"
                IFTxt = False
            End If

            If Sf.ShowDialog = Windows.Forms.DialogResult.OK Then
                FilePath = Sf.FileName
            End If
        End Using
        SavePath.Text = FilePath
    End Sub

    Private Sub Button2_Click(sender As System.Object, e As System.EventArgs) Handles Button2.Click
        Call SaveGoa()
    End Sub

    Private SaveFilePath As String '保存文件目录.
    Private IFTxt As Boolean '是否为文本?False TO Excel.
    Private t As Threading.Thread
    ''' <summary>
    ''' Checks the path, then the two flags. It builds TitleStr before disabling both buttons and
    ''' starting the worker thread.
    ''' </summary>
    Private Sub SaveGoa()
        On Error Resume Next
        SaveFilePath = SavePath.Text
        If SaveFilePath = "" Then
            MessageBox.Show("请选择保存路径！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        If SoftRegTrue = False Or SumTrue = False Then
            MessageBox.Show("未注册，不能导出！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        For i As Integer = 0 To ListView1.Items.Count - 1
            If ListView1.Items(i).Checked = True Then
                TitleStr &= ListView1.Items(i).Text & vbTab
            End If
        Next
        Button2.Enabled = False
        Button1.Enabled = False
        Call SaveGo()
    End Sub

    '开始执行保存过程.
    Private Sub SaveGo()
        ' IsBackground lets the process exit even if this thread is still running.
        If IFTxt = True Then
            t = New Threading.Thread(AddressOf SaveToTxtStart)
        Else '导出Excel.
            t = New Threading.Thread(AddressOf ToExcel)
        End If
        t.Name = "SaveToStart" '线程名称.
        t.IsBackground = True '后台运行.
        t.Start() '开始.
    End Sub

    '保存数据为Txt.
    Private Sub SaveToTxtStart()
        ' Builds the whole file in memory before writing. The first line holds the selected
        ' headers joined by tabs. Each row then adds a CRLF and its cells joined by tabs.
        On Error Resume Next
        ' With no rows, it returns without writing or reporting progress.
        If MyDataGridView.RowCount < 1 Then Exit Sub
        If SoftRegTrue = False Or SumTrue = False Then
            MessageBox.Show("未注册，不能导出！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '文件复制到输出目录.
        FileCopy(Application.StartupPath & "\Mode.txt", SaveFilePath)
        Dim zt As String = "" '保存文本中变量.
        '加选择项
        '加入标题
        For mi As Integer = 0 To MyDataGridView.ColumnCount - 1
            Dim Str As String = MyDataGridView.Columns(mi).HeaderText
            ' Checked headers are joined, each followed by a tab, so a column counts as selected
            ' when its whole header text is one of them.
            If InStr(vbTab & TitleStr, vbTab & Str & vbTab) > 0 Then
                '判断是否为第一个标题.
                If zt <> "" Then
                    zt &= vbTab & Str
                Else
                    zt &= Str
                End If
            End If
        Next
        ' Rows.Count - 2 leaves out the grid's empty new-row line, as in ToExcel.
        Dim RowCount As Integer = MyDataGridView.Rows.Count - 2 '循环总数.
        For i As Integer = 0 To RowCount
            Dim str2 As String = "" '保存每行的内容.
            For mi As Integer = 0 To MyDataGridView.Columns.Count - 1
                Dim Str As String = MyDataGridView.Columns(mi).HeaderText
                If InStr(vbTab & TitleStr, vbTab & Str & vbTab) > 0 Then '验证.
                    ' Convert.ToString turns Nothing and DBNull into "". The placeholder "无" is
                    ' also written as an empty cell.
                    Dim str3 As String = Convert.ToString(MyDataGridView.Item(mi, i).Value)
                    If str3 = "无" Then
                        str3 = ""
                    End If
                    If str2 <> "" Then
                        str2 &= vbTab & str3
                    Else
                        str2 &= str3
                    End If
                End If
            Next
            zt &= vbCrLf & str2
            ' Passes the last index, not the row count, so the final row reports 100%.
            Call AddItem(i, RowCount)
        Next
        Dim General As New SumGetCls
        ' A False result from TextWrite counts as a failed write. The export then stops before the
        ' completion call.
        If Not General.TextWrite(zt, SaveFilePath, 0) Then
            MessageBox.Show("导出失败！无法写入文件：" & SaveFilePath, "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        Call AddItem("完成", SaveFilePath)
    End Sub

    '导出到Excel.
    Private Sub ToExcel()
        ' Copies the Mode.xls template to the target path and opens it through a late-bound Excel
        ' instance. Data is written into the first worksheet.
        On Error Resume Next
        If SoftRegTrue = False Or SumTrue = False Then
            MessageBox.Show("未注册，不能导出！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If
        '文件复制到输出目录.
        FileCopy(Application.StartupPath & "\Mode.xls", SaveFilePath)

        Dim MyApp As Excel.Application
        Dim MyBooks As Excel.Workbook
        Dim MySheets As Excel.Worksheet
        MyApp = CreateObject("Excel.Application")
        MyBooks = MyApp.Workbooks.Open(SaveFilePath)
        MySheets = MyBooks.Worksheets(1)
        MyApp.Visible = False '是否可见.
        MySheets.Activate() '激活指定工作表.
        ' Counts the selected columns only, so they fill consecutive cells from column 1. For grid
        ' columns A, B, C with B unchecked, A goes to column 1 and C to column 2.
        Dim Int As Integer '列索引.
        '写入标题
        For i As Integer = 0 To MyDataGridView.ColumnCount - 1
            Dim Str As String = MyDataGridView.Columns(i).HeaderText
            If InStr(vbTab & TitleStr, vbTab & Str & vbTab) > 0 Then
                Int += 1
                '标题
                MySheets.Cells(1, Int) = Str 'Excel的Sheet索引从1开始.
            End If
        Next
        ' Resets the counter so each data row starts again at column 1.
        Int = 0
        Dim DataCount As Integer = MyDataGridView.Rows.Count - 2 '循环总数.
        '写入保存的数据.
        For i As Integer = 0 To DataCount 'Excel的Sheet索引从1开始.
            Dim str2 As String = "" '保存数据.
            '第1列开始写入.
            For mi As Integer = 0 To MyDataGridView.Columns.Count - 1
                Dim Str As String = MyDataGridView.Columns(mi).HeaderText
                str2 = Convert.ToString(MyDataGridView.Item(mi, i).Value)
                If str2 = "无" Then
                    str2 = ""
                End If
                If InStr(vbTab & TitleStr, vbTab & Str & vbTab) > 0 Then '验证.
                    Int += 1
                    ' Row 1 holds the headers and Excel rows start at 1, so grid row 0 goes to
                    ' sheet row 2.
                    MySheets.Cells(i + 2, Int) = str2
                End If
            Next
            Int = 0
            Call AddItem(i, DataCount)
        Next
        ' Saves, closes the workbooks and quits Excel before reporting completion, so the file is
        ' written when the user opens it.
        MyBooks.Save()
        MyApp.Workbooks.Close()
        MyApp.Quit()
        MyApp = Nothing
        MyBooks = Nothing
        MySheets = Nothing
        Call AddItem("完成", SaveFilePath)
    End Sub

    ''' <summary>
    ''' Creates a new workbook in a visible Excel instance, fills an added sheet and saves it as
    ''' SaveFilePath.
    ''' </summary>
    Private Sub SavetoE()
        Dim myApplication As New Excel.Application
        Dim myWorkbook As Excel.Workbook = myApplication.Workbooks.Add
        Dim myWorksheet As Excel.Worksheet = myWorkbook.Worksheets.Add '创建一个工作表 
        myApplication.Visible = True
        myWorksheet.Cells.CopyFromRecordset(MyDataGridView)
        myWorkbook.SaveAs(SaveFilePath) '调用SaveAs 保存文件
    End Sub
End Class
