Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Filling in 诚信通 certification dates (FrmGetUserRegDate).</summary>
Public Class RegDateTests
    <Test>
    Public Sub UnregisteredCopyCannotStart()
        WriteTask("甲")
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Main.Lv_List.Items(0).Selected = True
        Main.填补注册时间ToolStripMenuItem.PerformClick()
        Pump()
        Dim F As FrmGetUserRegDate = MyProject.Forms.FrmGetUserRegDate
        Check(F.Visible And Not F.ToolStripButton1.Enabled, "start disabled")
        Check(Shown("此功能只限企业版用户使用"), "enterprise-only message")
        F.Close()
        Main.Close()
    End Sub
End Class
