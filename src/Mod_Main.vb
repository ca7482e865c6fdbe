Imports System.Xml

''' <summary>
''' 全局设置与运行状态：Config.xml、Root.xml、任务定时文件的内容，以及注册状态。
''' </summary>
Public Module Mod_Main
    ''' <summary>
    ''' Follows a V in the title that LoadMian sets on FrmSetup and that FrmAbout shows, for example
    ''' "[试用版] V10.9".
    ''' </summary>
    Public SetupVer As String = "10.9"
    Public aspcookies As String = ""
    Public S_UserCode As String = ""
    Public SoftRegTrue As Boolean = False
    Public SumTrue As Boolean = False
    ''' <summary>
    ''' Stays 试用版 until LoadMian finds a matching registration code, and then becomes 个人版.
    ''' </summary>
    Public SoftRegVer As String = "试用版"
    Public IfTrySoft As Boolean = False
    Public DataListSearchTrue As Boolean = False

    'Config.xml
    Public HttpTimeout As Integer = 60000
    ''' <summary>
    ''' Like HttpTimeout above, each field down to IfShowPageList keeps its default only until
    ''' LoadConfig assigns it from Config.xml.
    ''' </summary>
    Public TautologyNum As Integer = 3
    Public ReWebNum As Integer = 10
    Public RuningTaskNum As Integer = 0
    Public SoftIcoTrue As Boolean = False
    Public chkUseProxy As Boolean = False
    Public txtProxyAddress As String = ""
    Public txtUserName As String = ""
    Public txtPassword As String = ""
    Public txtDomain As String = ""
    Public txtProxyPort As Integer = 0
    Public Test_Url As String = ""
    Public Reptile_Name As String = ""
    Public GetNum As Integer = 1
    Public JianGeTime As Integer = 70
    Public ReTime As Integer = 3
    Public DataNum As Integer = 500
    Public EmailReURLstr As String = ""
    Public GetEmailMaxTime As Integer = 60
    Public DataListSearchMaxTime As Integer = 60
    Public T_IFOpenAlibabaSiteURL As Boolean = False
    Public IfShowPageList As Boolean = False

    'Root.xml
    Public T_IFDelAlibabaUrl As Boolean = False
    Public T_IFReNum As Boolean = False

    '任务定时器
    Public TaskTimesListFilePath As String = Application.StartupPath & "\TaskTimes.xml"
    Public TT_True As Boolean = False
    ''' <summary>
    ''' LoadTaskTimes replaces these defaults from TaskTimes.xml, including the 17:00:00 given by
    ''' the hour, minute and second fields.
    ''' </summary>
    Public TT_TimesRun As Boolean = True
    Public TT_IFReturn As Boolean = True
    Public TT_IfShowDown As Boolean = False
    Public TT_DateTime_Day As String = ""
    Public TT_DateTime_Hours As Integer = 17
    Public TT_DateTime_Minutes As Integer = 0
    Public TT_DateTime_Seconds As Integer = 0
    ''' <summary>
    ''' Every Root/Task element of TaskTimes.xml as it was last loaded; it stays Nothing until
    ''' LoadTaskTimes first runs.
    ''' </summary>
    Public TT_InfoList_Xnl As XmlNodeList

    ''' <summary>
    ''' Makes EditTaskState calls from different threads of this process run one at a time; it does
    ''' nothing across processes.
    ''' </summary>
    Private ReadOnly TaskStateLock As New Object

    ''' <summary>
    ''' Loads the three XML files in order and then checks registration, so a missing file or
    ''' element in those loads throws before the title is set.
    ''' </summary>
    Public Sub LoadMian()
        LoadConfig()
        LoadRoot()
        LoadTaskTimes()
        Dim myReg As New SumRegCls
        ' The same product name and 3 are passed to GetRegCode below, so both codes are derived
        ' from the same inputs.
        S_UserCode = myReg.GetUserCode("GetAlibaba", 3)
        Dim myRegCode As String = ReadText(Application.StartupPath & "\Root.xml", "Root/RegCode")
        ' Registration holds only when Root.xml has a non-empty RegCode equal to the computed
        ' code; And does not short-circuit, so GetRegCode runs even when RegCode is empty, and the
        ' result is then False.
        SoftRegTrue = myRegCode <> "" And myRegCode = myReg.GetRegCode(S_UserCode, "GetAlibaba", 3)
        SumTrue = SoftRegTrue
        SoftRegVer = IIf(SoftRegTrue, "个人版", "试用版")
        FrmSetup.Text = "阿里巴巴会员信息采集软件(中国站) [" & SoftRegVer & "] V" & SetupVer
    End Sub

    ''' <summary>
    ''' Each element is read by name under Configuration: a missing one gives Nothing and a
    ''' NullReferenceException, Val turns non-numeric text into 0, and CBool throws on text it
    ''' cannot read as a Boolean.
    ''' </summary>
    Public Sub LoadConfig()
        Dim Doc As New XmlDocument()
        ' Stops the loader from fetching external resources that the file refers to, such as a
        ' DTD.
        Doc.XmlResolver = Nothing
        Doc.Load(Application.StartupPath & "\Config.xml")
        Dim c As XmlElement = Doc("Configuration")
        ' Config.xml holds seconds, so 60 becomes 60000 milliseconds; Val also reads leading
        ' digits, so "60s" also gives 60.
        HttpTimeout = Val(c("HttpTimeout").InnerText) * 1000
        TautologyNum = Val(c("TautologyNum").InnerText)
        ReWebNum = Val(c("ReWebNum").InnerText)
        ' Val returns a Double, which is rounded to the nearest even integer on assignment, so
        ' "2.5" becomes 2.
        RuningTaskNum = Val(c("RuningTaskNum").InnerText)
        SoftIcoTrue = CBool(c("SoftIcoTrue").InnerText)
        chkUseProxy = CBool(c("chkUseProxy").InnerText)
        txtProxyAddress = c("txtProxyAddress").InnerText
        txtUserName = c("txtUserName").InnerText
        txtPassword = c("txtPassword").InnerText
        txtDomain = c("txtDomain").InnerText
        txtProxyPort = Val(c("txtProxyPort").InnerText)
        Test_Url = c("Test_Url").InnerText
        Reptile_Name = c("Reptile_Name").InnerText
        GetNum = Val(c("GetNum").InnerText)
        JianGeTime = Val(c("JianGeTime").InnerText)
        ReTime = Val(c("ReTime").InnerText)
        DataNum = Val(c("DataNum").InnerText)
        EmailReURLstr = c("EmailReURLstr").InnerText
        GetEmailMaxTime = Val(c("GetEmailMaxTime").InnerText)
        DataListSearchMaxTime = Val(c("DataListSearchMaxTime").InnerText)
        T_IFOpenAlibabaSiteURL = CBool(c("IFOpenAlibabaSiteURL").InnerText)
        IfShowPageList = CBool(c("IfShowPageList").InnerText)
    End Sub

    Public Sub LoadRoot()
        Dim Doc As New XmlDocument()
        Doc.XmlResolver = Nothing
        Doc.Load(Application.StartupPath & "\Root.xml")
        ' Doc("Root") gives Nothing when the root element has another name, and both reads then
        ' throw.
        T_IFDelAlibabaUrl = CBool(Doc("Root")("IFDelAlibabaUrl").InnerText)
        T_IFReNum = CBool(Doc("Root")("IFReNum").InnerText)
    End Sub

    Public Sub LoadTaskTimes()
        Dim Doc As New XmlDocument()
        Doc.XmlResolver = Nothing
        Doc.Load(TaskTimesListFilePath)
        ' SelectSingleNode returns Nothing for a missing element, so each of these reads throws
        ' when its element is absent.
        TT_TimesRun = CBool(Doc.SelectSingleNode("Root/TimesRun").InnerText)
        TT_IFReturn = CBool(Doc.SelectSingleNode("Root/IFReturn").InnerText)
        TT_IfShowDown = CBool(Doc.SelectSingleNode("Root/IfShowDown").InnerText)
        TT_DateTime_Day = Doc.SelectSingleNode("Root/DateTime_Day").InnerText
        TT_DateTime_Hours = Val(Doc.SelectSingleNode("Root/DateTime_Hours").InnerText)
        TT_DateTime_Minutes = Val(Doc.SelectSingleNode("Root/DateTime_Minutes").InnerText)
        TT_DateTime_Seconds = Val(Doc.SelectSingleNode("Root/DateTime_Seconds").InnerText)
        ' The list stays tied to this loaded document, so later edits to TaskTimes.xml are not
        ' seen until LoadTaskTimes runs again.
        TT_InfoList_Xnl = Doc.SelectNodes("Root/Task")
    End Sub

    ''' <summary>
    ''' 修改任务文件中的任务状态；先写临时文件再替换，同时读取的一方总能读到完整的文件。
    ''' </summary>
    Public Sub EditTaskState(ByVal TaskFilePath As String, ByVal TaskState As String)
        SyncLock TaskStateLock
            Dim Doc As New XmlDocument()
            Doc.Load(TaskFilePath)
            ' An integer state such as the 6 that FrmSearchEmail2 passes arrives here as the text
            ' "6"; a file without Task/TaskState makes this line throw.
            Doc.SelectSingleNode("Task/TaskState").InnerText = TaskState
            Dim TempPath As String = TaskFilePath & ".tmp"
            ' A .tmp file left behind by an earlier failed call is overwritten here.
            Doc.Save(TempPath)
            ' Moves the new file over the old one and keeps no backup, since the third argument is
            ' Nothing; afterwards the temporary file no longer exists.
            IO.File.Replace(TempPath, TaskFilePath, Nothing)
        End SyncLock
    End Sub

    ''' <summary>
    ''' Unlike the loaders, this gives an empty string for a missing node, which LoadMian treats as
    ''' unregistered; a missing file still throws.
    ''' </summary>
    Private Function ReadText(ByVal FilePath As String, ByVal XPath As String) As String
        Dim Doc As New XmlDocument()
        Doc.XmlResolver = Nothing
        Doc.Load(FilePath)
        Dim Node As XmlNode = Doc.SelectSingleNode(XPath)
        If Node Is Nothing Then Return ""
        Return Node.InnerText
    End Function
End Module
