' Edits the application's settings through a dialog. On load, the form copies the imported
' module's current values into its controls. The save button writes the control values into
' Config.xml and then Root.xml in the startup folder, calling LoadConfig and LoadRoot after each
' save so the module picks up the stored files. If the first file fails, the error is shown and
' the method returns before Root.xml is touched or the form closes. The proxy fields are enabled
' only while the proxy checkbox is ticked, and the test button uses the unsaved proxy values.
Imports GetAlibaba.Mod_Main

Public Class FrmSystem
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' Closes without writing either file, so field edits are discarded, though a tray icon
        ' change made by the checkbox has already taken effect.
        Close()
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Try
            Dim Doc As New System.Xml.XmlDocument()
            ' With no resolver, loading does not fetch external DTDs or entities referenced by the
            ' file.
            Doc.XmlResolver = Nothing
            Doc.Load(Application.StartupPath & "\Config.xml")
            ' The element indexer returns Nothing for a missing element, so any absent setting
            ' throws here, is caught below, and the file is left unsaved. Numbers and booleans are
            ' converted implicitly to text, so a ticked box is stored as "True".
            Doc("Configuration")("HttpTimeout").InnerText = Sys_HttpTimeout.Value
            Doc("Configuration")("TautologyNum").InnerText = Me.Sys_TautologyNum.Value
            Doc("Configuration")("ReWebNum").InnerText = Me.Sys_ReWebNum.Value
            Doc("Configuration")("RuningTaskNum").InnerText = Me.Sys_RuningTaskNum.Value
            Doc("Configuration")("SoftIcoTrue").InnerText = Me.Sys_SoftIcoTrue.Checked
            Doc("Configuration")("chkUseProxy").InnerText = Sys_chkUseProxy.Checked
            Doc("Configuration")("txtProxyAddress").InnerText = Sys_txtProxyAddress.Text
            Doc("Configuration")("txtUserName").InnerText = Sys_txtUserName.Text
            Doc("Configuration")("txtPassword").InnerText = Sys_txtPassword.Text
            Doc("Configuration")("txtDomain").InnerText = Sys_txtDomain.Text
            Doc("Configuration")("txtProxyPort").InnerText = Sys_txtProxyPort.Text
            Doc("Configuration")("Test_Url").InnerText = Sys_Test_Url.Text
            Doc("Configuration")("Reptile_Name").InnerText = Sys_Reptile_Name.Text
            Doc("Configuration")("GetNum").InnerText = Sys_GetNum.Value
            Doc("Configuration")("JianGeTime").InnerText = Sys_JianGeTime.Value
            Doc("Configuration")("ReTime").InnerText = Sys_ReTime.Value
            Doc("Configuration")("DataNum").InnerText = Sys_DataNum.Value
            Doc("Configuration")("EmailReURLstr").InnerText = Me.TextBox1.Text
            Doc("Configuration")("GetEmailMaxTime").InnerText = Me.GetEmailMaxTimeV.Value
            Doc("Configuration")("DataListSearchMaxTime").InnerText = Me.DataListSearchMaxTimeInt.Value
            Doc("Configuration")("IFOpenAlibabaSiteURL").InnerText = Me.IFOpenAlibabaSiteURL.Checked
            Doc("Configuration")("IfShowPageList").InnerText = Me.Chb_IfShowPageList.Checked
            ' The module flag and the menu check are updated before the save, so they keep the new
            ' value even if Save then fails.
            IfShowPageList = Me.Chb_IfShowPageList.Checked
            FrmSetup.显示采集列表页数据ToolStripMenuItem.Checked = IfShowPageList
            Doc.Save(Application.StartupPath & "\Config.xml")
            ' Reloading after the save makes the module values match what was just written.
            LoadConfig()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "出错", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try
        '保存网址配置
        Try
            ' Only reached when Config.xml was saved without error.
            Dim Doc As New System.Xml.XmlDocument()
            Doc.XmlResolver = Nothing
            Doc.Load(Application.StartupPath & "\Root.xml")
            Doc("Root")("IFDelAlibabaUrl").InnerText = Me.IFDelAlibabaUrl.Checked
            Doc("Root")("IFReNum").InnerText = Me.IFReNum.Checked
            Doc.Save(Application.StartupPath & "\Root.xml")
            LoadRoot()
        Catch ex As Exception
            MessageBox.Show(ex.Message, "出错1", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End Try

        ' The form closes before the confirmation appears, so the message shows with the dialog
        ' already gone.
        Close()
        MessageBox.Show("设置成功", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)
    End Sub

    ''' <summary>
    ''' 设置开关选择页控件的可用键
    ''' </summary>
    ''' <remarks></remarks>
    Private Sub SetupEnabled()
        ' The other fields and the test button copy the address box's state, so this one checkbox
        ' governs all of them.
        Sys_txtProxyAddress.Enabled = Sys_chkUseProxy.Checked
        Sys_txtUserName.Enabled = Sys_txtProxyAddress.Enabled
        Sys_txtPassword.Enabled = Sys_txtProxyAddress.Enabled
        Sys_txtDomain.Enabled = Sys_txtProxyAddress.Enabled
        Sys_txtProxyPort.Enabled = Sys_txtProxyAddress.Enabled
        Sys_Test_Url.Enabled = Sys_txtProxyAddress.Enabled
        Button3.Enabled = Sys_txtProxyAddress.Enabled
    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        ' Fetches the test address through the proxy as entered here, before it is saved.
        Dim Code As String = New SumGetCls().GetPageCode(Sys_Test_Url.Text, "Default", Sys_HttpTimeout.Value * 1000, True, Sys_txtProxyAddress.Text, Val(Sys_txtProxyPort.Text), Sys_txtUserName.Text, Sys_txtPassword.Text, Sys_txtDomain.Text)
        ' An empty page is treated as a failed proxy connection.
        If Code <> "" Then
            MessageBox.Show("代理服务器连接正常，已获取到测试网页。", "测试", MessageBoxButtons.OK, MessageBoxIcon.Information)
        Else
            MessageBox.Show("无法通过代理服务器获取测试网页，请检查代理设置。", "测试", MessageBoxButtons.OK, MessageBoxIcon.Error)
        End If
    End Sub

    Private Sub FrmSystem_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A failing assignment, such as a value outside a numeric box's range, is skipped, leaving
        ' that control at its designer default while the rest still load.
        On Error Resume Next
        ' HttpTimeout is held in milliseconds and shown in seconds, so 30000 displays as 30.
        Sys_HttpTimeout.Value = HttpTimeout / 1000
        Sys_TautologyNum.Value = TautologyNum
        Sys_ReWebNum.Value = ReWebNum
        Sys_RuningTaskNum.Value = RuningTaskNum
        Sys_SoftIcoTrue.Checked = SoftIcoTrue
        Sys_chkUseProxy.Checked = chkUseProxy
        Sys_txtProxyAddress.Text = txtProxyAddress
        Sys_txtUserName.Text = txtUserName
        Sys_txtPassword.Text = txtPassword
        Sys_txtDomain.Text = txtDomain
        Sys_txtProxyPort.Text = txtProxyPort
        Sys_Test_Url.Text = Test_Url
        Sys_Reptile_Name.Text = Reptile_Name
        Sys_GetNum.Value = GetNum
        Sys_JianGeTime.Value = JianGeTime
        Sys_ReTime.Value = ReTime
        Sys_DataNum.Value = DataNum
        Me.IFDelAlibabaUrl.Checked = T_IFDelAlibabaUrl
        Me.IFReNum.Checked = T_IFReNum
        Me.TextBox1.Text = EmailReURLstr
        Me.GetEmailMaxTimeV.Value = GetEmailMaxTime
        Me.DataListSearchMaxTimeInt.Value = DataListSearchMaxTime
        Me.IFOpenAlibabaSiteURL.Checked = T_IFOpenAlibabaSiteURL
        Me.Chb_IfShowPageList.Checked = IfShowPageList
    End Sub

    Private Sub Sys_SoftIcoTrue_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sys_SoftIcoTrue.CheckedChanged
        ' Applies at once, before and regardless of saving.
        FrmSetup.Notifyicon.Visible = Sys_SoftIcoTrue.Checked
    End Sub

    Private Sub chkUseProxy_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Sys_chkUseProxy.CheckedChanged
        ' Fires only on an actual change, so setting the box in Load to its existing value does
        ' not re-run SetupEnabled.
        SetupEnabled()
    End Sub
End Class
