Imports System.Data.OleDb

''' <summary>
''' Fills in DataList.email for one task: each TimerGo tick hands the next row still without an
''' address to a new hidden SearchEmail, which re-enables TimerGo when that row is done.
''' </summary>
Public Class FrmSearchEmail2
    Public TaskName As String
    Public TaskDataFilePath As String
    Dim Strconn As String
    Dim dt As DataTable '开始时仍无邮箱的会员
    Dim RowInt As Integer
    Dim Strue As Boolean = False
    Dim Worker As SearchEmail

    '开始
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Try
            Strconn = "Provider = Microsoft.Jet.OLEDB.4.0;Data Source =" & TaskDataFilePath
            Dim Conn As New OleDbConnection(Strconn)
            Conn.Open()
            ' FrmGet.SaveToData stores "" for a missing address, SearchEmail stores "无" when none is found.
            Dim adp As New OleDbDataAdapter("select ID,CompanyName,SiteUrl from [DataList] where email is null or email = ''", Conn)
            Dim ds As New DataSet
            adp.Fill(ds, "DataList")
            Conn.Close()
            Conn.Dispose()
            dt = ds.Tables("DataList")
            RowInt = 0
            Strue = True
            Button1.Enabled = False
            Button2.Enabled = True
            TextBox1.AppendText(vbCrLf & Now & " 开始，共有 " & dt.Rows.Count & " 个会员需要填补邮箱..." & vbCrLf)
            TimerGo.Enabled = True
        Catch ex As Exception
            MessageBox.Show("出错原因：" & ex.Message, "出错!", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End Try
    End Sub

    '停止
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        StopGo()
        TextBox1.AppendText(Now & " 已停止。" & vbCrLf)
    End Sub

    Private Sub StopGo()
        Strue = False
        TimerGo.Enabled = False
        ' Closing the worker aborts its thread, so it does not re-enable TimerGo.
        If Worker IsNot Nothing AndAlso Not Worker.IsDisposed Then Worker.Close()
        Button1.Enabled = True
        Button2.Enabled = False
    End Sub

    Private Sub TimerGo_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimerGo.Tick
        TimerGo.Enabled = False
        ' Only the running worker's own end starts the next row.
        If Not Strue Or (Worker IsNot Nothing AndAlso Not Worker.IsDisposed) Then Exit Sub
        If RowInt >= dt.Rows.Count Then
            StopGo()
            ' Icon 6 marks the task as done, FrmSetup.SearchEmailGo then refuses it.
            For Each Item As ListViewItem In FrmSetup.Lv_List.Items
                If Item.Text = TaskName Then
                    Item.ImageIndex = 6
                    EditTaskState(Item.Tag, 6)
                End If
            Next
            TextBox1.AppendText(Now & " 填补邮箱全部完成～" & vbCrLf)
            MessageBox.Show("填补Email地址完成！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
            Exit Sub
        End If
        Dim Row As DataRow = dt.Rows(RowInt)
        RowInt += 1
        Worker = New SearchEmail
        Worker.EStrconn = Strconn
        Worker.Eid = Row("ID")
        Worker.EConame = Row("CompanyName").ToString
        Worker.EURL = Row("SiteUrl").ToString.Trim
        Worker.compart = TextBox2.Text
        Worker.IfSaveAll = CheckBox1.Checked
        Worker.SleepInt = NumericUpDown1.Value
        Worker.MaxInt = NumericUpDown2.Value
        Worker.IfSearchBaidu = CheckBox2.Checked
        Worker.IFSearchCom = CheckBox3.Checked
        Worker.IFSearchLinkMan = CheckBox4.Checked
        Me.Text = "填补会员邮箱 任务[" & TaskName & "] " & RowInt & "/" & dt.Rows.Count
        ' Shown (Opacity 0) so its Timer1 and Invoke work; it closes itself when done.
        Worker.Show()
        Worker.Go()
    End Sub

    Private Sub FrmSearchEmail2_FormClosing(ByVal sender As Object, ByVal e As System.Windows.Forms.FormClosingEventArgs) Handles Me.FormClosing
        StopGo()
    End Sub
End Class
