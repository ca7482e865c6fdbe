Imports GetAlibaba

''' <summary>SumGetCls, the page and file helpers the jobs rest on: links for the e-mail search, text for the exports.</summary>
Public Class HelperTests
    <Test>
    Public Sub LinksResolveAgainstThePageOrItsBase()
        Dim S As New SumGetCls
        ' The relative link takes the place of the page's last path segment (y.htm), so b.htm
        ' lands in /x/ and keeps the page's https scheme.
        Dim Url As String = S.FormatUrl("b.htm", "https://www.a.example.cn/x/y.htm")
        Check(Url = "https://www.a.example.cn/x/b.htm", "relative link on an https page: " & Url)
        ' With a base href, both relative forms resolve against the base and not the page:
        ' "/r.htm" goes to the host root, while "s.htm" and "list.htm" go under /d/. The absolute
        ' link is kept as written, and the query string keeps list.htm?page=2 a separate key from
        ' list.htm.
        Dim Links As Hashtable = S.GetHrefA("<html><head><base href=""http://www.a.example.cn/d/""></head><body>" &
            "<a href=""http://www.b.example.cn/p.htm"">p</a><a href=""/r.htm"">r</a><a href=""s.htm"">s</a>" &
            "<a href=""list.htm?page=2"">2</a><a href=""list.htm"">1</a></body></html>", "http://www.a.example.cn/d/index.htm")
        ' Hashtable order is undefined, so the keys are sorted ordinally before joining to make
        ' the expected string fixed.
        Dim Keys As String = String.Join(" ", Links.Keys.Cast(Of String)().OrderBy(Function(K) K, StringComparer.Ordinal))
        Check(Keys = "http://www.a.example.cn/d/list.htm http://www.a.example.cn/d/list.htm?page=2 http://www.a.example.cn/d/s.htm http://www.a.example.cn/r.htm http://www.b.example.cn/p.htm", "links beside a base href: " & Keys)
    End Sub

    <Test>
    Public Sub TextIsStrippedAndAFailedWriteSaysSo()
        Dim S As New SumGetCls
        ' The '>' in plain text comes before any tag and must survive; only <i> and </i> are
        ' removed.
        Check(S.DELHtml("a > b <i>c</i>") = "a > b c", "tags after a '>' in the text: " & S.DELHtml("a > b <i>c</i>"))
        ' The folder does not exist, so the write cannot succeed and TextWrite must report False.
        Check(Not S.TextWrite("x", IO.Path.Combine(Dir, "no-such-folder", "out.txt")), "a path that cannot be written gives False")
    End Sub
End Class
