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

    ' Images and videos: a sort of each kind, an item added in it (the title is required), found in
    ' the list by its sort and word, edited and deleted.
    <Theory>
    <InlineData("Image", "ImageName", "FlashImgWidth")>
    <InlineData("Video", "VideoName", "FlashWidth")>
    Public Sub ImagesAndVideosAreAddedInTheirSortsListedEditedAndDeleted(kind As String, nameField As String, widthField As String)
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), title = Unique("i"), edit = Web.Part3 & "/System/" & kind & "Edit.aspx"
        Assert.Contains("href=""/System/" & kind & "Sort.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        Dim sortId = AddSort(web, kind, Unique("s"), 0)
        Assert.Contains(">" & Sql("select SortName from SytaVex_" & kind & "Sort where ID=?", sortId) & "</a>", web.Get(Web.Part3 & "/System/SelectSort.aspx?Datafrom=" & kind))
        Assert.Contains("Enter the " & LCase(kind) & " title.", web.Post(edit & "?Result=Save&ID=0", nameField, "", "SortID", CStr(sortId)))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", nameField, title, "SortID", CStr(sortId), widthField, "640"))
        Dim id = CLng(Sql("select ID from SytaVex_" & kind & " where " & nameField & "=?", title))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/" & kind & "List.aspx?SortID=" & sortId & "&Keyword=" & title))
        Assert.Contains("value=""640""", web.Get(edit & "?ID=" & id))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, nameField, title & "b", "SortID", CStr(sortId), widthField, "800"))
        Assert.Equal(800L, Sql("select " & widthField & " from SytaVex_" & kind & " where ID=?", id))
        web.Get(edit & "?Result=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_" & kind & " where ID=?", id))
    End Sub

    <Fact>
    Public Sub AboutPagesAreAddedUnderEachOtherEditedAndDeletedWithThePagesUnderThem()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), top = Unique("a"), child = Unique("b"), edit = Web.Part3 & "/System/AboutEdit.aspx"
        Assert.Contains("href=""/System/AboutList.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        Assert.Contains("Enter the page title.", web.Post(edit & "?Result=Save&ID=0", "AboutName", ""))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "AboutName", top, "Content", "Who we are", "ParentID", "0"))
        Dim topId = CLng(Sql("select ID from SytaVex_About where AboutName=?", top))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "AboutName", child, "ParentID", CStr(topId)))
        Dim childId = CLng(Sql("select ID from SytaVex_About where AboutName=?", child))
        Assert.Contains("<td>--" & child & "</td>", web.Get(Web.Part3 & "/System/AboutList.aspx"))
        Assert.Contains("Who we are</textarea>", web.Get(edit & "?ID=" & topId))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & topId, "AboutName", top, "Content", "Who we are now"))
        Assert.Equal("Who we are now", Sql("select Content from SytaVex_About where ID=?", topId))
        web.Get(edit & "?Result=Del&ID=" & topId)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_About where ID in (?,?)", topId, childId))
    End Sub

    <Fact>
    Public Sub BlocksAreAddedListedEditedAndDeleted()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), name = Unique("k"), edit = Web.Part3 & "/System/BlockEdit.aspx"
        Assert.Contains("href=""/System/BlockList.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        Assert.Contains("Enter the block name.", web.Post(edit & "?Result=Save&ID=0", "BlockName", "", "Content", "x"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "BlockName", name, "Content", "Footer text"))
        Dim id = CLng(Sql("select ID from SytaVex_Block where BlockName=?", name))
        Assert.Contains("<td>" & name & "</td><td>Footer text</td>", web.Get(Web.Part3 & "/System/BlockList.aspx"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, "BlockName", name, "Content", "New footer"))
        Assert.Contains("New footer</textarea>", web.Get(edit & "?ID=" & id))
        web.Get(edit & "?Result=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_Block where ID=?", id))
    End Sub
End Class
