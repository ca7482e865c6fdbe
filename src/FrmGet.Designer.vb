<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmGet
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
    '不要用代码编辑器修改它。
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmGet))
        Me.SplitContainer1 = New System.Windows.Forms.SplitContainer()
        Me.SplitContainer2 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.ListView1 = New System.Windows.Forms.ListView()
        Me.ColumnHeader1 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader2 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader3 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ColumnHeader4 = CType(New System.Windows.Forms.ColumnHeader(), System.Windows.Forms.ColumnHeader)
        Me.ContextMenuStrip1 = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripMenuItem6 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem7 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripSeparator()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.SplitContainer3 = New System.Windows.Forms.SplitContainer()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.CMS_DO = New System.Windows.Forms.ContextMenuStrip(Me.components)
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem4 = New System.Windows.Forms.ToolStripSeparator()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TimerRun = New System.Windows.Forms.Timer(Me.components)
        Me.TimerState = New System.Windows.Forms.Timer(Me.components)
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TimerGetInfo = New System.Windows.Forms.Timer(Me.components)
        Me.查看阿里会员网站WToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.重新加载数据DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.全选AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.修改状态EToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.等待采集AToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem8 = New System.Windows.Forms.ToolStripSeparator()
        Me.完成采集BToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem9 = New System.Windows.Forms.ToolStripSeparator()
        Me.采集出错CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.导出数据SToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关闭该任务CToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem2 = New System.Windows.Forms.ToolStripMenuItem()
        Me.数据导出OToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.快速输出至ExcelToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem3 = New System.Windows.Forms.ToolStripSeparator()
        Me.导出保存到ExcelOToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripMenuItem10 = New System.Windows.Forms.ToolStripSeparator()
        Me.高级导出功能MToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.删除选定DToolStripMenuItem = New System.Windows.Forms.ToolStripMenuItem()
        Me.关闭该任务 = New System.Windows.Forms.ToolStripMenuItem()
        Me.SplitContainer1.Panel1.SuspendLayout()
        Me.SplitContainer1.Panel2.SuspendLayout()
        Me.SplitContainer1.SuspendLayout()
        Me.SplitContainer2.Panel1.SuspendLayout()
        Me.SplitContainer2.Panel2.SuspendLayout()
        Me.SplitContainer2.SuspendLayout()
        Me.GroupBox1.SuspendLayout()
        Me.ContextMenuStrip1.SuspendLayout()
        Me.SplitContainer3.Panel1.SuspendLayout()
        Me.SplitContainer3.Panel2.SuspendLayout()
        Me.SplitContainer3.SuspendLayout()
        Me.GroupBox2.SuspendLayout()
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.CMS_DO.SuspendLayout()
        Me.SuspendLayout()
        '
        'SplitContainer1
        '
        Me.SplitContainer1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer1.FixedPanel = System.Windows.Forms.FixedPanel.Panel1
        Me.SplitContainer1.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer1.Name = "SplitContainer1"
        '
        'SplitContainer1.Panel1
        '
        Me.SplitContainer1.Panel1.Controls.Add(Me.SplitContainer2)
        '
        'SplitContainer1.Panel2
        '
        Me.SplitContainer1.Panel2.Controls.Add(Me.SplitContainer3)
        Me.SplitContainer1.Size = New System.Drawing.Size(760, 499)
        Me.SplitContainer1.SplitterDistance = 279
        Me.SplitContainer1.TabIndex = 0
        '
        'SplitContainer2
        '
        Me.SplitContainer2.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer2.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer2.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer2.Name = "SplitContainer2"
        Me.SplitContainer2.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer2.Panel1
        '
        Me.SplitContainer2.Panel1.Controls.Add(Me.GroupBox1)
        '
        'SplitContainer2.Panel2
        '
        Me.SplitContainer2.Panel2.Controls.Add(Me.TextBox2)
        Me.SplitContainer2.Size = New System.Drawing.Size(279, 499)
        Me.SplitContainer2.SplitterDistance = 418
        Me.SplitContainer2.TabIndex = 4
        '
        'GroupBox1
        '
        Me.GroupBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox1.Controls.Add(Me.ListView1)
        Me.GroupBox1.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(273, 416)
        Me.GroupBox1.TabIndex = 2
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "列表页数据显示区(已去重复)"
        '
        'ListView1
        '
        Me.ListView1.CheckBoxes = True
        Me.ListView1.Columns.AddRange(New System.Windows.Forms.ColumnHeader() {Me.ColumnHeader1, Me.ColumnHeader2, Me.ColumnHeader3, Me.ColumnHeader4})
        Me.ListView1.ContextMenuStrip = Me.ContextMenuStrip1
        Me.ListView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.ListView1.FullRowSelect = True
        Me.ListView1.GridLines = True
        Me.ListView1.HideSelection = False
        Me.ListView1.Location = New System.Drawing.Point(3, 17)
        Me.ListView1.Name = "ListView1"
        Me.ListView1.Size = New System.Drawing.Size(267, 396)
        Me.ListView1.SmallImageList = Me.ImageList1
        Me.ListView1.TabIndex = 1
        Me.ToolTip1.SetToolTip(Me.ListView1, "待采列表页数据")
        Me.ListView1.UseCompatibleStateImageBehavior = False
        Me.ListView1.View = System.Windows.Forms.View.Details
        '
        'ColumnHeader1
        '
        Me.ColumnHeader1.Text = "序号"
        '
        'ColumnHeader2
        '
        Me.ColumnHeader2.Text = "公司名称"
        Me.ColumnHeader2.Width = 150
        '
        'ColumnHeader3
        '
        Me.ColumnHeader3.Text = "旺旺号"
        Me.ColumnHeader3.Width = 100
        '
        'ColumnHeader4
        '
        Me.ColumnHeader4.Text = "阿里网址"
        Me.ColumnHeader4.Width = 160
        '
        'ContextMenuStrip1
        '
        Me.ContextMenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.查看阿里会员网站WToolStripMenuItem, Me.ToolStripMenuItem6, Me.重新加载数据DToolStripMenuItem, Me.ToolStripMenuItem7, Me.全选AToolStripMenuItem, Me.修改状态EToolStripMenuItem, Me.ToolStripSeparator3, Me.导出数据SToolStripMenuItem, Me.ToolStripMenuItem5, Me.关闭该任务CToolStripMenuItem})
        Me.ContextMenuStrip1.Name = "ContextMenuStrip1"
        Me.ContextMenuStrip1.Size = New System.Drawing.Size(193, 160)
        '
        'ToolStripMenuItem6
        '
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Size = New System.Drawing.Size(189, 6)
        '
        'ToolStripMenuItem7
        '
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Size = New System.Drawing.Size(189, 6)
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.ToolStripSeparator3.Size = New System.Drawing.Size(189, 6)
        '
        'ToolStripMenuItem5
        '
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Size = New System.Drawing.Size(189, 6)
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "等待.png")
        Me.ImageList1.Images.SetKeyName(1, "完成.png")
        Me.ImageList1.Images.SetKeyName(2, "删除.png")
        '
        'TextBox2
        '
        Me.TextBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox2.Location = New System.Drawing.Point(0, 3)
        Me.TextBox2.MaxLength = 350000
        Me.TextBox2.Multiline = True
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox2.Size = New System.Drawing.Size(279, 72)
        Me.TextBox2.TabIndex = 3
        Me.ToolTip1.SetToolTip(Me.TextBox2, "列表页数据提示信息")
        '
        'SplitContainer3
        '
        Me.SplitContainer3.Dock = System.Windows.Forms.DockStyle.Fill
        Me.SplitContainer3.FixedPanel = System.Windows.Forms.FixedPanel.Panel2
        Me.SplitContainer3.Location = New System.Drawing.Point(0, 0)
        Me.SplitContainer3.Name = "SplitContainer3"
        Me.SplitContainer3.Orientation = System.Windows.Forms.Orientation.Horizontal
        '
        'SplitContainer3.Panel1
        '
        Me.SplitContainer3.Panel1.Controls.Add(Me.GroupBox2)
        '
        'SplitContainer3.Panel2
        '
        Me.SplitContainer3.Panel2.Controls.Add(Me.TextBox1)
        Me.SplitContainer3.Size = New System.Drawing.Size(477, 499)
        Me.SplitContainer3.SplitterDistance = 418
        Me.SplitContainer3.TabIndex = 3
        '
        'GroupBox2
        '
        Me.GroupBox2.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.GroupBox2.Controls.Add(Me.DataGridView1)
        Me.GroupBox2.Location = New System.Drawing.Point(3, 3)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(471, 413)
        Me.GroupBox2.TabIndex = 3
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "详情数据显示区"
        '
        'DataGridView1
        '
        Me.DataGridView1.AllowUserToDeleteRows = False
        Me.DataGridView1.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.AutoSize
        Me.DataGridView1.ContextMenuStrip = Me.CMS_DO
        Me.DataGridView1.Dock = System.Windows.Forms.DockStyle.Fill
        Me.DataGridView1.Location = New System.Drawing.Point(3, 17)
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.ReadOnly = True
        Me.DataGridView1.RowHeadersVisible = False
        Me.DataGridView1.RowTemplate.Height = 23
        Me.DataGridView1.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        Me.DataGridView1.Size = New System.Drawing.Size(465, 393)
        Me.DataGridView1.TabIndex = 2
        Me.ToolTip1.SetToolTip(Me.DataGridView1, "已采集到的数据列表栏")
        '
        'CMS_DO
        '
        Me.CMS_DO.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripMenuItem1, Me.ToolStripSeparator2, Me.ToolStripMenuItem2, Me.ToolStripSeparator1, Me.数据导出OToolStripMenuItem, Me.ToolStripMenuItem4, Me.删除选定DToolStripMenuItem, Me.关闭该任务})
        Me.CMS_DO.Name = "CMS_DO"
        Me.CMS_DO.Size = New System.Drawing.Size(169, 132)
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.ToolStripSeparator2.Size = New System.Drawing.Size(165, 6)
        Me.ToolStripSeparator2.Visible = False
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.ToolStripSeparator1.Size = New System.Drawing.Size(165, 6)
        '
        'ToolStripMenuItem4
        '
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Size = New System.Drawing.Size(165, 6)
        '
        'TextBox1
        '
        Me.TextBox1.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
            Or System.Windows.Forms.AnchorStyles.Left) _
            Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.TextBox1.Location = New System.Drawing.Point(0, 3)
        Me.TextBox1.MaxLength = 350000
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.TextBox1.Size = New System.Drawing.Size(477, 71)
        Me.TextBox1.TabIndex = 0
        Me.ToolTip1.SetToolTip(Me.TextBox1, "实时采集状态提示栏")
        '
        'TimerRun
        '
        Me.TimerRun.Interval = 1000
        '
        'TimerGetInfo
        '
        Me.TimerGetInfo.Interval = 1000
        '
        '查看阿里会员网站WToolStripMenuItem
        '
        Me.查看阿里会员网站WToolStripMenuItem.Image = My.Resources.Resources.browser
        Me.查看阿里会员网站WToolStripMenuItem.Name = "查看阿里会员网站WToolStripMenuItem"
        Me.查看阿里会员网站WToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.查看阿里会员网站WToolStripMenuItem.Text = "查看阿里会员网站(&W)"
        '
        '重新加载数据DToolStripMenuItem
        '
        Me.重新加载数据DToolStripMenuItem.Image = My.Resources.Resources.page_refresh
        Me.重新加载数据DToolStripMenuItem.Name = "重新加载数据DToolStripMenuItem"
        Me.重新加载数据DToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.重新加载数据DToolStripMenuItem.Text = "重新加载数据(&D)"
        '
        '全选AToolStripMenuItem
        '
        Me.全选AToolStripMenuItem.Image = My.Resources.Resources.news_answer
        Me.全选AToolStripMenuItem.Name = "全选AToolStripMenuItem"
        Me.全选AToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.全选AToolStripMenuItem.Text = "全选(&A)"
        '
        '修改状态EToolStripMenuItem
        '
        Me.修改状态EToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.等待采集AToolStripMenuItem, Me.ToolStripMenuItem8, Me.完成采集BToolStripMenuItem, Me.ToolStripMenuItem9, Me.采集出错CToolStripMenuItem})
        Me.修改状态EToolStripMenuItem.Image = My.Resources.Resources.icon_edit
        Me.修改状态EToolStripMenuItem.Name = "修改状态EToolStripMenuItem"
        Me.修改状态EToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.修改状态EToolStripMenuItem.Text = "修改状态(&E)"
        '
        '等待采集AToolStripMenuItem
        '
        Me.等待采集AToolStripMenuItem.Image = My.Resources.Resources.等待
        Me.等待采集AToolStripMenuItem.Name = "等待采集AToolStripMenuItem"
        Me.等待采集AToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.等待采集AToolStripMenuItem.Text = "等待采集(&A)"
        '
        'ToolStripMenuItem8
        '
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Size = New System.Drawing.Size(177, 6)
        '
        '完成采集BToolStripMenuItem
        '
        Me.完成采集BToolStripMenuItem.Image = My.Resources.Resources.完成
        Me.完成采集BToolStripMenuItem.Name = "完成采集BToolStripMenuItem"
        Me.完成采集BToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.完成采集BToolStripMenuItem.Text = "完成采集(&B)"
        '
        'ToolStripMenuItem9
        '
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Size = New System.Drawing.Size(177, 6)
        '
        '采集出错CToolStripMenuItem
        '
        Me.采集出错CToolStripMenuItem.Image = My.Resources.Resources.删除
        Me.采集出错CToolStripMenuItem.Name = "采集出错CToolStripMenuItem"
        Me.采集出错CToolStripMenuItem.Size = New System.Drawing.Size(180, 22)
        Me.采集出错CToolStripMenuItem.Text = "采集出错(&C)"
        '
        '导出数据SToolStripMenuItem
        '
        Me.导出数据SToolStripMenuItem.Image = My.Resources.Resources.page_white_excel
        Me.导出数据SToolStripMenuItem.Name = "导出数据SToolStripMenuItem"
        Me.导出数据SToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.导出数据SToolStripMenuItem.Text = "导出保存数据(&S)"
        '
        '关闭该任务CToolStripMenuItem
        '
        Me.关闭该任务CToolStripMenuItem.Image = My.Resources.Resources.tab_remove
        Me.关闭该任务CToolStripMenuItem.Name = "关闭该任务CToolStripMenuItem"
        Me.关闭该任务CToolStripMenuItem.Size = New System.Drawing.Size(192, 22)
        Me.关闭该任务CToolStripMenuItem.Text = "关闭该任务(&C)"
        '
        'ToolStripMenuItem1
        '
        Me.ToolStripMenuItem1.Image = My.Resources.Resources.icon_search
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem1.Text = "查看内容(&V)..."
        '
        'ToolStripMenuItem2
        '
        Me.ToolStripMenuItem2.Image = My.Resources.Resources.guestbook
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Size = New System.Drawing.Size(168, 22)
        Me.ToolStripMenuItem2.Text = "查看来源网页(&W)"
        Me.ToolStripMenuItem2.Visible = False
        '
        '数据导出OToolStripMenuItem
        '
        Me.数据导出OToolStripMenuItem.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.快速输出至ExcelToolStripMenuItem, Me.ToolStripMenuItem3, Me.导出保存到ExcelOToolStripMenuItem, Me.ToolStripMenuItem10, Me.高级导出功能MToolStripMenuItem})
        Me.数据导出OToolStripMenuItem.Image = My.Resources.Resources.导出
        Me.数据导出OToolStripMenuItem.Name = "数据导出OToolStripMenuItem"
        Me.数据导出OToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.数据导出OToolStripMenuItem.Text = "导出数据(&O)"
        '
        '快速输出至ExcelToolStripMenuItem
        '
        Me.快速输出至ExcelToolStripMenuItem.Image = My.Resources.Resources.page_white_excel
        Me.快速输出至ExcelToolStripMenuItem.Name = "快速输出至ExcelToolStripMenuItem"
        Me.快速输出至ExcelToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.快速输出至ExcelToolStripMenuItem.Text = "快速输出至Excel（不带格式）(&E)"
        '
        'ToolStripMenuItem3
        '
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Size = New System.Drawing.Size(249, 6)
        '
        '导出保存到ExcelOToolStripMenuItem
        '
        Me.导出保存到ExcelOToolStripMenuItem.Font = New System.Drawing.Font("Microsoft YaHei UI", 9.0!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(134, Byte))
        Me.导出保存到ExcelOToolStripMenuItem.Image = My.Resources.Resources.page_white_excel
        Me.导出保存到ExcelOToolStripMenuItem.Name = "导出保存到ExcelOToolStripMenuItem"
        Me.导出保存到ExcelOToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.导出保存到ExcelOToolStripMenuItem.Text = "导出保存到Excel（带格式）(&O)"
        '
        'ToolStripMenuItem10
        '
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Size = New System.Drawing.Size(249, 6)
        '
        '高级导出功能MToolStripMenuItem
        '
        Me.高级导出功能MToolStripMenuItem.Name = "高级导出功能MToolStripMenuItem"
        Me.高级导出功能MToolStripMenuItem.Size = New System.Drawing.Size(252, 22)
        Me.高级导出功能MToolStripMenuItem.Text = "高级导出功能(&M)..."
        '
        '删除选定DToolStripMenuItem
        '
        Me.删除选定DToolStripMenuItem.Image = My.Resources.Resources.删除
        Me.删除选定DToolStripMenuItem.Name = "删除选定DToolStripMenuItem"
        Me.删除选定DToolStripMenuItem.Size = New System.Drawing.Size(168, 22)
        Me.删除选定DToolStripMenuItem.Text = "删除选定(&D)"
        '
        '关闭该任务
        '
        Me.关闭该任务.Image = My.Resources.Resources.tab_remove
        Me.关闭该任务.Name = "关闭该任务"
        Me.关闭该任务.Size = New System.Drawing.Size(168, 22)
        Me.关闭该任务.Text = "关闭该任务(&C)"
        '
        'FrmGet
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(760, 499)
        Me.Controls.Add(Me.SplitContainer1)
        Me.Name = "FrmGet"
        Me.Text = "FrmGet"
        Me.SplitContainer1.Panel1.ResumeLayout(False)
        Me.SplitContainer1.Panel2.ResumeLayout(False)
        Me.SplitContainer1.ResumeLayout(False)
        Me.SplitContainer2.Panel1.ResumeLayout(False)
        Me.SplitContainer2.Panel2.ResumeLayout(False)
        Me.SplitContainer2.Panel2.PerformLayout()
        Me.SplitContainer2.ResumeLayout(False)
        Me.GroupBox1.ResumeLayout(False)
        Me.ContextMenuStrip1.ResumeLayout(False)
        Me.SplitContainer3.Panel1.ResumeLayout(False)
        Me.SplitContainer3.Panel2.ResumeLayout(False)
        Me.SplitContainer3.Panel2.PerformLayout()
        Me.SplitContainer3.ResumeLayout(False)
        Me.GroupBox2.ResumeLayout(False)
        CType(Me.DataGridView1, System.ComponentModel.ISupportInitialize).EndInit()
        Me.CMS_DO.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents SplitContainer1 As System.Windows.Forms.SplitContainer
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TimerRun As System.Windows.Forms.Timer
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TimerState As System.Windows.Forms.Timer
    Friend WithEvents CMS_DO As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 数据导出OToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem4 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 删除选定DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 关闭该任务 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridView1 As System.Windows.Forms.DataGridView
    Friend WithEvents ToolStripMenuItem1 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 快速输出至ExcelToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 高级导出功能MToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ListView1 As System.Windows.Forms.ListView
    Friend WithEvents ColumnHeader1 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader2 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader3 As System.Windows.Forms.ColumnHeader
    Friend WithEvents ColumnHeader4 As System.Windows.Forms.ColumnHeader
    Friend WithEvents TextBox2 As System.Windows.Forms.TextBox
    Friend WithEvents SplitContainer2 As System.Windows.Forms.SplitContainer
    Friend WithEvents SplitContainer3 As System.Windows.Forms.SplitContainer
    Friend WithEvents ContextMenuStrip1 As System.Windows.Forms.ContextMenuStrip
    Friend WithEvents 导出数据SToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 关闭该任务CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TimerGetInfo As System.Windows.Forms.Timer
    Friend WithEvents 查看阿里会员网站WToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 重新加载数据DToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem7 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 修改状态EToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 等待采集AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem8 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 完成采集BToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem9 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 采集出错CToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents 导出保存到ExcelOToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem10 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents 全选AToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem

End Class
