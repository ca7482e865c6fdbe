''' <summary>
''' A form for picking which tasks run on a schedule and when. ListView1 holds available tasks and
''' ListView2 the chosen ones; buttons or a double-click move the selected item between them,
''' keeping the task name as Text and its file path as Tag. On load, the check boxes, date pickers
''' and ListView2 are filled from the TT_ values and TT_InfoList_Xnl, and any chosen task is taken
''' out of ListView1. Saving stops FrmSetup.Timer_TaskTime, rewrites the XML file at
''' TaskTimesListFilePath, calls LoadTaskTimes, and starts the timer again only when CheckBox1 is
''' checked.
''' </summary>
Public Class FrmTimer
    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        Me.Close()
    End Sub

    Private Sub FrmTimer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        LoadXml()
    End Sub

    Private Sub ListBox1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        List1to2()
    End Sub

    Private Sub ListBox2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs)
        List2to1()
    End Sub

    Private Sub List2to1()
        '将列表2的项目存入列表1中
        If ListView2.SelectedItems.Count = 0 Then
        Else
            Dim ii As Int16
            ' Only the first selected item moves, and it goes to the end of ListView1. Copying Tag
            ' keeps the file path that Button4 later writes as TaskFilePath.
            ii = ListView2.SelectedItems(0).Index
            ListView1.Items.Add(ListView2.Items.Item(ii).Text).Tag = ListView2.Items.Item(ii).Tag
            ListView2.Items.Item(ii).Remove()
        End If
    End Sub

    Private Sub List1to2()
        '将列表1的项目存入列表2中
        If ListView1.SelectedItems.Count = 0 Then
        Else
            Dim ii As Integer
            ii = ListView1.SelectedItems(0).Index
            ListView2.Items.Add(ListView1.Items.Item(ii).Text).Tag = ListView1.Items.Item(ii).Tag
            ListView1.Items.Item(ii).Remove()
        End If
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        List1to2()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        List2to1()
    End Sub

    Private Sub TimesRun_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TimesRun.CheckedChanged
        ' The day and time pickers can only be edited while TimesRun is checked.
        DateTime_Day.Enabled = TimesRun.Checked
        DateTime_Hours.Enabled = TimesRun.Checked
        DateTime_Minutes.Enabled = TimesRun.Checked
        DateTime_Seconds.Enabled = TimesRun.Checked
    End Sub

    Private Sub ListView1_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView1.MouseDoubleClick
        List1to2()
    End Sub

    Private Sub ListView2_MouseDoubleClick(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles ListView2.MouseDoubleClick
        List2to1()
    End Sub

    Private Sub Button4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button4.Click
        ' With Resume Next, a failing step is skipped and the rest still run, so the save goes
        ' ahead even if loading the old file fails.
        On Error Resume Next
        ' The timer is stopped before the file is rewritten. It is started again only in the
        ' CheckBox1 branch below.
        If FrmSetup.Timer_TaskTime.Enabled Then
            FrmSetup.Timer_TaskTime.Enabled = False
        End If

        Dim xmlDoc As New Xml.XmlDocument
        xmlDoc.Load(TaskTimesListFilePath)
        Dim xe As Xml.XmlElement
        Dim xn As Xml.XmlElement
        xe = xmlDoc.SelectSingleNode("Root")
        ' A missing or unreadable file, or one without Root, gets a new Root, written below.
        If xe Is Nothing Then xmlDoc.RemoveAll() : xe = xmlDoc.CreateElement("Root")
        ' Clearing Root means the saved file holds only the current settings and ListView2's
        ' tasks, never entries left over from an earlier save.
        xe.RemoveAll()

        Dim XML_TimesRun As Xml.XmlElement = xmlDoc.CreateElement("TimesRun")
        XML_TimesRun.InnerText = TimesRun.Checked

        Dim XML_IFReturn As Xml.XmlElement = xmlDoc.CreateElement("IFReturn")
        XML_IFReturn.InnerText = IFReturn.Checked

        Dim XML_IfShowDown As Xml.XmlElement = xmlDoc.CreateElement("IfShowDown")
        XML_IfShowDown.InnerText = IfShowDown.Checked

        Dim XML_DateTime_Day As Xml.XmlElement = xmlDoc.CreateElement("DateTime_Day")
        ' The day is stored as a long-date string, while hours, minutes and seconds are stored as
        ' the raw picker values.
        XML_DateTime_Day.InnerText = FormatDateTime(DateTime_Day.Value, DateFormat.LongDate)

        Dim XML_DateTime_Hours As Xml.XmlElement = xmlDoc.CreateElement("DateTime_Hours")
        XML_DateTime_Hours.InnerText = DateTime_Hours.Value

        Dim XML_DateTime_Minutes As Xml.XmlElement = xmlDoc.CreateElement("DateTime_Minutes")
        XML_DateTime_Minutes.InnerText = DateTime_Minutes.Value

        Dim XML_DateTime_Seconds As Xml.XmlElement = xmlDoc.CreateElement("DateTime_Seconds")
        XML_DateTime_Seconds.InnerText = DateTime_Seconds.Value

        xe.AppendChild(XML_TimesRun)
        xe.AppendChild(XML_IFReturn)
        xe.AppendChild(XML_IfShowDown)
        xe.AppendChild(XML_DateTime_Day)
        xe.AppendChild(XML_DateTime_Hours)
        xe.AppendChild(XML_DateTime_Minutes)
        xe.AppendChild(XML_DateTime_Seconds)

        ' Each ListView2 item becomes one Task element holding TaskName (the item text) and
        ' TaskFilePath (the item Tag), in list order.
        For ii As Int16 = 0 To ListView2.Items.Count - 1
            xn = xmlDoc.CreateElement("Task")
            Dim XML_TaskName As Xml.XmlElement = xmlDoc.CreateElement("TaskName")
            XML_TaskName.InnerText = ListView2.Items(ii).Text
            Dim xml_TaskFilePath As Xml.XmlElement = xmlDoc.CreateElement("TaskFilePath")
            xml_TaskFilePath.InnerText = ListView2.Items(ii).Tag

            xn.AppendChild(XML_TaskName)
            xn.AppendChild(xml_TaskFilePath)
            xe.AppendChild(xn)
        Next
        xmlDoc.AppendChild(xe)
        xmlDoc.Save(TaskTimesListFilePath)
        xmlDoc = Nothing
        ' This runs only after the new file has been saved.
        LoadTaskTimes()

        If CheckBox1.Checked Then
            TT_True = True
            ' FrmSetup.TT_n is reset to 0 before the timer is enabled again.
            FrmSetup.TT_n = 0
            FrmSetup.Timer_TaskTime.Enabled = True
            MessageBox.Show("信息保存成功" & vbCrLf & "任务定时器已经在运行!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            TT_True = False
            MessageBox.Show("信息保存成功!", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
        End If

        Me.Close()
    End Sub

    Private Sub LoadXml()
        ' Any assignment that fails, such as a value a picker rejects, is skipped, and the
        ' remaining fields are still filled.
        On Error Resume Next
        Application.DoEvents()
        TimesRun.Checked = TT_TimesRun
        IFReturn.Checked = TT_IFReturn
        IfShowDown.Checked = TT_IfShowDown
        DateTime_Day.Value = TT_DateTime_Day
        DateTime_Hours.Value = TT_DateTime_Hours
        DateTime_Minutes.Value = TT_DateTime_Minutes
        DateTime_Seconds.Value = TT_DateTime_Seconds
        ' Each node is expected to have TaskName and TaskFilePath children, the same shape that
        ' Button4 writes.
        Dim TT_InfoList As Xml.XmlNodeList = TT_InfoList_Xnl
        For ii As Int16 = 0 To TT_InfoList.Count - 1
            Dim tasknam As String = TT_InfoList.Item(ii).Item("TaskName").InnerText
            Dim taskpath As String = TT_InfoList.Item(ii).Item("TaskFilePath").InnerText
            Dim Items2 As ListViewItem
            Items2 = ListView2.Items.Add(tasknam)
            Items2.Tag = taskpath
            ' Matching is by file path (Tag), not by name, so a chosen task does not also show up
            ' in the available list.
            For jj As Int16 = 0 To ListView1.Items.Count - 1
                If taskpath = ListView1.Items.Item(jj).Tag Then
                    ListView1.Items.Item(jj).Remove()
                End If
            Next
        Next
    End Sub
End Class
