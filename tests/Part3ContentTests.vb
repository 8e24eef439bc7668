Imports Mono.Data.Sqlite

' Part 3's content admin through HTTP: news, images, videos and their sorts, about pages, blocks,
' the Flash navigation, rotation slides, the pickers, bulk delete, search, the data page, the site
' settings, the template files and the visitors' messages.
Public Class Part3ContentTests
    Private Const Saved = "alert('Saved.')"

    ' Straight to the database: checks what a page wrote, and rows that no page of this issue writes.
    Private Shared Function Sql(text As String, ParamArray values As Object()) As Object
        Using conn As New SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Dim cmd As New SqliteCommand(text, conn)
            For Each v In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    Private Shared Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Adds a sort through the sort page of a kind (News, Image, Video); returns its ID.
    Private Shared Function AddSort(web As Web, kind As String, name As String, parent As Object) As Long
        Assert.Contains(Saved, web.Post(Web.Part3 & "/System/" & kind & "Sort.aspx?Flash_Action=Save&ID=0", "SortName", name, "ParentID", CStr(parent)))
        Return CLng(Sql("select ID from SytaVex_" & kind & "Sort where SortName=?", name))
    End Function

    <Fact>
    Public Sub NewsSortsAreAddedUnderEachOtherRenamedAndDeletedWithTheirSubSorts()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), top = Unique("t"), child = Unique("c"), url = Web.Part3 & "/System/NewsSort.aspx"
        Assert.Contains("href=""/System/NewsSort.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        Assert.Contains("Enter the sort name.", web.Post(url & "?Flash_Action=Save&ID=0", "SortName", "", "ParentID", "0"))
        Dim topId = AddSort(web, "News", top, 0), childId = AddSort(web, "News", child, topId)
        Assert.Equal("0," & topId & "," & childId & ",", Sql("select SortPath from SytaVex_NewsSort where ID=?", childId))
        Assert.Contains("--" & child, web.Get(url))
        Assert.Contains("value=""" & child & """", web.Get(url & "?Flash_Action=Edit&ID=" & childId))
        Assert.Contains(Saved, web.Post(url & "?Flash_Action=Save&ID=" & childId, "SortName", child & "x"))
        Assert.Equal(child & "x", Sql("select SortName from SytaVex_NewsSort where ID=?", childId))
        web.Get(url & "?Flash_Action=Del&ID=" & topId)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_NewsSort where ID in (?,?)", topId, childId))
    End Sub

    <Fact>
    Public Sub NewsIsAddedInASortListedBySortAndWordEditedAndDeleted()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), title = Unique("n"), edit = Web.Part3 & "/System/NewsEdit.aspx"
        Dim topId = AddSort(web, "News", Unique("t"), 0), childId = AddSort(web, "News", Unique("c"), topId)
        Assert.Contains("Enter the news title.", web.Post(edit & "?Result=Save&ID=0", "NewsName", "", "SortID", CStr(childId)))
        Assert.Contains("Pick a sort.", web.Post(edit & "?Result=Save&ID=0", "NewsName", title, "SortID", "0"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "NewsName", title, "SortID", CStr(childId), "Content", "Some text", "FlashWidth", "320"))
        Dim id = CLng(Sql("select ID from SytaVex_News where NewsName=?", title))
        Assert.Equal("0," & topId & "," & childId & ",", Sql("select SortPath from SytaVex_News where ID=?", id))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?SortID=" & topId))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?Keyword=" & title))
        Assert.DoesNotContain("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?Keyword=" & title & "zz"))
        Assert.Contains("value=""320""", web.Get(edit & "?ID=" & id))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, "NewsName", title & "b", "SortID", CStr(topId)))
        Assert.Equal(title & "b", Sql("select NewsName from SytaVex_News where ID=?", id))
        web.Get(edit & "?Result=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_News where ID=?", id))
    End Sub
End Class
