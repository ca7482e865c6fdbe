<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSetup
    Inherits System.Windows.Forms.Form

    'Form 重写 Dispose，以清理组件列表。
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Windows 窗体设计器所必需的
    Private components As System.ComponentModel.IContainer

    '注意: 以下过程是 Windows 窗体设计器所必需的
    '可以使用 Windows 窗体设计器修改它。  
    '不要使用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmSetup))
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip
        Me.文件FToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.系统设置IToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator8 = New System.Windows.Forms.ToolStripSeparator
        Me.重新登录阿里巴巴网站EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem22 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripSeparator
        Me.退出XToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.任务TToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.新建任务AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator16 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem11 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator
        Me.任务定时器ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator18 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem16 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator17 = New System.Windows.Forms.ToolStripSeparator
        Me.删除任务DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.数据DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.开始采集GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator
        Me.停止采集SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem12 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem13 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator10 = New System.Windows.Forms.ToolStripSeparator
        Me.填补EMailToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.填补注册时间ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripMenuItem
        Me.显示工具栏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.显示状态栏ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator4 = New System.Windows.Forms.ToolStripSeparator
        Me.显示任务列表ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.在线帮助HToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.意见反馈GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripMenuItem
        Me.SoftRegRToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator
        Me.关于软件ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStrip1 = New System.Windows.Forms.ToolStrip
        Me.新建任务 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator
        Me.开始 = New System.Windows.Forms.ToolStripButton
        Me.停止 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator5 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripButton1 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.帮助ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator
        Me.隐藏ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolReg = New System.Windows.Forms.ToolStripButton
        Me.关闭软件ToolStripButton2 = New System.Windows.Forms.ToolStripButton
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripLabel1 = New System.Windows.Forms.ToolStripLabel
        Me.ToolStripComboBox1 = New System.Windows.Forms.ToolStripComboBox
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip
        Me.TxtBar = New System.Windows.Forms.ToolStripStatusLabel
        Me.ToolStripStatusLabel1 = New System.Windows.Forms.ToolStripStatusLabel
        Me.TxtBar99 = New System.Windows.Forms.ToolStripStatusLabel
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer
        Me.Lv_List = New System.Windows.Forms.ListView
        Me.ColumnHeader2 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader3 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader4 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader5 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader6 = New System.Windows.Forms.ColumnHeader
        Me.采集公司介绍 = New System.Windows.Forms.ColumnHeader
        Me.ColumnHeader1 = New System.Windows.Forms.ColumnHeader
        Me.CMS_Lv_List = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.查看数据 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem19 = New System.Windows.Forms.ToolStripSeparator
        Me.开始GToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.停止SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.标注任务状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.修改任务为完成状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem23 = New System.Windows.Forms.ToolStripSeparator
        Me.修改任务为停止状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator14 = New System.Windows.Forms.ToolStripSeparator
        Me.任务运行状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator15 = New System.Windows.Forms.ToolStripSeparator
        Me.任务等待状态ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem20 = New System.Windows.Forms.ToolStripSeparator
        Me.任务定时器ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem14 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator12 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem17 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem21 = New System.Windows.Forms.ToolStripSeparator
        Me.填补会员注册时间ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator9 = New System.Windows.Forms.ToolStripSeparator
        Me.显示全部任务AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.只显示未完成任务ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.只显示已完成任务BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripMenuItem18 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator11 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem15 = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator13 = New System.Windows.Forms.ToolStripSeparator
        Me.删除任务DToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem
        Me.Img_Lv_List = New System.Windows.Forms.ImageList(Me.components)
        Me.TabControl = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.WebBrowser1 = New System.Windows.Forms.WebBrowser
        Me.Notifyicon = New System.Windows.Forms.NotifyIcon(Me.components)
        Me.CMS_Notifyicon = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.显示程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator
        Me.隐藏程序ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.ToolStripSeparator7 = New System.Windows.Forms.ToolStripSeparator
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripMenuItem
        Me.Timer_TaskTime = New System.Windows.Forms.Timer(Me.components)
        Me.Timer1 = New System.Windows.Forms.Timer(Me.components)
        Me.Timer_Ckeck = New System.Windows.Forms.Timer(Me.components)
        Me.ToolStripMenuItem24 = New System.Windows.Forms.ToolStripSeparator
        Me.显示采集列表页数据ToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem
        Me.MenuStrip1.SuspendLayout()
        Me.ToolStrip1.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.CMS_Lv_List.SuspendLayout()
        Me.TabControl.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.CMS_Notifyicon.SuspendLayout()
        Me.SuspendLayout()
        '
        'MenuStrip1
        '
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.文件FToolStripMenuItem, Me.任务TToolStripMenuItem, Me.数据DToolStripMenuItem, Me.ToolStripMenuItem12, Me.ToolStripMenuItem7, Me.帮助HToolStripMenuItem})
        Me.MenuStrip1.Location = New System.Drawing.Point(0, 0)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.MenuStrip1.TabIndex = 0
        Me.MenuStrip1.Text = "MenuStrip1"
        '
        '文件FToolStripMenuItem
        '
        Me.文件FToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.系统设置IToolStripMenuItem, Me.ToolStripSeparator8, Me.重新登录阿里巴巴网站EToolStripMenuItem, Me.ToolStripMenuItem22, Me.ToolStripMenuItem9, Me.ToolStripMenuItem1, Me.退出XToolStripMenuItem})
        Me.文件FToolStripMenuItem.Name = "文件FToolStripMenuItem"
        Me.文件FToolStripMenuItem.Size = New System.Drawing.Size(58, 21)
        Me.文件FToolStripMenuItem.Text = "文件(&F)"
        '
        '系统设置IToolStripMenuItem
        '
        Me.系统设置IToolStripMenuItem.Image = My.Resources.Resources.选项
        Me.系统设置IToolStripMenuItem.Name = "系统设置IToolStripMenuItem"
        Me.系统设置IToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.系统设置IToolStripMenuItem.Text = "系统选项(&S)..."
        '
        'ToolStripSeparator8
        '
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.ToolStripSeparator8.Size = New System.Drawing.Size(208, 6)
        '
        '重新登录阿里巴巴网站EToolStripMenuItem
        '
        Me.重新登录阿里巴巴网站EToolStripMenuItem.Image = My.Resources.Resources.browser
        Me.重新登录阿里巴巴网站EToolStripMenuItem.Name = "重新登录阿里巴巴网站EToolStripMenuItem"
        Me.重新登录阿里巴巴网站EToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.重新登录阿里巴巴网站EToolStripMenuItem.Text = "重新登录阿里巴巴网站(&E)"
        '
        'ToolStripMenuItem22
        '
        Me.ToolStripMenuItem22.Name = "ToolStripMenuItem22"
        Me.ToolStripMenuItem22.Size = New System.Drawing.Size(208, 6)
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Image = My.Resources.Resources.folder_inbox
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(211, 22)
        Me.ToolStripMenuItem9.Text = "隐藏界面(&H)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(208, 6)
        '
        '退出XToolStripMenuItem
        '
        Me.退出XToolStripMenuItem.Image = My.Resources.Resources._exit
        Me.退出XToolStripMenuItem.Name = "退出XToolStripMenuItem"
        Me.退出XToolStripMenuItem.Size = New System.Drawing.Size(211, 22)
        Me.退出XToolStripMenuItem.Text = "退 出(&X)"
        '
        '任务TToolStripMenuItem
        '
        Me.任务TToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建任务AToolStripMenuItem, Me.ToolStripSeparator16, Me.ToolStripMenuItem11, Me.ToolStripMenuItem3, Me.任务定时器ToolStripMenuItem1, Me.ToolStripSeparator18, Me.ToolStripMenuItem16, Me.ToolStripSeparator17, Me.删除任务DToolStripMenuItem})
        Me.任务TToolStripMenuItem.Name = "任务TToolStripMenuItem"
        Me.任务TToolStripMenuItem.Size = New System.Drawing.Size(59, 21)
        Me.任务TToolStripMenuItem.Text = "任务(&T)"
        '
        '新建任务AToolStripMenuItem
        '
        Me.新建任务AToolStripMenuItem.Image = My.Resources.Resources.icon_new
        Me.新建任务AToolStripMenuItem.Name = "新建任务AToolStripMenuItem"
        Me.新建任务AToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.新建任务AToolStripMenuItem.Text = "添加任务(&N)..."
        '
        'ToolStripSeparator16
        '
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripSeparator16.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem11
        '
        Me.ToolStripMenuItem11.Image = My.Resources.Resources.icon_search
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem11.Text = "查看数据(&V)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(162, 6)
        '
        '任务定时器ToolStripMenuItem1
        '
        Me.任务定时器ToolStripMenuItem1.Image = My.Resources.Resources.karm
        Me.任务定时器ToolStripMenuItem1.Name = "任务定时器ToolStripMenuItem1"
        Me.任务定时器ToolStripMenuItem1.Size = New System.Drawing.Size(165, 22)
        Me.任务定时器ToolStripMenuItem1.Text = "任务定时器(&T)"
        '
        'ToolStripSeparator18
        '
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripSeparator18.Size = New System.Drawing.Size(162, 6)
        '
        'ToolStripMenuItem16
        '
        Me.ToolStripMenuItem16.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem16.Image = My.Resources.Resources.page_refresh
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Size = New System.Drawing.Size(165, 22)
        Me.ToolStripMenuItem16.Text = "任务初始化(&R)"
        '
        'ToolStripSeparator17
        '
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripSeparator17.Size = New System.Drawing.Size(162, 6)
        '
        '删除任务DToolStripMenuItem
        '
        Me.删除任务DToolStripMenuItem.Image = My.Resources.Resources.page_delete
        Me.删除任务DToolStripMenuItem.Name = "删除任务DToolStripMenuItem"
        Me.删除任务DToolStripMenuItem.Size = New System.Drawing.Size(165, 22)
        Me.删除任务DToolStripMenuItem.Text = "删除选中任务(&D)"
        '
        '数据DToolStripMenuItem
        '
        Me.数据DToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.开始采集GToolStripMenuItem, Me.ToolStripMenuItem6, Me.停止采集SToolStripMenuItem})
        Me.数据DToolStripMenuItem.Name = "数据DToolStripMenuItem"
        Me.数据DToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.数据DToolStripMenuItem.Text = "采集(&G)"
        '
        '开始采集GToolStripMenuItem
        '
        Me.开始采集GToolStripMenuItem.Image = My.Resources.Resources.player_play
        Me.开始采集GToolStripMenuItem.Name = "开始采集GToolStripMenuItem"
        Me.开始采集GToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.开始采集GToolStripMenuItem.Text = "开始采集(&S)"
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(137, 6)
        '
        '停止采集SToolStripMenuItem
        '
        Me.停止采集SToolStripMenuItem.Image = My.Resources.Resources.player_stop
        Me.停止采集SToolStripMenuItem.Name = "停止采集SToolStripMenuItem"
        Me.停止采集SToolStripMenuItem.Size = New System.Drawing.Size(140, 22)
        Me.停止采集SToolStripMenuItem.Text = "停止采集(&X)"
        '
        'ToolStripMenuItem12
        '
        Me.ToolStripMenuItem12.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem13, Me.ToolStripSeparator10, Me.填补EMailToolStripMenuItem, Me.填补注册时间ToolStripMenuItem})
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Size = New System.Drawing.Size(64, 21)
        Me.ToolStripMenuItem12.Text = "数据(&M)"
        '
        'ToolStripMenuItem13
        '
        Me.ToolStripMenuItem13.Image = My.Resources.Resources.icon_search
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Size = New System.Drawing.Size(171, 22)
        Me.ToolStripMenuItem13.Text = "查看任务数据(&V)"
        '
        'ToolStripSeparator10
        '
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.ToolStripSeparator10.Size = New System.Drawing.Size(168, 6)
        Me.ToolStripSeparator10.Visible = False
        '
        '填补EMailToolStripMenuItem
        '
        Me.填补EMailToolStripMenuItem.Image = My.Resources.Resources.email_go
        Me.填补EMailToolStripMenuItem.Name = "填补EMailToolStripMenuItem"
        Me.填补EMailToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.填补EMailToolStripMenuItem.Text = "填补EMail地址(&E)"
        '
        '填补注册时间ToolStripMenuItem
        '
        Me.填补注册时间ToolStripMenuItem.Image = My.Resources.Resources.identity
        Me.填补注册时间ToolStripMenuItem.Name = "填补注册时间ToolStripMenuItem"
        Me.填补注册时间ToolStripMenuItem.Size = New System.Drawing.Size(171, 22)
        Me.填补注册时间ToolStripMenuItem.Text = "填补注册时间(&T)"
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.显示工具栏ToolStripMenuItem, Me.显示状态栏ToolStripMenuItem, Me.ToolStripSeparator4, Me.显示任务列表ToolStripMenuItem, Me.ToolStripMenuItem24, Me.显示采集列表页数据ToolStripMenuItem})
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(60, 21)
        Me.ToolStripMenuItem7.Text = "视图(&V)"
        '
        '显示工具栏ToolStripMenuItem
        '
        Me.显示工具栏ToolStripMenuItem.Checked = True
        Me.显示工具栏ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示工具栏ToolStripMenuItem.Name = "显示工具栏ToolStripMenuItem"
        Me.显示工具栏ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.显示工具栏ToolStripMenuItem.Text = "显示工具栏"
        '
        '显示状态栏ToolStripMenuItem
        '
        Me.显示状态栏ToolStripMenuItem.Checked = True
        Me.显示状态栏ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示状态栏ToolStripMenuItem.Name = "显示状态栏ToolStripMenuItem"
        Me.显示状态栏ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.显示状态栏ToolStripMenuItem.Text = "显示状态栏"
        '
        'ToolStripSeparator4
        '
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.ToolStripSeparator4.Size = New System.Drawing.Size(181, 6)
        '
        '显示任务列表ToolStripMenuItem
        '
        Me.显示任务列表ToolStripMenuItem.Checked = True
        Me.显示任务列表ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示任务列表ToolStripMenuItem.Name = "显示任务列表ToolStripMenuItem"
        Me.显示任务列表ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.显示任务列表ToolStripMenuItem.Text = "显示任务列表"
        '
        '帮助HToolStripMenuItem
        '
        Me.帮助HToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.在线帮助HToolStripMenuItem, Me.意见反馈GToolStripMenuItem, Me.ToolStripMenuItem4, Me.ToolStripMenuItem10, Me.SoftRegRToolStripMenuItem, Me.ToolStripMenuItem5, Me.关于软件ToolStripMenuItem})
        Me.帮助HToolStripMenuItem.Name = "帮助HToolStripMenuItem"
        Me.帮助HToolStripMenuItem.Size = New System.Drawing.Size(61, 21)
        Me.帮助HToolStripMenuItem.Text = "帮助(&H)"
        '
        '在线帮助HToolStripMenuItem
        '
        Me.在线帮助HToolStripMenuItem.Image = My.Resources.Resources.help
        Me.在线帮助HToolStripMenuItem.Name = "在线帮助HToolStripMenuItem"
        Me.在线帮助HToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.在线帮助HToolStripMenuItem.Text = "在线帮助(&H)..."
        '
        '意见反馈GToolStripMenuItem
        '
        Me.意见反馈GToolStripMenuItem.Image = My.Resources.Resources.导入
        Me.意见反馈GToolStripMenuItem.Name = "意见反馈GToolStripMenuItem"
        Me.意见反馈GToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.意见反馈GToolStripMenuItem.Text = "意见反馈(&F)..."
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(147, 6)
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Image = My.Resources.Resources.browser
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(150, 22)
        Me.ToolStripMenuItem10.Text = "检查更新(&U)..."
        '
        'SoftRegRToolStripMenuItem
        '
        Me.SoftRegRToolStripMenuItem.Image = My.Resources.Resources.key
        Me.SoftRegRToolStripMenuItem.Name = "SoftRegRToolStripMenuItem"
        Me.SoftRegRToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.SoftRegRToolStripMenuItem.Text = "注册产品(&R)..."
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(147, 6)
        '
        '关于软件ToolStripMenuItem
        '
        Me.关于软件ToolStripMenuItem.Image = My.Resources.Resources.about
        Me.关于软件ToolStripMenuItem.Name = "关于软件ToolStripMenuItem"
        Me.关于软件ToolStripMenuItem.Size = New System.Drawing.Size(150, 22)
        Me.关于软件ToolStripMenuItem.Text = "关于软件(&A)..."
        '
        'ToolStrip1
        '
        Me.ToolStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.新建任务, Me.ToolStripSeparator1, Me.开始, Me.停止, Me.ToolStripSeparator5, Me.ToolStripButton1, Me.ToolStripButton2, Me.帮助ToolStripButton2, Me.ToolStripSeparator3, Me.隐藏ToolStripButton2, Me.ToolReg, Me.关闭软件ToolStripButton2, Me.ToolStripSeparator2, Me.ToolStripLabel1, Me.ToolStripComboBox1})
        Me.ToolStrip1.Location = New System.Drawing.Point(0, 25)
        Me.ToolStrip1.Name = "ToolStrip1"
        Me.ToolStrip1.Size = New System.Drawing.Size(1008, 25)
        Me.ToolStrip1.TabIndex = 1
        Me.ToolStrip1.Text = "ToolStrip1"
        '
        '新建任务
        '
        Me.新建任务.Image = My.Resources.Resources.icon_new
        Me.新建任务.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.新建任务.Name = "新建任务"
        Me.新建任务.Size = New System.Drawing.Size(52, 22)
        Me.新建任务.Text = "新建"
        Me.新建任务.ToolTipText = "新建任务"
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(6, 25)
        '
        '开始
        '
        Me.开始.Image = My.Resources.Resources.player_play
        Me.开始.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.开始.Name = "开始"
        Me.开始.Size = New System.Drawing.Size(52, 22)
        Me.开始.Text = "开始"
        '
        '停止
        '
        Me.停止.Image = My.Resources.Resources.player_stop
        Me.停止.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.停止.Name = "停止"
        Me.停止.Size = New System.Drawing.Size(52, 22)
        Me.停止.Text = "停止"
        '
        'ToolStripSeparator5
        '
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.ToolStripSeparator5.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripButton1
        '
        Me.ToolStripButton1.Image = My.Resources.Resources.选项
        Me.ToolStripButton1.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton1.Name = "ToolStripButton1"
        Me.ToolStripButton1.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton1.Text = "选项"
        '
        'ToolStripButton2
        '
        Me.ToolStripButton2.Image = My.Resources.Resources.browser
        Me.ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolStripButton2.Name = "ToolStripButton2"
        Me.ToolStripButton2.Size = New System.Drawing.Size(52, 22)
        Me.ToolStripButton2.Text = "更新"
        Me.ToolStripButton2.ToolTipText = "检查更新"
        '
        '帮助ToolStripButton2
        '
        Me.帮助ToolStripButton2.Image = My.Resources.Resources.help
        Me.帮助ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.帮助ToolStripButton2.Name = "帮助ToolStripButton2"
        Me.帮助ToolStripButton2.Size = New System.Drawing.Size(52, 22)
        Me.帮助ToolStripButton2.Text = "帮助"
        Me.帮助ToolStripButton2.ToolTipText = "在线帮助"
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(6, 25)
        '
        '隐藏ToolStripButton2
        '
        Me.隐藏ToolStripButton2.Image = My.Resources.Resources.folder_inbox
        Me.隐藏ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.隐藏ToolStripButton2.Name = "隐藏ToolStripButton2"
        Me.隐藏ToolStripButton2.Size = New System.Drawing.Size(52, 22)
        Me.隐藏ToolStripButton2.Text = "隐藏"
        Me.隐藏ToolStripButton2.ToolTipText = "隐藏界面"
        '
        'ToolReg
        '
        Me.ToolReg.Image = My.Resources.Resources.key
        Me.ToolReg.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.ToolReg.Name = "ToolReg"
        Me.ToolReg.Size = New System.Drawing.Size(52, 22)
        Me.ToolReg.Text = "注册"
        '
        '关闭软件ToolStripButton2
        '
        Me.关闭软件ToolStripButton2.Image = My.Resources.Resources._exit
        Me.关闭软件ToolStripButton2.ImageTransparentColor = System.Drawing.Color.Magenta
        Me.关闭软件ToolStripButton2.Name = "关闭软件ToolStripButton2"
        Me.关闭软件ToolStripButton2.Size = New System.Drawing.Size(52, 22)
        Me.关闭软件ToolStripButton2.Text = "关闭"
        Me.关闭软件ToolStripButton2.ToolTipText = "关闭软件"
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(6, 25)
        '
        'ToolStripLabel1
        '
        Me.ToolStripLabel1.Name = "ToolStripLabel1"
        Me.ToolStripLabel1.Size = New System.Drawing.Size(59, 22)
        Me.ToolStripLabel1.Text = "任务筛选:"
        '
        'ToolStripComboBox1
        '
        Me.ToolStripComboBox1.Items.AddRange(New Object() {"显示所有任务", "显示未完成任务", "显示已完成任务", "正在运行的任务"})
        Me.ToolStripComboBox1.Name = "ToolStripComboBox1"
        Me.ToolStripComboBox1.Size = New System.Drawing.Size(110, 25)
        Me.ToolStripComboBox1.Text = "显示所有任务"
        '
        'StatusStrip1
        '
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.TxtBar, Me.ToolStripStatusLabel1, Me.TxtBar99})
        Me.StatusStrip1.Location = New System.Drawing.Point(0, 707)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.Size = New System.Drawing.Size(1008, 22)
        Me.StatusStrip1.TabIndex = 2
        Me.StatusStrip1.Text = "StatusStrip1"
        '
        'TxtBar
        '
        Me.TxtBar.Name = "TxtBar"
        Me.TxtBar.Size = New System.Drawing.Size(889, 17)
        Me.TxtBar.Spring = True
        Me.TxtBar.Text = "就绪"
        Me.TxtBar.TextAlign = System.Drawing.ContentAlignment.MiddleLeft
        '
        'ToolStripStatusLabel1
        '
        Me.ToolStripStatusLabel1.Name = "ToolStripStatusLabel1"
        Me.ToolStripStatusLabel1.Size = New System.Drawing.Size(0, 17)
        '
        'TxtBar99
        '
        Me.TxtBar99.Name = "TxtBar99"
        Me.TxtBar99.Size = New System.Drawing.Size(104, 17)
        Me.TxtBar99.Text = "Dalvabex公司软件作品"
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 50)
        Me.SplitContainer1.Name = "SplitContainer1"
        Me.SplitContainer1.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.Lv_List)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.TabControl)
        Me.SplitContainer1.Size = New System.Drawing.Size(1008, 657)
        Me.SplitContainer1.SplitterDistance = 160
        Me.SplitContainer1.TabIndex = 3
        '
        'Lv_List
        '
        Me.Lv_List.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4, Me.ColumnHeader5, Me.ColumnHeader6, Me.采集公司介绍, Me.ColumnHeader1})
        Me.Lv_List.ContextMenuStrip = Me.CMS_Lv_List
        Me.Lv_List.Dock = System.Windows.Forms.DockStyle.Fill
        Me.Lv_List.FullRowSelect = True
        Me.Lv_List.GridLines = True
        Me.Lv_List.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.Lv_List.HideSelection = False
        Me.Lv_List.Location = New System.Drawing.Point(0, 0)
        Me.Lv_List.Name = "Lv_List"
        Me.Lv_List.Size = New System.Drawing.Size(1008, 160)
        Me.Lv_List.SmallImageList = Me.Img_Lv_List
        Me.Lv_List.TabIndex = 0
        Me.Lv_List.UseCompatibleStateImageBehavior = False
        Me.Lv_List.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "任务名称"
        Me.ColumnHeader2.Width = 180
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "采集总量"
        Me.ColumnHeader3.Width = 73
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "完成数量"
        Me.ColumnHeader4.Width = 72
        '
        'ColumnHeader5
        '
        Me.ColumnHeader5.Text = "进度"
        '
        'ColumnHeader6
        '
        Me.ColumnHeader6.Text = "用时"
        Me.ColumnHeader6.Width = 92
        '
        '采集公司介绍
        '
        Me.采集公司介绍.Text = "采集公司介绍"
        Me.采集公司介绍.Width = 87
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "备注"
        Me.ColumnHeader1.Width = 300
        '
        'CMS_Lv_List
        '
        Me.CMS_Lv_List.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看数据, Me.ToolStripMenuItem19, Me.开始GToolStripMenuItem, Me.停止SToolStripMenuItem, Me.标注任务状态ToolStripMenuItem, Me.ToolStripMenuItem20, Me.任务定时器ToolStripMenuItem, Me.ToolStripMenuItem2, Me.ToolStripMenuItem14, Me.ToolStripSeparator12, Me.ToolStripMenuItem17, Me.ToolStripMenuItem21, Me.填补会员注册时间ToolStripMenuItem, Me.ToolStripSeparator9, Me.显示全部任务AToolStripMenuItem, Me.只显示未完成任务ToolStripMenuItem, Me.只显示已完成任务BToolStripMenuItem, Me.ToolStripMenuItem18, Me.ToolStripSeparator11, Me.ToolStripMenuItem15, Me.ToolStripSeparator13, Me.删除任务DToolStripMenuItem1})
        Me.CMS_Lv_List.Name = "ContextMenuStrip1"
        Me.CMS_Lv_List.Size = New System.Drawing.Size(200, 360)
        '
        '查看数据
        '
        Me.查看数据.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.查看数据.Image = My.Resources.Resources.icon_search
        Me.查看数据.Name = "查看数据"
        Me.查看数据.Size = New System.Drawing.Size(199, 22)
        Me.查看数据.Text = "查看任务数据(&V)"
        '
        'ToolStripMenuItem19
        '
        Me.ToolStripMenuItem19.Name = "ToolStripMenuItem19"
        Me.ToolStripMenuItem19.Size = New System.Drawing.Size(196, 6)
        '
        '开始GToolStripMenuItem
        '
        Me.开始GToolStripMenuItem.Image = My.Resources.Resources.player_play
        Me.开始GToolStripMenuItem.Name = "开始GToolStripMenuItem"
        Me.开始GToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.开始GToolStripMenuItem.Text = "开始采集(&S)"
        '
        '停止SToolStripMenuItem
        '
        Me.停止SToolStripMenuItem.Image = My.Resources.Resources.player_stop
        Me.停止SToolStripMenuItem.Name = "停止SToolStripMenuItem"
        Me.停止SToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.停止SToolStripMenuItem.Text = "停止采集(&X)"
        '
        '标注任务状态ToolStripMenuItem
        '
        Me.标注任务状态ToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.修改任务为完成状态ToolStripMenuItem, Me.ToolStripMenuItem23, Me.修改任务为停止状态ToolStripMenuItem, Me.ToolStripSeparator14, Me.任务运行状态ToolStripMenuItem, Me.ToolStripSeparator15, Me.任务等待状态ToolStripMenuItem})
        Me.标注任务状态ToolStripMenuItem.Name = "标注任务状态ToolStripMenuItem"
        Me.标注任务状态ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.标注任务状态ToolStripMenuItem.Text = "手动修改任务状态"
        '
        '修改任务为完成状态ToolStripMenuItem
        '
        Me.修改任务为完成状态ToolStripMenuItem.Image = My.Resources.Resources.完成
        Me.修改任务为完成状态ToolStripMenuItem.Name = "修改任务为完成状态ToolStripMenuItem"
        Me.修改任务为完成状态ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.修改任务为完成状态ToolStripMenuItem.Text = "修改任务为完成状态"
        '
        'ToolStripMenuItem23
        '
        Me.ToolStripMenuItem23.Name = "ToolStripMenuItem23"
        Me.ToolStripMenuItem23.Size = New System.Drawing.Size(181, 6)
        '
        '修改任务为停止状态ToolStripMenuItem
        '
        Me.修改任务为停止状态ToolStripMenuItem.Image = My.Resources.Resources.等待
        Me.修改任务为停止状态ToolStripMenuItem.Name = "修改任务为停止状态ToolStripMenuItem"
        Me.修改任务为停止状态ToolStripMenuItem.ShowShortcutKeys = False
        Me.修改任务为停止状态ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.修改任务为停止状态ToolStripMenuItem.Text = "修改任务为等待状态"
        '
        'ToolStripSeparator14
        '
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripSeparator14.Size = New System.Drawing.Size(181, 6)
        '
        '任务运行状态ToolStripMenuItem
        '
        Me.任务运行状态ToolStripMenuItem.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.任务运行状态ToolStripMenuItem.Image = My.Resources.Resources.运行
        Me.任务运行状态ToolStripMenuItem.Name = "任务运行状态ToolStripMenuItem"
        Me.任务运行状态ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.任务运行状态ToolStripMenuItem.Text = "任务运行状态"
        '
        'ToolStripSeparator15
        '
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripSeparator15.Size = New System.Drawing.Size(181, 6)
        '
        '任务等待状态ToolStripMenuItem
        '
        Me.任务等待状态ToolStripMenuItem.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.任务等待状态ToolStripMenuItem.Image = My.Resources.Resources.删除
        Me.任务等待状态ToolStripMenuItem.Name = "任务等待状态ToolStripMenuItem"
        Me.任务等待状态ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.任务等待状态ToolStripMenuItem.Text = "任务出错状态"
        '
        'ToolStripMenuItem20
        '
        Me.ToolStripMenuItem20.Name = "ToolStripMenuItem20"
        Me.ToolStripMenuItem20.Size = New System.Drawing.Size(196, 6)
        '
        '任务定时器ToolStripMenuItem
        '
        Me.任务定时器ToolStripMenuItem.Image = My.Resources.Resources.karm
        Me.任务定时器ToolStripMenuItem.Name = "任务定时器ToolStripMenuItem"
        Me.任务定时器ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.任务定时器ToolStripMenuItem.Text = "任务定时器(&T)"
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(196, 6)
        '
        'ToolStripMenuItem14
        '
        Me.ToolStripMenuItem14.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem14.Image = My.Resources.Resources.email_go
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem14.Text = "填补会员邮箱(&E)"
        '
        'ToolStripSeparator12
        '
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripSeparator12.Size = New System.Drawing.Size(196, 6)
        Me.ToolStripSeparator12.Visible = False
        '
        'ToolStripMenuItem17
        '
        Me.ToolStripMenuItem17.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem17.Image = My.Resources.Resources.identity
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem17.Text = "填补诚信通认证日期(&T)"
        '
        'ToolStripMenuItem21
        '
        Me.ToolStripMenuItem21.Name = "ToolStripMenuItem21"
        Me.ToolStripMenuItem21.Size = New System.Drawing.Size(196, 6)
        Me.ToolStripMenuItem21.Visible = False
        '
        '填补会员注册时间ToolStripMenuItem
        '
        Me.填补会员注册时间ToolStripMenuItem.Font = New System.Drawing.Font("宋体", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.填补会员注册时间ToolStripMenuItem.ForeColor = System.Drawing.Color.Red
        Me.填补会员注册时间ToolStripMenuItem.Image = My.Resources.Resources.history
        Me.填补会员注册时间ToolStripMenuItem.Name = "填补会员注册时间ToolStripMenuItem"
        Me.填补会员注册时间ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.填补会员注册时间ToolStripMenuItem.Text = "填补会员注册时间(&R)"
        Me.填补会员注册时间ToolStripMenuItem.Visible = False
        '
        'ToolStripSeparator9
        '
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.ToolStripSeparator9.Size = New System.Drawing.Size(196, 6)
        '
        '显示全部任务AToolStripMenuItem
        '
        Me.显示全部任务AToolStripMenuItem.Image = My.Resources.Resources.ti_1250
        Me.显示全部任务AToolStripMenuItem.Name = "显示全部任务AToolStripMenuItem"
        Me.显示全部任务AToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.显示全部任务AToolStripMenuItem.Text = "显示全部任务(&A)"
        '
        '只显示未完成任务ToolStripMenuItem
        '
        Me.只显示未完成任务ToolStripMenuItem.Image = My.Resources.Resources.等待
        Me.只显示未完成任务ToolStripMenuItem.Name = "只显示未完成任务ToolStripMenuItem"
        Me.只显示未完成任务ToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.只显示未完成任务ToolStripMenuItem.Text = "显示未完成任务(&C)"
        '
        '只显示已完成任务BToolStripMenuItem
        '
        Me.只显示已完成任务BToolStripMenuItem.Image = My.Resources.Resources.完成
        Me.只显示已完成任务BToolStripMenuItem.Name = "只显示已完成任务BToolStripMenuItem"
        Me.只显示已完成任务BToolStripMenuItem.Size = New System.Drawing.Size(199, 22)
        Me.只显示已完成任务BToolStripMenuItem.Text = "显示已完成任务(&B)"
        '
        'ToolStripMenuItem18
        '
        Me.ToolStripMenuItem18.Image = My.Resources.Resources.运行
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem18.Text = "显示正在采集任务(D)"
        '
        'ToolStripSeparator11
        '
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.ToolStripSeparator11.Size = New System.Drawing.Size(196, 6)
        '
        'ToolStripMenuItem15
        '
        Me.ToolStripMenuItem15.ForeColor = System.Drawing.Color.Red
        Me.ToolStripMenuItem15.Image = My.Resources.Resources.page_refresh
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Size = New System.Drawing.Size(199, 22)
        Me.ToolStripMenuItem15.Text = "任务初始化(&R)"
        '
        'ToolStripSeparator13
        '
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripSeparator13.Size = New System.Drawing.Size(196, 6)
        '
        '删除任务DToolStripMenuItem1
        '
        Me.删除任务DToolStripMenuItem1.Image = My.Resources.Resources.page_delete
        Me.删除任务DToolStripMenuItem1.Name = "删除任务DToolStripMenuItem1"
        Me.删除任务DToolStripMenuItem1.Size = New System.Drawing.Size(199, 22)
        Me.删除任务DToolStripMenuItem1.Text = "删除选中任务(&D)"
        '
        'Img_Lv_List
        '
        Me.Img_Lv_List.ImageStream = CType(resources.GetObject("Img_Lv_List.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.Img_Lv_List.TransparentColor = System.Drawing.Color.Transparent
        Me.Img_Lv_List.Images.SetKeyName(0, "等待.png")
        Me.Img_Lv_List.Images.SetKeyName(1, "运行.png")
        Me.Img_Lv_List.Images.SetKeyName(2, "完成.png")
        Me.Img_Lv_List.Images.SetKeyName(3, "删除.png")
        Me.Img_Lv_List.Images.SetKeyName(4, "列表.png")
        Me.Img_Lv_List.Images.SetKeyName(5, "email_go.png")
        Me.Img_Lv_List.Images.SetKeyName(6, "emailok.png")
        '
        'TabControl
        '
        Me.TabControl.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TabControl.Appearance = System.Windows.Forms.TabAppearance.FlatButtons
        Me.TabControl.Controls.Add(Me.TabPage1)
        Me.TabControl.Location = New System.Drawing.Point(0, 0)
        Me.TabControl.Margin = New System.Windows.Forms.Padding(0)
        Me.TabControl.Name = "TabControl"
        Me.TabControl.SelectedIndex = 0
        Me.TabControl.Size = New System.Drawing.Size(1008, 493)
        Me.TabControl.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage1.Controls.Add(Me.WebBrowser1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Margin = New System.Windows.Forms.Padding(0)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(1000, 464)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "更新日志"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'WebBrowser1
        '
        Me.WebBrowser1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.WebBrowser1.IsWebBrowserContextMenuEnabled = False
        Me.WebBrowser1.Location = New System.Drawing.Point(0, 0)
        Me.WebBrowser1.MinimumSize = New System.Drawing.Size(20, 20)
        Me.WebBrowser1.Name = "WebBrowser1"
        Me.WebBrowser1.ScriptErrorsSuppressed = True
        Me.WebBrowser1.Size = New System.Drawing.Size(998, 462)
        Me.WebBrowser1.TabIndex = 0
        '
        'Notifyicon
        '
        Me.Notifyicon.ContextMenuStrip = Me.CMS_Notifyicon
        Me.Notifyicon.Icon = CType(resources.GetObject("Notifyicon.Icon"), System.Drawing.Icon)
        Me.Notifyicon.Text = "阿里巴巴会员信息采集软件 "
        '
        'CMS_Notifyicon
        '
        Me.CMS_Notifyicon.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.显示程序ToolStripMenuItem, Me.ToolStripSeparator6, Me.隐藏程序ToolStripMenuItem, Me.ToolStripSeparator7, Me.ToolStripMenuItem8})
        Me.CMS_Notifyicon.Name = "CMS_Notifyicon"
        Me.CMS_Notifyicon.Size = New System.Drawing.Size(150, 82)
        '
        '显示程序ToolStripMenuItem
        '
        Me.显示程序ToolStripMenuItem.Image = My.Resources.Resources.kopete
        Me.显示程序ToolStripMenuItem.Name = "显示程序ToolStripMenuItem"
        Me.显示程序ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.显示程序ToolStripMenuItem.Text = "显示界面(&V)..."
        '
        'ToolStripSeparator6
        '
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.ToolStripSeparator6.Size = New System.Drawing.Size(146, 6)
        '
        '隐藏程序ToolStripMenuItem
        '
        Me.隐藏程序ToolStripMenuItem.Image = My.Resources.Resources.folder_inbox
        Me.隐藏程序ToolStripMenuItem.Name = "隐藏程序ToolStripMenuItem"
        Me.隐藏程序ToolStripMenuItem.Size = New System.Drawing.Size(149, 22)
        Me.隐藏程序ToolStripMenuItem.Text = "隐藏界面(&H)"
        '
        'ToolStripSeparator7
        '
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.ToolStripSeparator7.Size = New System.Drawing.Size(146, 6)
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Image = My.Resources.Resources._exit
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(149, 22)
        Me.ToolStripMenuItem8.Text = "退 出(&X)..."
        '
        'Timer_TaskTime
        '
        Me.Timer_TaskTime.Interval = 1000
        '
        'Timer1
        '
        Me.Timer1.Enabled = True
        Me.Timer1.Interval = 1000
        '
        'Timer_Ckeck
        '
        Me.Timer_Ckeck.Enabled = True
        Me.Timer_Ckeck.Interval = 1000
        '
        'ToolStripMenuItem24
        '
        Me.ToolStripMenuItem24.Name = "ToolStripMenuItem24"
        Me.ToolStripMenuItem24.Size = New System.Drawing.Size(181, 6)
        '
        '显示采集列表页数据ToolStripMenuItem
        '
        Me.显示采集列表页数据ToolStripMenuItem.Checked = True
        Me.显示采集列表页数据ToolStripMenuItem.CheckState = System.Windows.Forms.CheckState.Checked
        Me.显示采集列表页数据ToolStripMenuItem.Name = "显示采集列表页数据ToolStripMenuItem"
        Me.显示采集列表页数据ToolStripMenuItem.Size = New System.Drawing.Size(184, 22)
        Me.显示采集列表页数据ToolStripMenuItem.Text = "显示采集列表页数据"
        '
        'FrmSetup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(1008, 729)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.ToolStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.Name = "FrmSetup"
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "阿里巴巴会员信息采集软件(中国站)"
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.ToolStrip1.ResumeLayout(False)
        Me.ToolStrip1.PerformLayout()
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.CMS_Lv_List.ResumeLayout(False)
        Me.TabControl.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.CMS_Notifyicon.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    Friend WithEvents 文件FToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 系统设置IToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 退出XToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStrip1 As System.Windows.Forms.ToolStrip
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents Lv_List As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader5 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader6 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 采集公司介绍 As System.Windows.Forms.ColumnHeader
    Friend WithEvents 新建任务 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 开始 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 停止 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 任务TToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 新建任务AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除任务DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 数据DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 在线帮助HToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 意见反馈GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents SoftRegRToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 关于软件ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TabControl As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents WebBrowser1 As System.Windows.Forms.WebBrowser
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents Img_Lv_List As System.Windows.Forms.ImageList
    Friend WithEvents TxtBar As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents 开始采集GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 停止采集SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Notifyicon As System.Windows.Forms.NotifyIcon
    Friend WithEvents ToolStripButton1 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 关闭软件ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 帮助ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示工具栏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示状态栏ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 显示任务列表ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Lv_List As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 开始GToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 停止SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除任务DToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents CMS_Notifyicon As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 显示程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 隐藏程序ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 隐藏ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripButton2 As System.Windows.Forms.ToolStripButton
    Friend WithEvents 查看数据 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ToolStripMenuItem12 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem13 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolReg As System.Windows.Forms.ToolStripButton
    Friend WithEvents 填补EMailToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem15 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem16 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 任务定时器ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 任务定时器ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_TaskTime As System.Windows.Forms.Timer
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents ToolStripMenuItem17 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 填补注册时间ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents Timer_Ckeck As System.Windows.Forms.Timer
    Friend WithEvents 只显示未完成任务ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 只显示已完成任务BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 显示全部任务AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripComboBox1 As System.Windows.Forms.ToolStripComboBox
    Friend WithEvents ToolStripSeparator5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripLabel1 As System.Windows.Forms.ToolStripLabel
    Friend WithEvents TxtBar99 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripMenuItem19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem20 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem21 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 填补会员注册时间ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 重新登录阿里巴巴网站EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem22 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 标注任务状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 修改任务为完成状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem23 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 修改任务为停止状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 任务运行状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 任务等待状态ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator17 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem24 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 显示采集列表页数据ToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
End Class
