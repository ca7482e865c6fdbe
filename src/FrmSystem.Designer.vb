<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class FrmSystem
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
        Me.Sys_txtProxyPort = New System.Windows.Forms.TextBox()
        Me.lblProxyPort = New System.Windows.Forms.Label()
        Me.Sys_txtDomain = New System.Windows.Forms.TextBox()
        Me.lblDomain = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Button3 = New System.Windows.Forms.Button()
        Me.GroupBox4 = New System.Windows.Forms.GroupBox()
        Me.Sys_Test_Url = New System.Windows.Forms.TextBox()
        Me.lblPassword = New System.Windows.Forms.Label()
        Me.lblUserName = New System.Windows.Forms.Label()
        Me.Sys_txtPassword = New System.Windows.Forms.TextBox()
        Me.Sys_txtUserName = New System.Windows.Forms.TextBox()
        Me.Sys_txtProxyAddress = New System.Windows.Forms.TextBox()
        Me.Sys_chkUseProxy = New System.Windows.Forms.CheckBox()
        Me.lblProxy = New System.Windows.Forms.Label()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Sys_RuningTaskNum = New System.Windows.Forms.NumericUpDown()
        Me.GroupBox1 = New System.Windows.Forms.GroupBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Sys_ReWebNum = New System.Windows.Forms.NumericUpDown()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Sys_TautologyNum = New System.Windows.Forms.NumericUpDown()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Sys_HttpTimeout = New System.Windows.Forms.NumericUpDown()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.GroupBox2 = New System.Windows.Forms.GroupBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.IFOpenAlibabaSiteURL = New System.Windows.Forms.CheckBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.DataListSearchMaxTimeInt = New System.Windows.Forms.NumericUpDown()
        Me.IFReNum = New System.Windows.Forms.CheckBox()
        Me.IFDelAlibabaUrl = New System.Windows.Forms.CheckBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Sys_SoftIcoTrue = New System.Windows.Forms.CheckBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Sys_DataNum = New System.Windows.Forms.NumericUpDown()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.GroupBox5 = New System.Windows.Forms.GroupBox()
        Me.Sys_Reptile_Name = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.GroupBox7 = New System.Windows.Forms.GroupBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.Sys_ReTime = New System.Windows.Forms.NumericUpDown()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Sys_JianGeTime = New System.Windows.Forms.NumericUpDown()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Sys_GetNum = New System.Windows.Forms.NumericUpDown()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.GroupBox6 = New System.Windows.Forms.GroupBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.GetEmailMaxTimeV = New System.Windows.Forms.NumericUpDown()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.Chb_IfShowPageList = New System.Windows.Forms.CheckBox()
        Me.GroupBox4.SuspendLayout()
        CType(Me.Sys_RuningTaskNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox1.SuspendLayout()
        CType(Me.Sys_ReWebNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_TautologyNum, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_HttpTimeout, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.GroupBox2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.GroupBox3.SuspendLayout()
        CType(Me.DataListSearchMaxTimeInt, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_DataNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.GroupBox5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.GroupBox7.SuspendLayout()
        CType(Me.Sys_ReTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_JianGeTime, System.ComponentModel.ISupportInitialize).BeginInit()
        CType(Me.Sys_GetNum, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage4.SuspendLayout()
        Me.GroupBox6.SuspendLayout()
        CType(Me.GetEmailMaxTimeV, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.SuspendLayout()
        '
        'Sys_txtProxyPort
        '
        Me.Sys_txtProxyPort.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_txtProxyPort.Enabled = False
        Me.Sys_txtProxyPort.Location = New System.Drawing.Point(252, 42)
        Me.Sys_txtProxyPort.Name = "Sys_txtProxyPort"
        Me.Sys_txtProxyPort.Size = New System.Drawing.Size(32, 21)
        Me.Sys_txtProxyPort.TabIndex = 42
        '
        'lblProxyPort
        '
        Me.lblProxyPort.AutoSize = True
        Me.lblProxyPort.Location = New System.Drawing.Point(207, 46)
        Me.lblProxyPort.Name = "lblProxyPort"
        Me.lblProxyPort.Size = New System.Drawing.Size(35, 12)
        Me.lblProxyPort.TabIndex = 41
        Me.lblProxyPort.Text = "端口:"
        '
        'Sys_txtDomain
        '
        Me.Sys_txtDomain.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_txtDomain.Enabled = False
        Me.Sys_txtDomain.Location = New System.Drawing.Point(83, 96)
        Me.Sys_txtDomain.Name = "Sys_txtDomain"
        Me.Sys_txtDomain.Size = New System.Drawing.Size(201, 21)
        Me.Sys_txtDomain.TabIndex = 40
        '
        'lblDomain
        '
        Me.lblDomain.AutoSize = True
        Me.lblDomain.Location = New System.Drawing.Point(57, 100)
        Me.lblDomain.Name = "lblDomain"
        Me.lblDomain.Size = New System.Drawing.Size(23, 12)
        Me.lblDomain.TabIndex = 39
        Me.lblDomain.Text = "域:"
        '
        'Label8
        '
        Me.Label8.AutoSize = True
        Me.Label8.Location = New System.Drawing.Point(9, 127)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(89, 12)
        Me.Label8.TabIndex = 43
        Me.Label8.Text = "测试代理服务器"
        '
        'Button3
        '
        Me.Button3.Enabled = False
        Me.Button3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        Me.Button3.Location = New System.Drawing.Point(248, 148)
        Me.Button3.Name = "Button3"
        Me.Button3.Size = New System.Drawing.Size(57, 21)
        Me.Button3.TabIndex = 45
        Me.Button3.Text = "测试(&T)"
        Me.Button3.UseVisualStyleBackColor = True
        '
        'GroupBox4
        '
        Me.GroupBox4.Controls.Add(Me.Button3)
        Me.GroupBox4.Controls.Add(Me.Sys_Test_Url)
        Me.GroupBox4.Controls.Add(Me.Label8)
        Me.GroupBox4.Controls.Add(Me.Sys_txtProxyPort)
        Me.GroupBox4.Controls.Add(Me.lblProxyPort)
        Me.GroupBox4.Controls.Add(Me.Sys_txtDomain)
        Me.GroupBox4.Controls.Add(Me.lblDomain)
        Me.GroupBox4.Controls.Add(Me.lblPassword)
        Me.GroupBox4.Controls.Add(Me.lblUserName)
        Me.GroupBox4.Controls.Add(Me.Sys_txtPassword)
        Me.GroupBox4.Controls.Add(Me.Sys_txtUserName)
        Me.GroupBox4.Controls.Add(Me.Sys_txtProxyAddress)
        Me.GroupBox4.Controls.Add(Me.Sys_chkUseProxy)
        Me.GroupBox4.Controls.Add(Me.lblProxy)
        Me.GroupBox4.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox4.Name = "GroupBox4"
        Me.GroupBox4.Size = New System.Drawing.Size(332, 178)
        Me.GroupBox4.TabIndex = 43
        Me.GroupBox4.TabStop = False
        Me.GroupBox4.Text = "代理服务器设置"
        '
        'Sys_Test_Url
        '
        Me.Sys_Test_Url.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_Test_Url.Enabled = False
        Me.Sys_Test_Url.Location = New System.Drawing.Point(11, 148)
        Me.Sys_Test_Url.Name = "Sys_Test_Url"
        Me.Sys_Test_Url.Size = New System.Drawing.Size(231, 21)
        Me.Sys_Test_Url.TabIndex = 44
        '
        'lblPassword
        '
        Me.lblPassword.AutoSize = True
        Me.lblPassword.Location = New System.Drawing.Point(166, 73)
        Me.lblPassword.Name = "lblPassword"
        Me.lblPassword.Size = New System.Drawing.Size(35, 12)
        Me.lblPassword.TabIndex = 38
        Me.lblPassword.Text = "密码:"
        '
        'lblUserName
        '
        Me.lblUserName.AutoSize = True
        Me.lblUserName.Location = New System.Drawing.Point(33, 73)
        Me.lblUserName.Name = "lblUserName"
        Me.lblUserName.Size = New System.Drawing.Size(47, 12)
        Me.lblUserName.TabIndex = 37
        Me.lblUserName.Text = "用户名:"
        '
        'Sys_txtPassword
        '
        Me.Sys_txtPassword.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_txtPassword.Enabled = False
        Me.Sys_txtPassword.Location = New System.Drawing.Point(207, 69)
        Me.Sys_txtPassword.Name = "Sys_txtPassword"
        Me.Sys_txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.Sys_txtPassword.Size = New System.Drawing.Size(77, 21)
        Me.Sys_txtPassword.TabIndex = 36
        '
        'Sys_txtUserName
        '
        Me.Sys_txtUserName.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_txtUserName.Enabled = False
        Me.Sys_txtUserName.Location = New System.Drawing.Point(83, 69)
        Me.Sys_txtUserName.Name = "Sys_txtUserName"
        Me.Sys_txtUserName.Size = New System.Drawing.Size(77, 21)
        Me.Sys_txtUserName.TabIndex = 35
        '
        'Sys_txtProxyAddress
        '
        Me.Sys_txtProxyAddress.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_txtProxyAddress.Enabled = False
        Me.Sys_txtProxyAddress.Location = New System.Drawing.Point(83, 42)
        Me.Sys_txtProxyAddress.Name = "Sys_txtProxyAddress"
        Me.Sys_txtProxyAddress.Size = New System.Drawing.Size(118, 21)
        Me.Sys_txtProxyAddress.TabIndex = 34
        '
        'Sys_chkUseProxy
        '
        Me.Sys_chkUseProxy.Location = New System.Drawing.Point(83, 15)
        Me.Sys_chkUseProxy.Name = "Sys_chkUseProxy"
        Me.Sys_chkUseProxy.Size = New System.Drawing.Size(96, 24)
        Me.Sys_chkUseProxy.TabIndex = 33
        Me.Sys_chkUseProxy.Text = "使用代理"
        '
        'lblProxy
        '
        Me.lblProxy.AutoSize = True
        Me.lblProxy.Location = New System.Drawing.Point(9, 46)
        Me.lblProxy.Name = "lblProxy"
        Me.lblProxy.Size = New System.Drawing.Size(71, 12)
        Me.lblProxy.TabIndex = 32
        Me.lblProxy.Text = "代理服务器:"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(204, 359)
        Me.Button2.Name = "Button2"
        Me.Button2.Size = New System.Drawing.Size(75, 23)
        Me.Button2.TabIndex = 5
        Me.Button2.Text = "确定(&O)"
        Me.Button2.UseVisualStyleBackColor = True
        '
        'Button1
        '
        Me.Button1.Location = New System.Drawing.Point(285, 359)
        Me.Button1.Name = "Button1"
        Me.Button1.Size = New System.Drawing.Size(75, 23)
        Me.Button1.TabIndex = 4
        Me.Button1.Text = "取消(&C)"
        Me.Button1.UseVisualStyleBackColor = True
        '
        'Label6
        '
        Me.Label6.AutoSize = True
        Me.Label6.Location = New System.Drawing.Point(180, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(131, 12)
        Me.Label6.TabIndex = 3
        Me.Label6.Text = "个任务(""0""表示不限止)"
        '
        'Sys_RuningTaskNum
        '
        Me.Sys_RuningTaskNum.Location = New System.Drawing.Point(123, 20)
        Me.Sys_RuningTaskNum.Name = "Sys_RuningTaskNum"
        Me.Sys_RuningTaskNum.Size = New System.Drawing.Size(51, 21)
        Me.Sys_RuningTaskNum.TabIndex = 2
        '
        'GroupBox1
        '
        Me.GroupBox1.Controls.Add(Me.Label4)
        Me.GroupBox1.Controls.Add(Me.Sys_ReWebNum)
        Me.GroupBox1.Controls.Add(Me.Label3)
        Me.GroupBox1.Controls.Add(Me.Sys_TautologyNum)
        Me.GroupBox1.Controls.Add(Me.Label2)
        Me.GroupBox1.Controls.Add(Me.Sys_HttpTimeout)
        Me.GroupBox1.Controls.Add(Me.Label1)
        Me.GroupBox1.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox1.Name = "GroupBox1"
        Me.GroupBox1.Size = New System.Drawing.Size(331, 82)
        Me.GroupBox1.TabIndex = 0
        Me.GroupBox1.TabStop = False
        Me.GroupBox1.Text = "网页访问设置"
        '
        'Label4
        '
        Me.Label4.AutoSize = True
        Me.Label4.Location = New System.Drawing.Point(180, 56)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(137, 12)
        Me.Label4.TabIndex = 6
        Me.Label4.Text = "个网址失败后终止该任务"
        '
        'Sys_ReWebNum
        '
        Me.Sys_ReWebNum.Location = New System.Drawing.Point(123, 51)
        Me.Sys_ReWebNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Sys_ReWebNum.Name = "Sys_ReWebNum"
        Me.Sys_ReWebNum.ReadOnly = True
        Me.Sys_ReWebNum.Size = New System.Drawing.Size(51, 21)
        Me.Sys_ReWebNum.TabIndex = 5
        Me.Sys_ReWebNum.Value = New Decimal(New Integer() {10, 0, 0, 0})
        '
        'Label3
        '
        Me.Label3.AutoSize = True
        Me.Label3.Location = New System.Drawing.Point(16, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(101, 12)
        Me.Label3.TabIndex = 4
        Me.Label3.Text = "每个任务连续访问"
        '
        'Sys_TautologyNum
        '
        Me.Sys_TautologyNum.Location = New System.Drawing.Point(263, 24)
        Me.Sys_TautologyNum.Name = "Sys_TautologyNum"
        Me.Sys_TautologyNum.ReadOnly = True
        Me.Sys_TautologyNum.Size = New System.Drawing.Size(51, 21)
        Me.Sys_TautologyNum.TabIndex = 3
        Me.Sys_TautologyNum.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label2
        '
        Me.Label2.AutoSize = True
        Me.Label2.Location = New System.Drawing.Point(180, 28)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(77, 12)
        Me.Label2.TabIndex = 2
        Me.Label2.Text = "允许重试次数"
        '
        'Sys_HttpTimeout
        '
        Me.Sys_HttpTimeout.Location = New System.Drawing.Point(99, 24)
        Me.Sys_HttpTimeout.Maximum = New Decimal(New Integer() {300, 0, 0, 0})
        Me.Sys_HttpTimeout.Minimum = New Decimal(New Integer() {50, 0, 0, 0})
        Me.Sys_HttpTimeout.Name = "Sys_HttpTimeout"
        Me.Sys_HttpTimeout.Size = New System.Drawing.Size(51, 21)
        Me.Sys_HttpTimeout.TabIndex = 1
        Me.Sys_HttpTimeout.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label1
        '
        Me.Label1.AutoSize = True
        Me.Label1.Location = New System.Drawing.Point(16, 28)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(77, 12)
        Me.Label1.TabIndex = 0
        Me.Label1.Text = "访问超时(秒)"
        '
        'Label5
        '
        Me.Label5.AutoSize = True
        Me.Label5.Location = New System.Drawing.Point(16, 24)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(101, 12)
        Me.Label5.TabIndex = 0
        Me.Label5.Text = "最多可以同时运行"
        '
        'GroupBox2
        '
        Me.GroupBox2.Controls.Add(Me.Label6)
        Me.GroupBox2.Controls.Add(Me.Sys_RuningTaskNum)
        Me.GroupBox2.Controls.Add(Me.Label5)
        Me.GroupBox2.Location = New System.Drawing.Point(6, 112)
        Me.GroupBox2.Name = "GroupBox2"
        Me.GroupBox2.Size = New System.Drawing.Size(331, 62)
        Me.GroupBox2.TabIndex = 1
        Me.GroupBox2.TabStop = False
        Me.GroupBox2.Text = "任务调度设置"
        Me.GroupBox2.Visible = False
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.GroupBox3)
        Me.TabPage1.Controls.Add(Me.GroupBox2)
        Me.TabPage1.Controls.Add(Me.GroupBox1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 26)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage1.Size = New System.Drawing.Size(344, 311)
        Me.TabPage1.TabIndex = 0
        Me.TabPage1.Text = "常规选项"
        Me.TabPage1.UseVisualStyleBackColor = True
        '
        'GroupBox3
        '
        Me.GroupBox3.Controls.Add(Me.Chb_IfShowPageList)
        Me.GroupBox3.Controls.Add(Me.IFOpenAlibabaSiteURL)
        Me.GroupBox3.Controls.Add(Me.Label20)
        Me.GroupBox3.Controls.Add(Me.DataListSearchMaxTimeInt)
        Me.GroupBox3.Controls.Add(Me.IFReNum)
        Me.GroupBox3.Controls.Add(Me.IFDelAlibabaUrl)
        Me.GroupBox3.Controls.Add(Me.Label9)
        Me.GroupBox3.Controls.Add(Me.Sys_SoftIcoTrue)
        Me.GroupBox3.Controls.Add(Me.Label10)
        Me.GroupBox3.Controls.Add(Me.Sys_DataNum)
        Me.GroupBox3.Location = New System.Drawing.Point(6, 94)
        Me.GroupBox3.Name = "GroupBox3"
        Me.GroupBox3.Size = New System.Drawing.Size(331, 211)
        Me.GroupBox3.TabIndex = 2
        Me.GroupBox3.TabStop = False
        Me.GroupBox3.Text = "全局设置"
        '
        'IFOpenAlibabaSiteURL
        '
        Me.IFOpenAlibabaSiteURL.AutoSize = True
        Me.IFOpenAlibabaSiteURL.ForeColor = System.Drawing.Color.Red
        Me.IFOpenAlibabaSiteURL.Location = New System.Drawing.Point(18, 169)
        Me.IFOpenAlibabaSiteURL.Name = "IFOpenAlibabaSiteURL"
        Me.IFOpenAlibabaSiteURL.Size = New System.Drawing.Size(276, 16)
        Me.IFOpenAlibabaSiteURL.TabIndex = 6
        Me.IFOpenAlibabaSiteURL.Text = "新建任务时直接打开阿里巴巴网站查询建立任务"
        Me.IFOpenAlibabaSiteURL.UseVisualStyleBackColor = True
        Me.IFOpenAlibabaSiteURL.Visible = False
        '
        'Label20
        '
        Me.Label20.AutoSize = True
        Me.Label20.Location = New System.Drawing.Point(16, 121)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(227, 12)
        Me.Label20.TabIndex = 5
        Me.Label20.Text = "填补会员注册时间 每个会员最大用时(秒)"
        '
        'DataListSearchMaxTimeInt
        '
        Me.DataListSearchMaxTimeInt.Location = New System.Drawing.Point(249, 116)
        Me.DataListSearchMaxTimeInt.Maximum = New Decimal(New Integer() {120, 0, 0, 0})
        Me.DataListSearchMaxTimeInt.Minimum = New Decimal(New Integer() {5, 0, 0, 0})
        Me.DataListSearchMaxTimeInt.Name = "DataListSearchMaxTimeInt"
        Me.DataListSearchMaxTimeInt.Size = New System.Drawing.Size(61, 21)
        Me.DataListSearchMaxTimeInt.TabIndex = 4
        Me.DataListSearchMaxTimeInt.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'IFReNum
        '
        Me.IFReNum.AutoSize = True
        Me.IFReNum.Location = New System.Drawing.Point(18, 99)
        Me.IFReNum.Name = "IFReNum"
        Me.IFReNum.Size = New System.Drawing.Size(204, 16)
        Me.IFReNum.TabIndex = 3
        Me.IFReNum.Text = "启用自动修正电话、传真号码功能"
        Me.IFReNum.UseVisualStyleBackColor = True
        '
        'IFDelAlibabaUrl
        '
        Me.IFDelAlibabaUrl.AutoSize = True
        Me.IFDelAlibabaUrl.Location = New System.Drawing.Point(18, 77)
        Me.IFDelAlibabaUrl.Name = "IFDelAlibabaUrl"
        Me.IFDelAlibabaUrl.Size = New System.Drawing.Size(348, 16)
        Me.IFDelAlibabaUrl.TabIndex = 0
        Me.IFDelAlibabaUrl.Text = "去除会员网址中的阿里二级域名(*.1688.com;*.alibaba.com)"
        Me.IFDelAlibabaUrl.UseVisualStyleBackColor = True
        '
        'Label9
        '
        Me.Label9.AutoSize = True
        Me.Label9.Location = New System.Drawing.Point(143, 51)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(185, 12)
        Me.Label9.TabIndex = 2
        Me.Label9.Text = "条数据后自动清空列表(提高效率)"
        '
        'Sys_SoftIcoTrue
        '
        Me.Sys_SoftIcoTrue.AutoSize = True
        Me.Sys_SoftIcoTrue.Location = New System.Drawing.Point(18, 25)
        Me.Sys_SoftIcoTrue.Name = "Sys_SoftIcoTrue"
        Me.Sys_SoftIcoTrue.Size = New System.Drawing.Size(264, 16)
        Me.Sys_SoftIcoTrue.TabIndex = 0
        Me.Sys_SoftIcoTrue.Text = "软件最小化后显示在系统托盘区(屏幕右下角)"
        Me.Sys_SoftIcoTrue.UseVisualStyleBackColor = True
        '
        'Label10
        '
        Me.Label10.AutoSize = True
        Me.Label10.Location = New System.Drawing.Point(16, 51)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(65, 12)
        Me.Label10.TabIndex = 0
        Me.Label10.Text = "程序每显示"
        '
        'Sys_DataNum
        '
        Me.Sys_DataNum.Location = New System.Drawing.Point(84, 47)
        Me.Sys_DataNum.Maximum = New Decimal(New Integer() {10000, 0, 0, 0})
        Me.Sys_DataNum.Name = "Sys_DataNum"
        Me.Sys_DataNum.Size = New System.Drawing.Size(55, 21)
        Me.Sys_DataNum.TabIndex = 1
        Me.Sys_DataNum.Value = New Decimal(New Integer() {500, 0, 0, 0})
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.ItemSize = New System.Drawing.Size(60, 22)
        Me.TabControl1.Location = New System.Drawing.Point(12, 12)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(352, 341)
        Me.TabControl1.TabIndex = 3
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.GroupBox5)
        Me.TabPage2.Controls.Add(Me.GroupBox4)
        Me.TabPage2.Location = New System.Drawing.Point(4, 26)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage2.Size = New System.Drawing.Size(344, 311)
        Me.TabPage2.TabIndex = 1
        Me.TabPage2.Text = "连接设置"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'GroupBox5
        '
        Me.GroupBox5.Controls.Add(Me.Sys_Reptile_Name)
        Me.GroupBox5.Controls.Add(Me.Label7)
        Me.GroupBox5.Location = New System.Drawing.Point(6, 190)
        Me.GroupBox5.Name = "GroupBox5"
        Me.GroupBox5.Size = New System.Drawing.Size(332, 63)
        Me.GroupBox5.TabIndex = 44
        Me.GroupBox5.TabStop = False
        Me.GroupBox5.Text = "爬虫设置"
        '
        'Sys_Reptile_Name
        '
        Me.Sys_Reptile_Name.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Sys_Reptile_Name.Enabled = False
        Me.Sys_Reptile_Name.Location = New System.Drawing.Point(74, 28)
        Me.Sys_Reptile_Name.Name = "Sys_Reptile_Name"
        Me.Sys_Reptile_Name.Size = New System.Drawing.Size(242, 21)
        Me.Sys_Reptile_Name.TabIndex = 1
        Me.Sys_Reptile_Name.Text = "Mozilla/4.0 (compatible; MSIE 6.0; Windows NT 5.2; SV1; Maxthon; .NET CLR 1.1.432" & _
            "2; .NET CLR 2.0.50727)"
        '
        'Label7
        '
        Me.Label7.AutoSize = True
        Me.Label7.Location = New System.Drawing.Point(9, 32)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(59, 12)
        Me.Label7.TabIndex = 0
        Me.Label7.Text = "爬虫名称:"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.GroupBox7)
        Me.TabPage3.Location = New System.Drawing.Point(4, 26)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage3.Size = New System.Drawing.Size(344, 311)
        Me.TabPage3.TabIndex = 2
        Me.TabPage3.Text = "时间间隔"
        Me.TabPage3.UseVisualStyleBackColor = True
        '
        'GroupBox7
        '
        Me.GroupBox7.Controls.Add(Me.Label11)
        Me.GroupBox7.Controls.Add(Me.Sys_ReTime)
        Me.GroupBox7.Controls.Add(Me.Label12)
        Me.GroupBox7.Controls.Add(Me.Sys_JianGeTime)
        Me.GroupBox7.Controls.Add(Me.Label13)
        Me.GroupBox7.Controls.Add(Me.Label14)
        Me.GroupBox7.Controls.Add(Me.Sys_GetNum)
        Me.GroupBox7.Controls.Add(Me.Label15)
        Me.GroupBox7.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox7.Name = "GroupBox7"
        Me.GroupBox7.Size = New System.Drawing.Size(332, 299)
        Me.GroupBox7.TabIndex = 25
        Me.GroupBox7.TabStop = False
        Me.GroupBox7.Text = "时间间隔设置"
        '
        'Label11
        '
        Me.Label11.AutoSize = True
        Me.Label11.Location = New System.Drawing.Point(215, 60)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(53, 12)
        Me.Label11.TabIndex = 11
        Me.Label11.Text = "次后停止"
        '
        'Sys_ReTime
        '
        Me.Sys_ReTime.Location = New System.Drawing.Point(160, 55)
        Me.Sys_ReTime.Maximum = New Decimal(New Integer() {99999, 0, 0, 0})
        Me.Sys_ReTime.Name = "Sys_ReTime"
        Me.Sys_ReTime.ReadOnly = True
        Me.Sys_ReTime.Size = New System.Drawing.Size(49, 21)
        Me.Sys_ReTime.TabIndex = 10
        Me.Sys_ReTime.Value = New Decimal(New Integer() {3, 0, 0, 0})
        '
        'Label12
        '
        Me.Label12.AutoSize = True
        Me.Label12.Location = New System.Drawing.Point(13, 60)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(143, 12)
        Me.Label12.TabIndex = 9
        Me.Label12.Text = "耗时2分钟无反应自动重试"
        '
        'Sys_JianGeTime
        '
        Me.Sys_JianGeTime.Location = New System.Drawing.Point(189, 25)
        Me.Sys_JianGeTime.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.Sys_JianGeTime.Name = "Sys_JianGeTime"
        Me.Sys_JianGeTime.Size = New System.Drawing.Size(43, 21)
        Me.Sys_JianGeTime.TabIndex = 1
        Me.Sys_JianGeTime.Value = New Decimal(New Integer() {70, 0, 0, 0})
        '
        'Label13
        '
        Me.Label13.AutoSize = True
        Me.Label13.Location = New System.Drawing.Point(106, 29)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(77, 12)
        Me.Label13.TabIndex = 8
        Me.Label13.Text = "个页面后暂停"
        '
        'Label14
        '
        Me.Label14.AutoSize = True
        Me.Label14.Location = New System.Drawing.Point(14, 29)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(29, 12)
        Me.Label14.TabIndex = 6
        Me.Label14.Text = "采集"
        '
        'Sys_GetNum
        '
        Me.Sys_GetNum.Location = New System.Drawing.Point(45, 25)
        Me.Sys_GetNum.Maximum = New Decimal(New Integer() {100000, 0, 0, 0})
        Me.Sys_GetNum.Minimum = New Decimal(New Integer() {1, 0, 0, 0})
        Me.Sys_GetNum.Name = "Sys_GetNum"
        Me.Sys_GetNum.Size = New System.Drawing.Size(55, 21)
        Me.Sys_GetNum.TabIndex = 7
        Me.Sys_GetNum.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'Label15
        '
        Me.Label15.AutoSize = True
        Me.Label15.Location = New System.Drawing.Point(238, 29)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(17, 12)
        Me.Label15.TabIndex = 4
        Me.Label15.Text = "秒"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.GroupBox6)
        Me.TabPage4.Location = New System.Drawing.Point(4, 26)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Padding = New System.Windows.Forms.Padding(3)
        Me.TabPage4.Size = New System.Drawing.Size(344, 311)
        Me.TabPage4.TabIndex = 3
        Me.TabPage4.Text = "邮箱填补设置"
        Me.TabPage4.UseVisualStyleBackColor = True
        '
        'GroupBox6
        '
        Me.GroupBox6.Controls.Add(Me.Label19)
        Me.GroupBox6.Controls.Add(Me.Label18)
        Me.GroupBox6.Controls.Add(Me.GetEmailMaxTimeV)
        Me.GroupBox6.Controls.Add(Me.Label16)
        Me.GroupBox6.Controls.Add(Me.Label17)
        Me.GroupBox6.Controls.Add(Me.TextBox1)
        Me.GroupBox6.Location = New System.Drawing.Point(6, 6)
        Me.GroupBox6.Name = "GroupBox6"
        Me.GroupBox6.Size = New System.Drawing.Size(332, 299)
        Me.GroupBox6.TabIndex = 2
        Me.GroupBox6.TabStop = False
        Me.GroupBox6.Text = "网址过滤功能（包括以下内容的网址将直接跳过搜索）"
        '
        'Label19
        '
        Me.Label19.AutoSize = True
        Me.Label19.ForeColor = System.Drawing.SystemColors.AppWorkspace
        Me.Label19.Location = New System.Drawing.Point(-3, 284)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(329, 12)
        Me.Label19.TabIndex = 5
        Me.Label19.Text = "(达到最大用时仍未填补到邮箱的会自动跳过继续下一个会员)"
        '
        'Label18
        '
        Me.Label18.AutoSize = True
        Me.Label18.Location = New System.Drawing.Point(240, 262)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(17, 12)
        Me.Label18.TabIndex = 4
        Me.Label18.Text = "秒"
        '
        'GetEmailMaxTimeV
        '
        Me.GetEmailMaxTimeV.Location = New System.Drawing.Point(173, 257)
        Me.GetEmailMaxTimeV.Maximum = New Decimal(New Integer() {1000, 0, 0, 0})
        Me.GetEmailMaxTimeV.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.GetEmailMaxTimeV.Name = "GetEmailMaxTimeV"
        Me.GetEmailMaxTimeV.Size = New System.Drawing.Size(61, 21)
        Me.GetEmailMaxTimeV.TabIndex = 1
        Me.GetEmailMaxTimeV.Value = New Decimal(New Integer() {60, 0, 0, 0})
        '
        'Label16
        '
        Me.Label16.AutoSize = True
        Me.Label16.ForeColor = System.Drawing.Color.Red
        Me.Label16.Location = New System.Drawing.Point(2, 242)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(161, 12)
        Me.Label16.TabIndex = 3
        Me.Label16.Text = "注：每行一个，以回车符隔开"
        '
        'Label17
        '
        Me.Label17.AutoSize = True
        Me.Label17.Location = New System.Drawing.Point(6, 262)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(161, 12)
        Me.Label17.TabIndex = 0
        Me.Label17.Text = "每个会员填补邮箱最大用时："
        '
        'TextBox1
        '
        Me.TextBox1.Location = New System.Drawing.Point(6, 20)
        Me.TextBox1.Multiline = True
        Me.TextBox1.Name = "TextBox1"
        Me.TextBox1.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.TextBox1.Size = New System.Drawing.Size(320, 219)
        Me.TextBox1.TabIndex = 0
        Me.TextBox1.Text = "alibaba" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "/athena/"
        '
        'Chb_IfShowPageList
        '
        Me.Chb_IfShowPageList.AutoSize = True
        Me.Chb_IfShowPageList.ForeColor = System.Drawing.Color.Red
        Me.Chb_IfShowPageList.Location = New System.Drawing.Point(18, 145)
        Me.Chb_IfShowPageList.Name = "Chb_IfShowPageList"
        Me.Chb_IfShowPageList.Size = New System.Drawing.Size(168, 16)
        Me.Chb_IfShowPageList.TabIndex = 7
        Me.Chb_IfShowPageList.Text = "显示列表页实时采集数据栏"
        Me.Chb_IfShowPageList.UseVisualStyleBackColor = True
        '
        'FrmSystem
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(6.0!, 12.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.ClientSize = New System.Drawing.Size(380, 394)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedSingle
        Me.MaximizeBox = False
        Me.Name = "FrmSystem"
        Me.ShowIcon = False
        Me.ShowInTaskbar = False
        Me.StartPosition = System.Windows.Forms.FormStartPosition.CenterScreen
        Me.Text = "系统选项"
        Me.TopMost = True
        Me.GroupBox4.ResumeLayout(False)
        Me.GroupBox4.PerformLayout()
        CType(Me.Sys_RuningTaskNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox1.ResumeLayout(False)
        Me.GroupBox1.PerformLayout()
        CType(Me.Sys_ReWebNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_TautologyNum, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_HttpTimeout, System.ComponentModel.ISupportInitialize).EndInit()
        Me.GroupBox2.ResumeLayout(False)
        Me.GroupBox2.PerformLayout()
        Me.TabPage1.ResumeLayout(False)
        Me.GroupBox3.ResumeLayout(False)
        Me.GroupBox3.PerformLayout()
        CType(Me.DataListSearchMaxTimeInt, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_DataNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.GroupBox5.ResumeLayout(False)
        Me.GroupBox5.PerformLayout()
        Me.TabPage3.ResumeLayout(False)
        Me.GroupBox7.ResumeLayout(False)
        Me.GroupBox7.PerformLayout()
        CType(Me.Sys_ReTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_JianGeTime, System.ComponentModel.ISupportInitialize).EndInit()
        CType(Me.Sys_GetNum, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage4.ResumeLayout(False)
        Me.GroupBox6.ResumeLayout(False)
        Me.GroupBox6.PerformLayout()
        CType(Me.GetEmailMaxTimeV, System.ComponentModel.ISupportInitialize).EndInit()
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Sys_txtProxyPort As System.Windows.Forms.TextBox
    Friend WithEvents lblProxyPort As System.Windows.Forms.Label
    Friend WithEvents Sys_txtDomain As System.Windows.Forms.TextBox
    Friend WithEvents lblDomain As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Button3 As System.Windows.Forms.Button
    Friend WithEvents GroupBox4 As System.Windows.Forms.GroupBox
    Friend WithEvents Sys_Test_Url As System.Windows.Forms.TextBox
    Friend WithEvents lblPassword As System.Windows.Forms.Label
    Friend WithEvents lblUserName As System.Windows.Forms.Label
    Friend WithEvents Sys_txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents Sys_txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents Sys_txtProxyAddress As System.Windows.Forms.TextBox
    Friend WithEvents Sys_chkUseProxy As System.Windows.Forms.CheckBox
    Friend WithEvents lblProxy As System.Windows.Forms.Label
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Sys_RuningTaskNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents GroupBox1 As System.Windows.Forms.GroupBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Sys_ReWebNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Sys_TautologyNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Sys_HttpTimeout As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents GroupBox2 As System.Windows.Forms.GroupBox
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox3 As System.Windows.Forms.GroupBox
    Friend WithEvents Sys_SoftIcoTrue As System.Windows.Forms.CheckBox
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox5 As System.Windows.Forms.GroupBox
    Friend WithEvents Sys_Reptile_Name As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents GroupBox7 As System.Windows.Forms.GroupBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Public WithEvents Sys_DataNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Sys_ReTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Public WithEvents Sys_JianGeTime As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Private WithEvents Sys_GetNum As System.Windows.Forms.NumericUpDown
    Friend WithEvents IFDelAlibabaUrl As System.Windows.Forms.CheckBox
    Friend WithEvents IFReNum As System.Windows.Forms.CheckBox
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents GroupBox6 As System.Windows.Forms.GroupBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents GetEmailMaxTimeV As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents DataListSearchMaxTimeInt As System.Windows.Forms.NumericUpDown
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents IFOpenAlibabaSiteURL As System.Windows.Forms.CheckBox
    Friend WithEvents Chb_IfShowPageList As System.Windows.Forms.CheckBox
End Class
