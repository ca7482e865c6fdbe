''' <summary>
''' Each button passes the text in TextBox1 and the encoding name "GB2312" to a new SumGetCls and
''' shows the string it returns in TextBox2, through GetPageCode for Button1 and GetHtmlCode for
''' Button2.
''' </summary>
Public Class Form1

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        ' If the call below throws, TextBox2 is left empty rather than still showing the previous
        ' result.
        Me.TextBox2.Text = ""
        Dim GSUM As New SumGetCls
        Me.TextBox2.Text = GSUM.GetPageCode(Me.TextBox1.Text, "GB2312", HttpTimeout, False, "", 0, "", "", "", Nothing)
    End Sub


    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        Me.TextBox2.Text = ""
        Dim GSUM As New SumGetCls
        Me.TextBox2.Text = GSUM.GetHtmlCode(Me.TextBox1.Text, "GB2312", aspcookies, "")
    End Sub
End Class
