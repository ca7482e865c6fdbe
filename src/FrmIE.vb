Public Class FrmIE
    Public IfshowTrue As Boolean = False
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        On Error Resume Next
        WebBrowser1.Navigate(txtUrl.Text)

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        On Error Resume Next
        Dim sReader As IO.StreamReader

        If WebBrowser1.Document.Cookie = "" Then
            MessageBox.Show("没有获取到网站Cookies！请重试...", "提示", MessageBoxButtons.OK, MessageBoxIcon.Error)
            Exit Sub
        End If

        ' The text box is stored rather than the live cookie, so any edit made there replaces the
        ' captured value.
        aspcookies = TextBox1.Text

        sReader = New IO.StreamReader(WebBrowser1.DocumentStream, System.Text.Encoding.GetEncoding("gb2312"))
        Dim s As String = sReader.ReadToEnd
        sReader.Close()

        '关闭窗体
        Me.Close()

        MessageBox.Show("请重新开始采集！", "提示", MessageBoxButtons.OK, MessageBoxIcon.Information)

    End Sub

    Private Sub WebBrowser1_DocumentCompleted(ByVal sender As Object, ByVal e As System.Windows.Forms.WebBrowserDocumentCompletedEventArgs) Handles WebBrowser1.DocumentCompleted
        On Error Resume Next
        ' DocumentCompleted also fires for each frame, so waiting until the browser is idle takes
        ' the cookie only once the whole page has loaded.
        If WebBrowser1.IsBusy Then
            Exit Sub
        End If

        aspcookies = WebBrowser1.Document.Cookie
        TextBox1.Text = aspcookies
    End Sub


    Private Sub FrmIE_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' When IfshowTrue is set the window only displays: it does not open the sign-in page and
        ' hides the finish button.
        If IfshowTrue = False Then
            WebBrowser1.Navigate(txtUrl.Text)
        Else
            Button1.Visible = False
        End If
    End Sub

    Private Sub WebBrowser1_StatusTextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles WebBrowser1.StatusTextChanged
        Txtbar.Text = WebBrowser1.StatusText

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click
        On Error Resume Next
        ' The relative file name resolves against the current working directory.
        System.Diagnostics.Process.Start("IEUpdate.reg")
        Me.Close()

    End Sub


End Class
