Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Start-up, the task list and its filters, the settings dialog.</summary>
Public Class StartupTests
    <Test>
    Public Sub ProgramStartsWithSplashAndListsTasks()
        ' The second value is the state (0 here, 2 for the finished task) and appears as the row's
        ' ImageIndex. The next two values show as SubItems(1) and SubItems(2).
        WriteTask("等待任务", 0, 120, 30)
        WriteTask("完成任务", 2, 50, 50)
        Dim SawSplash As Boolean
        Dim Checked As Boolean
        ' Application.Run below holds this thread in the program's message loop, so the checks run
        ' from timer ticks on that same thread.
        Dim T As New Timer With {.Interval = 200}
        AddHandler T.Tick, Sub()
                               ' The splash is noted on any tick, even before the main window is
                               ' ready, because ClickToEnd waits on SawSplash.
                               If MyProject.Forms.WelCome.Visible Then SawSplash = True
                               Dim Main As FrmSetup = MyProject.Forms.FrmSetup
                               ' Checked keeps the checks to one pass if another tick arrives.
                               ' Until then, ticks wait for the main window to be visible with
                               ' both tasks listed.
                               If Checked OrElse Not Main.Visible OrElse Main.Lv_List.Items.Count < 2 Then Return
                               Checked = True
                               T.Stop()
                               Dim Item As ListViewItem = Main.Lv_List.Items.Cast(Of ListViewItem)().First(Function(I) I.Text = "等待任务")
                               Check(Item.SubItems(1).Text = "120" And Item.SubItems(2).Text = "30" And Item.ImageIndex = 0, "waiting task row")
                               Check(Main.Lv_List.Items.Cast(Of ListViewItem)().First(Function(I) I.Text = "完成任务").ImageIndex = 2, "finished task icon")
                               Check(Main.Text.Contains("[试用版]"), "title shows the unregistered state: " & Main.Text)
                               ClickToEnd(Main.ToolStripMenuItem8, Function() SawSplash)
                           End Sub
        T.Start()
        ' Runs the program's own start-up with no arguments, the splash included.
        MyProject.Application.Run(New String() {})
        ' Reached only if Application.Run returns, and it then fails the test with that message.
        Check(False, "the program ended before it listed the tasks")
    End Sub

    <Test>
    Public Sub FilterBoxShowsOnlyTasksOfTheChosenState()
        WriteTask("甲", 0)
        WriteTask("乙", 2)
        WriteTask("丙", 2)
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Check(Main.Lv_List.Items.Count = 3, "all tasks listed")
        ' Setting SelectedItem alone applies the filter; the list is rebuilt before the next line
        ' checks it.
        Main.ToolStripComboBox1.SelectedItem = "显示已完成任务"
        Check(Main.Lv_List.Items.Count = 2 And Main.Lv_List.Items.Cast(Of ListViewItem)().All(Function(I) I.ImageIndex = 2), "only finished tasks")
        Main.ToolStripComboBox1.SelectedItem = "显示未完成任务"
        ' 甲 is the only task with state 0.
        Check(Main.Lv_List.Items.Count = 1 And Main.Lv_List.Items(0).Text = "甲", "only waiting task")
        ' The context menu items filter the same way the combo box does.
        Main.只显示已完成任务BToolStripMenuItem.PerformClick()
        Check(Main.Lv_List.Items.Count = 2, "context menu: finished tasks")
        Main.显示全部任务AToolStripMenuItem.PerformClick()
        Check(Main.Lv_List.Items.Count = 3, "context menu: all tasks")
    End Sub

    <Test>
    Public Sub ViewMenuTrayAndAbout()
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Main.显示工具栏ToolStripMenuItem.PerformClick()
        Main.显示状态栏ToolStripMenuItem.PerformClick()
        Main.显示任务列表ToolStripMenuItem.PerformClick()
        ' Each item toggles its setting. One click hides what starts shown and turns on the
        ' list-page data, which starts off.
        Main.显示采集列表页数据ToolStripMenuItem.PerformClick()
        Check(Not Main.ToolStrip1.Visible And Not Main.StatusStrip1.Visible And Main.SplitContainer1.Panel1Collapsed, "toolbar, status bar and task list hidden")
        Check(IfShowPageList, "list-page data switched on")
        Main.显示工具栏ToolStripMenuItem.PerformClick()
        Check(Main.ToolStrip1.Visible, "toolbar shown again")
        ' Hiding and showing swap the window's visibility with the tray icon's.
        Main.隐藏程序ToolStripMenuItem.PerformClick()
        Check(Not Main.Visible And Main.Notifyicon.Visible, "hidden to the tray")
        Main.显示程序ToolStripMenuItem.PerformClick()
        Check(Main.Visible And Not Main.Notifyicon.Visible, "shown from the tray")
        Main.关于软件ToolStripMenuItem.PerformClick()
        Pump()
        Check(MyProject.Forms.FrmAbout.Visible And MyProject.Forms.FrmAbout.Label1.Text.Contains("试用版"), "About box")
    End Sub

    <Test>
    Public Sub SettingsDialogSavesConfigAndReloadsIt()
        ' Config is loaded first so the dialog shows the stored values. The timeout is held in
        ' milliseconds and shown in seconds, so 60000 appears as 60.
        LoadConfig()
        Dim Dialog As FrmSystem = MyProject.Forms.FrmSystem
        Dialog.Show()
        Pump()
        Check(Dialog.Sys_HttpTimeout.Value = 60, "timeout shown in seconds")
        Dialog.Sys_HttpTimeout.Value = 90
        Dialog.IFReNum.Checked = True
        ' Button2 saves: Config.xml gets 90 in seconds, and the reload turns it into 90 × 1000 =
        ' 90000.
        Dialog.Button2.PerformClick()
        Pump()
        Dim Doc As New Xml.XmlDocument
        Doc.Load(IO.Path.Combine(Dir, "Config.xml"))
        Check(Doc("Configuration")("HttpTimeout").InnerText = "90", "Config.xml holds the new timeout")
        Check(HttpTimeout = 90000, "LoadConfig read it back in milliseconds")
        ' The IFReNum box is stored in Root.xml and comes back as T_IFReNum.
        Check(T_IFReNum, "Root.xml saved and reloaded")
        Check(Shown("设置成功"), "success message")
    End Sub
End Class
