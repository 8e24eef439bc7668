'列表页的分页条
Public Class _Admin_Page
    Public Sytavex_Net_Host_Class_Object

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    'Total 记录总数, Max 每页条数, P 当前页; Num 得到页数. 链接保留当前查询串, 只换 page 参数
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ' There is always at least one page, and a page size below 1 counts as 1. For example,
        ' Total 25 and Max 10 give Ceiling(2.5) = 3, and Total 0 still gives 1.
        Dim count As Double = Math.Max(1, Math.Ceiling(Val(Total & "") / Math.Max(1, Val(Max & ""))))
        ' The page is clamped into 1..count, so P 7 with 3 pages shows page 3 and disables Next
        ' and Last.
        Dim current As Double = Math.Min(Math.Max(1, Val(P & "")), count)
        Num = count
        ShowPage = "Total " & Val(Total & "") & " &nbsp; Page " & current & "/" & count & " &nbsp; " &
            PageLink("First", 1, current > 1) & " " & PageLink("Previous", current - 1, current > 1) & " " &
            PageLink("Next", current + 1, current < count) & " " & PageLink("Last", count, current < count)
    End Function

    Private Function PageLink(text As String, page As Double, enabled As Boolean) As String
        If Not enabled Then Return text
        ' Keeps the request's other query values and changes only page. The query is
        ' attribute-encoded for the href.
        Dim query = HttpUtility.ParseQueryString(HttpContext.Current.Request.QueryString.ToString())
        query("page") = page
        Return "<a href=""?" & HttpUtility.HtmlAttributeEncode(query.ToString()) & """>" & text & "</a>"
    End Function
End Class
