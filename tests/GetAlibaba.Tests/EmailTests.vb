Imports GetAlibaba
Imports GetAlibaba.My

''' <summary>Filling in members' e-mail addresses (FrmSearchEmail2 driving SearchEmail).</summary>
Public Class EmailTests
    <Test>
    Public Sub FillEmailAsksForATask()
        WriteTask("甲")
        Dim Main As FrmSetup = MyProject.Forms.FrmSetup
        Main.Show()
        Pump()
        Main.填补EMailToolStripMenuItem.PerformClick()
        Pump()
        Check(Shown("请选择一个任务"), "asks for a task")
        Check(Not Application.OpenForms.OfType(Of FrmSearchEmail2)().Any(), "form not opened")
        Main.Close()
    End Sub
End Class
