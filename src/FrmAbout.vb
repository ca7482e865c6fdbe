''' <summary>
''' Shows the same title text that LoadMian gives FrmSetup, built from SoftRegVer and SetupVer, and
''' closes when Button1 is clicked.
''' </summary>
Public Class FrmAbout
    Private Sub FrmAbout_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Label1.Text = "阿里巴巴会员信息采集软件(中国站) [" & SoftRegVer & "] V" & SetupVer
    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        Close()
    End Sub
End Class
