Imports System.Data.OleDb
Public Class FrmTaskAdd


    Private AlibabaUrl As String
    Public SearchType As String
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' An empty name only turns the label red and leaves the dialog open.
        If ItemTitle.Text = "" Then
            Label1.ForeColor = Color.Red
            Exit Sub
        End If
        Dim TaskPath, DatabasePath As String
        ' The task name goes straight into both file names. A name that is not a valid file name
        ' makes the template copy below throw, and the catch reports it.
        TaskPath = Application.StartupPath + "\Task\" + ItemTitle.Text + ".xml"
        DatabasePath = Application.StartupPath + "\Data\" + ItemTitle.Text + ".mdb"
        If Dir(TaskPath) <> "" Then
            If MessageBox.Show("此任务已存在,确定将覆盖原任务!", "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk) = Windows.Forms.DialogResult.OK Then
                Try
                    Dim a As Integer
                    For a = 0 To CShort(FrmSetup.Lv_List.Items.Count - 1) Step 1
                        ' Tag holds the task file path (set below), so a matching row is the task
                        ' being replaced. The row is removed before its task file and database are
                        ' deleted, so a missing or locked file cannot leave it beside the new one.
                        If FrmSetup.Lv_List.Items(a).Tag = TaskPath Then
                            Dim Old As ListViewItem = FrmSetup.Lv_List.Items(a)
                            FrmSetup.Lv_List.Items.RemoveAt(a)
                            Kill(Old.Tag)
                            Kill(Old.SubItems(7).Text)
                            Exit For
                        End If
                    Next
                Catch ex As Exception

                End Try
            Else
                Exit Sub
            End If
        End If
        Try
            ' The new task's database is a copy of the template beside the program. It comes first,
            ' so a failed copy leaves no task file or list row behind.
            FileCopy(Application.StartupPath + "\Mode.dll", DatabasePath)

            Dim writer As New Xml.XmlTextWriter(TaskPath, Nothing)
            writer.Formatting = System.Xml.Formatting.Indented
            With writer

                .WriteStartDocument()
                .WriteComment("阿里巴巴会员信息采集软件任务属性,下载地址：Http://www.dalvabex.com")
                .WriteStartElement("Task")
                .WriteAttributeString("Version", "10.9")
                .WriteElementString("SearchType", SearchType)
                .WriteElementString("TaskName", ItemTitle.Text)
                .WriteElementString("AllNum", AllNum.Text)
                .WriteElementString("FinishNum", "0")
                .WriteElementString("Plan", "0")
                .WriteElementString("LossTime", "00:00:00")
                .WriteElementString("SoUrl", SoUrl.Text)
                .WriteElementString("ItemContext", ItemContext.Text)
                .WriteElementString("IfGetCompanyInfo", IfGetCompanyInfo.Checked)
                .WriteElementString("TaskState", "0")
                .WriteElementString("PageNum", "0")
                .WriteElementString("InfoNum", "0")
                .WriteElementString("GetTime", "0")
                .WriteElementString("GetEmail", "0")
                .WriteElementString("DbPath", DatabasePath)
                .WriteEndElement()

                .WriteEndDocument()
                .Flush()
                .Close()

            End With
            Dim IfGetCompany As String
            If IfGetCompanyInfo.Checked = True Then
                IfGetCompany = "是"
            Else
                IfGetCompany = "否"
            End If
            Dim item As ListViewItem
            item = FrmSetup.Lv_List.Items.Add(ItemTitle.Text, 0)
            ' The added cells land at SubItems 1 to 7, so the database path is SubItems(7), which
            ' the overwrite branch deletes. Keep this order if columns change.
            item.SubItems.AddRange(New String() {AllNum.Text, 0, 0, "00:00:00", IfGetCompany, ItemContext.Text, DatabasePath})
            item.SubItems.Add(SoUrl.Text)
            item.SubItems.Add(IfGetCompanyInfo.Checked)

            item.Tag = TaskPath
            Me.Close()
            If CheckBox1.Checked = True Then
                FrmTask.Show()
                FrmTask.Owner = FrmSetup
            End If
        Catch ex As Exception
            MessageBox.Show("任务名称出错，只能是中英文或数字！" & vbCrLf & ex.Message, "警告", MessageBoxButtons.OKCancel, MessageBoxIcon.Asterisk)
        End Try
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click

        Me.Close()
    End Sub

    Private Sub LinkLabel1_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Try
            ' The stored link may hold "&amp;" in place of "&"; it is turned back into plain
            ' ampersands before navigating.
            AlibabaUrl = Replace(SoUrl.Text, "&amp;", "&")
            FrmIE.IfshowTrue = True
            FrmIE.Show()
            FrmIE.WebBrowser1.Navigate(AlibabaUrl)
            FrmIE.Owner = FrmSetup
        Catch ex As Exception
            MessageBox.Show(AlibabaUrl & vbCrLf & ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error, MessageBoxDefaultButton.Button1)

        End Try
    End Sub

    Private Sub FrmTaskAdd_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Owner = FrmSetup
        ' The company-info option is enabled only for the "企业版" edition.
        If SoftRegVer <> "企业版" Then
            Me.IfGetCompanyInfo.Enabled = False
        Else
            IfGetCompanyInfo.Text = "采集公司介绍等资料"
            IfGetCompanyInfo.Enabled = True
        End If
    End Sub
End Class
