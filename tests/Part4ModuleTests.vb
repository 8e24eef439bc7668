Imports System.Web

Public Class Part4ModuleTests
    ''' <summary>
    ''' Installs a fresh HttpContext for the given query and returns the writer the response goes
    ''' to, so a test can read what a page method wrote.
    ''' </summary>
    Private Shared Function NewRequest(query As String) As IO.StringWriter
        Dim output As New IO.StringWriter()
        HttpContext.Current = New HttpContext(New HttpRequest("", "http://localhost/Admin/InfoList.aspx", query), New HttpResponse(output))
        Return output
    End Function

    <Fact>
    Public Sub ShowPageLinksOnlyThePagesThatCanBeReachedAndKeepsTheQuery()
        NewRequest("cid=3&page=2")
        ' num is left untyped so that ShowPage can fill it through its page-count argument.
        Dim pager As New Sytavex.Web._Admin_Page(), num
        ' 25 items at 10 a page need 3 pages, returned in num.
        Dim first = pager.ShowPage(25, 10, 1, num)
        Assert.Equal(3, CInt(num))
        Assert.Contains("Page 1/3", first)
        Assert.DoesNotContain(">First<", first)
        Assert.DoesNotContain(">Previous<", first)
        ' The links keep cid=3 and replace the request's page=2 rather than adding a second page.
        Assert.Contains("<a href=""?cid=3&amp;page=2"">Next</a>", first)
        Assert.Contains("<a href=""?cid=3&amp;page=3"">Last</a>", first)
        Dim middle = pager.ShowPage(25, 10, 2, num)
        Assert.Contains("<a href=""?cid=3&amp;page=1"">First</a>", middle)
        Assert.Contains("<a href=""?cid=3&amp;page=1"">Previous</a>", middle)
        Assert.Contains("<a href=""?cid=3&amp;page=3"">Next</a>", middle)
        Dim last = pager.ShowPage(25, 10, 3, num)
        Assert.Contains("<a href=""?cid=3&amp;page=2"">Previous</a>", last)
        Assert.DoesNotContain(">Next<", last)
        Assert.DoesNotContain(">Last<", last)
    End Sub

    <Fact>
    Public Sub ReturnMsgBoxAlertsTheMessageThenGoesToTheUrl()
        Dim output = NewRequest("")
        Call New Sytavex.Web._Admin_Function().ReturnMsgBox("Saved", "InfoList.aspx?cid=3")
        ' The whole response is this one script: the alert first, then the redirect.
        Assert.Equal("<script type=""text/javascript"">alert('Saved');location.href='InfoList.aspx?cid=3';</script>", output.ToString())
    End Sub
End Class
