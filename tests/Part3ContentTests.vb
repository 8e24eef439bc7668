Imports Mono.Data.Sqlite

' Part 3's content admin through HTTP: news, images, videos and their sorts, about pages, blocks,
' the Flash navigation, rotation slides, the pickers, bulk delete, search, the data page, the site
' settings, the template files and the visitors' messages.
Public Class Part3ContentTests
    ''' <summary>
    ''' The script a page returns after a successful save. Most save steps below assert on it.
    ''' </summary>
    Private Const Saved = "alert('Saved.')"

    ' Straight to the database: checks what a page wrote, and rows that the test needs before its
    ' pages run.
    Private Shared Function Sql(text As String, ParamArray values As Object()) As Object
        ' Binds each value in order to a positional "?" in the text and returns the scalar result.
        ' SQLite returns counts and integer columns as Long, which is why the checks compare with
        ' 0L and 800L.
        Using conn As New SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Dim cmd As New SqliteCommand(text, conn)
            For Each v In values
                cmd.Parameters.Add(New SqliteParameter With {.Value = v})
            Next
            Return cmd.ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' Adds the first 8 hex digits of a new GUID to the prefix, for example "t" gives a 9-character
    ''' name. Names from different runs and tests cannot clash, so a row can be looked up by its
    ''' name.
    ''' </summary>
    Private Shared Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Adds a sort through the sort page of a kind (News, Image, Video); returns its ID.
    Private Shared Function AddSort(web As Web, kind As String, name As String, parent As Object) As Long
        ' ID=0 creates a new sort, and a parent of 0 places it at the top.
        Assert.Contains(Saved, web.Post(Web.Part3 & "/System/" & kind & "Sort.aspx?Flash_Action=Save&ID=0", "SortName", name, "ParentID", CStr(parent)))
        ' The table name is built from the kind, and the new ID is found by name, so the name must
        ' be unique.
        Return CLng(Sql("select ID from SytaVex_" & kind & "Sort where SortName=?", name))
    End Function

    <Fact>
    Public Sub NewsSortsAreAddedUnderEachOtherRenamedAndDeletedWithTheirSubSorts()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), top = Unique("t"), child = Unique("c"), url = Web.Part3 & "/System/NewsSort.aspx"
        Assert.Contains("href=""/System/NewsSort.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' An empty name is refused before anything is written.
        Assert.Contains("Enter the sort name.", web.Post(url & "?Flash_Action=Save&ID=0", "SortName", "", "ParentID", "0"))
        Dim topId = AddSort(web, "News", top, 0), childId = AddSort(web, "News", child, topId)
        ' SortPath lists the chain of IDs from 0 down to the sort, each followed by a comma. For
        ' example, top 5 with child 6 gives "0,5,6,".
        Assert.Equal("0," & topId & "," & childId & ",", Sql("select SortPath from SytaVex_NewsSort where ID=?", childId))
        ' The list indents a sort under its parent with "--".
        Assert.Contains("--" & child, web.Get(url))
        Assert.Contains("value=""" & child & """", web.Get(url & "?Flash_Action=Edit&ID=" & childId))
        ' The rename posts only SortName, without ParentID, and the save still succeeds.
        Assert.Contains(Saved, web.Post(url & "?Flash_Action=Save&ID=" & childId, "SortName", child & "x"))
        Assert.Equal(child & "x", Sql("select SortName from SytaVex_NewsSort where ID=?", childId))
        ' Deleting the top sort also removes its child, so one count over both IDs must be 0.
        web.Get(url & "?Flash_Action=Del&ID=" & topId)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_NewsSort where ID in (?,?)", topId, childId))
    End Sub

    <Fact>
    Public Sub NewsIsAddedInASortListedBySortAndWordEditedAndDeleted()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), title = Unique("n"), edit = Web.Part3 & "/System/NewsEdit.aspx"
        Dim topId = AddSort(web, "News", Unique("t"), 0), childId = AddSort(web, "News", Unique("c"), topId)
        ' The checks run in this order: an empty title is refused first, then a SortID of 0.
        Assert.Contains("Enter the news title.", web.Post(edit & "?Result=Save&ID=0", "NewsName", "", "SortID", CStr(childId)))
        Assert.Contains("Pick a sort.", web.Post(edit & "?Result=Save&ID=0", "NewsName", title, "SortID", "0"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "NewsName", title, "SortID", CStr(childId), "Content", "Some text", "FlashWidth", "320"))
        Dim id = CLng(Sql("select ID from SytaVex_News where NewsName=?", title))
        ' The news item copies its sort's path. This is why listing by the top sort, at the next
        ' step, finds an item filed in the child.
        Assert.Equal("0," & topId & "," & childId & ",", Sql("select SortPath from SytaVex_News where ID=?", id))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?SortID=" & topId))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?Keyword=" & title))
        ' The "zz" suffix makes a word that matches nothing, so the item must drop out of the
        ' list.
        Assert.DoesNotContain("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/NewsList.aspx?Keyword=" & title & "zz"))
        Assert.Contains("value=""320""", web.Get(edit & "?ID=" & id))
        ' Saving with the top sort's ID moves the item and renames it in one post.
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, "NewsName", title & "b", "SortID", CStr(topId)))
        Assert.Equal(title & "b", Sql("select NewsName from SytaVex_News where ID=?", id))
        ' Deletion is a plain GET with Result=Del.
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
        ' The SelectSort picker for the kind shows the new sort's name as link text. The name is
        ' read back from the table rather than reused.
        Assert.Contains(">" & Sql("select SortName from SytaVex_" & kind & "Sort where ID=?", sortId) & "</a>", web.Get(Web.Part3 & "/System/SelectSort.aspx?Datafrom=" & kind))
        ' The message uses the kind in lower case, for example "Enter the image title.".
        Assert.Contains("Enter the " & LCase(kind) & " title.", web.Post(edit & "?Result=Save&ID=0", nameField, "", "SortID", CStr(sortId)))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", nameField, title, "SortID", CStr(sortId), widthField, "640"))
        Dim id = CLng(Sql("select ID from SytaVex_" & kind & " where " & nameField & "=?", title))
        Assert.Contains("<td>" & title & "</td>", web.Get(Web.Part3 & "/System/" & kind & "List.aspx?SortID=" & sortId & "&Keyword=" & title))
        Assert.Contains("value=""640""", web.Get(edit & "?ID=" & id))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, nameField, title & "b", "SortID", CStr(sortId), widthField, "800"))
        ' The width field is stored as a number, so the scalar comes back as Long 800.
        Assert.Equal(800L, Sql("select " & widthField & " from SytaVex_" & kind & " where ID=?", id))
        web.Get(edit & "?Result=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_" & kind & " where ID=?", id))
    End Sub

    <Fact>
    Public Sub AboutPagesAreAddedUnderEachOtherEditedAndDeletedWithThePagesUnderThem()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), top = Unique("a"), child = Unique("b"), edit = Web.Part3 & "/System/AboutEdit.aspx"
        Assert.Contains("href=""/System/AboutList.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' An empty title is refused even when no other field is posted.
        Assert.Contains("Enter the page title.", web.Post(edit & "?Result=Save&ID=0", "AboutName", ""))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "AboutName", top, "Content", "Who we are", "ParentID", "0"))
        Dim topId = CLng(Sql("select ID from SytaVex_About where AboutName=?", top))
        ' The child is saved with only a name and its parent, and no Content.
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "AboutName", child, "ParentID", CStr(topId)))
        Dim childId = CLng(Sql("select ID from SytaVex_About where AboutName=?", child))
        Assert.Contains("<td>--" & child & "</td>", web.Get(Web.Part3 & "/System/AboutList.aspx"))
        ' The saved text appears as the body of the edit form's textarea.
        Assert.Contains("Who we are</textarea>", web.Get(edit & "?ID=" & topId))
        ' The edit posts no ParentID, and the content change is still stored.
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & topId, "AboutName", top, "Content", "Who we are now"))
        Assert.Equal("Who we are now", Sql("select Content from SytaVex_About where ID=?", topId))
        ' Deleting the top page removes the page under it as well.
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
        ' The list shows each block's name next to its content.
        Assert.Contains("<td>" & name & "</td><td>Footer text</td>", web.Get(Web.Part3 & "/System/BlockList.aspx"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & id, "BlockName", name, "Content", "New footer"))
        ' The new content is checked through the edit form rather than the database.
        Assert.Contains("New footer</textarea>", web.Get(edit & "?ID=" & id))
        web.Get(edit & "?Result=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_Block where ID=?", id))
    End Sub

    ' A navigation item opens an about page or a sort picked in FlashSort, or a link with its address.
    <Fact>
    Public Sub NavigationItemsArePickedAddedUnderEachOtherListedInOrderEditedAndDeleted()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), page = Unique("p"), first = Unique("f"), second = Unique("s"), edit = Web.Part3 & "/System/FlashNavEdit.aspx"
        Assert.Contains("href=""/System/FlashNavList.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' An about page for the navigation item to point at. FlashSort lists it with a script that
        ' puts its ID into the SortID field.
        web.Post(Web.Part3 & "/System/AboutEdit.aspx?Result=Save&ID=0", "AboutName", page, "ParentID", "0")
        Dim pageId = CLng(Sql("select ID from SytaVex_About where AboutName=?", page))
        Assert.Contains("getElementById('SortID').value='" & pageId & "'", web.Get(Web.Part3 & "/System/FlashSort.aspx?Datafrom=About"))
        Dim sortName = Unique("v"), sortId = AddSort(web, "Video", sortName, 0)
        ' For sorts, FlashSort lists the new video sort as link text instead.
        Assert.Contains(">" & sortName & "</a>", web.Get(Web.Part3 & "/System/FlashSort.aspx?Datafrom=Video"))
        ' Validation covers three cases: an empty name, a Link with no address, and an About item
        ' with SortID 0.
        Assert.Contains("Enter the name of the item.", web.Post(edit & "?Result=Save&ID=0", "NavName", "", "FlashMould", "About", "SortID", CStr(pageId)))
        Assert.Contains("Enter the address of the link.", web.Post(edit & "?Result=Save&ID=0", "NavName", first, "FlashMould", "Link", "NavUrl", ""))
        Assert.Contains("Pick the page or sort", web.Post(edit & "?Result=Save&ID=0", "NavName", first, "FlashMould", "About", "SortID", "0"))
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "NavName", first, "FlashMould", "About", "SortID", CStr(pageId), "Sequence", "2"))
        Dim firstId = CLng(Sql("select ID from SytaVex_FlashNav where NavName=?", first))
        ' The second item is a Link under the first, with a lower Sequence than its parent.
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=0", "NavName", second, "FlashMould", "Link", "NavUrl", "http://example.org/", "ParentID", CStr(firstId), "Sequence", "1"))
        Dim secondId = CLng(Sql("select ID from SytaVex_FlashNav where NavName=?", second))
        ' The list row holds the indented name, an empty other-name cell, then the mould followed
        ' by the address.
        Assert.Contains("<td>--" & second & "</td><td></td><td>Link http://example.org/</td>", web.Get(Web.Part3 & "/System/FlashNavList.aspx"))
        ' Switching the mould to Video with a video sort ID, and adding an other name, both
        ' persist.
        Assert.Contains(Saved, web.Post(edit & "?Result=Save&ID=" & firstId, "NavName", first, "NavOtherName", "Start", "FlashMould", "Video", "SortID", CStr(sortId), "Sequence", "3"))
        Assert.Equal("Video", Sql("select FlashMould from SytaVex_FlashNav where ID=?", firstId))
        Assert.Contains("value=""Start""", web.Get(edit & "?ID=" & firstId))
        ' Deleting the first item also removes the item under it.
        web.Get(edit & "?Result=Del&ID=" & firstId)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_FlashNav where ID in (?,?)", firstId, secondId))
    End Sub

    <Fact>
    Public Sub RotationSlidesAreListedAddedEditedAndDeleted()
        Part3Site.EnsureInstalled()
        ' The URL ends at "Result=", so each step adds List or Edit plus its own Job and ID.
        Dim web = Part3Site.SignIn(), file = Unique("r") & ".jpg", url = Web.Part3 & "/System/RotationEdit.aspx?Result="
        Assert.Contains("href=""/System/RotationEdit.aspx?Result=List""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' An empty FlashText is refused for an image slide.
        Assert.Contains("Enter the file of the picture.", web.Post(url & "Edit&Job=Save&ID=0", "FlashType", "Image", "FlashText", ""))
        Assert.Contains(Saved, web.Post(url & "Edit&Job=Save&ID=0", "FlashType", "Image", "FlashText", file))
        Dim id = CLng(Sql("select ID from SytaVex_Rotation where FlashText=?", file))
        ' The list row shows the ID, then the type, then the text.
        Assert.Contains("<td>" & id & "</td><td>Image</td><td>" & file & "</td>", web.Get(url & "List"))
        ' Saving the same ID with type Text changes the slide's type and its text.
        Assert.Contains(Saved, web.Post(url & "Edit&Job=Save&ID=" & id, "FlashType", "Text", "FlashText", file & " text"))
        Assert.Contains("value=""" & file & " text""", web.Get(url & "Edit&ID=" & id))
        Assert.Equal("Text", Sql("select FlashType from SytaVex_Rotation where ID=?", id))
        web.Get(url & "Edit&Job=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from SytaVex_Rotation where ID=?", id))
    End Sub

    <Fact>
    Public Sub TheTickedItemsOfAKindAreDeletedInBulkAndTheOthersStay()
        Part3Site.EnsureInstalled()
        ' Three blocks with unique names, whose IDs are kept as strings to post as Selectid
        ' values.
        Dim web = Part3Site.SignIn(), names = {Unique("x"), Unique("y"), Unique("z")}, ids As New List(Of String)
        Assert.Contains("href=""/System/List.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        For Each name In names
            web.Post(Web.Part3 & "/System/BlockEdit.aspx?Result=Save&ID=0", "BlockName", name, "Content", "bulk")
            ids.Add(CStr(Sql("select ID from SytaVex_Block where BlockName=?", name)))
        Next
        ' The bulk list gives each block a Selectid checkbox carrying its ID.
        Assert.Contains("name=""Selectid"" value=""" & ids(2) & """", web.Get(Web.Part3 & "/System/List.aspx?Datafrom=Block"))
        ' A post with no Selectid at all is refused.
        Assert.Contains("Tick the items to delete.", web.Post(Web.Part3 & "/System/DelContent.aspx?Result=Block"))
        ' A Result that names a table outside the deletable kinds is refused, even with a real ID.
        Assert.Contains("There is no such content.", web.Post(Web.Part3 & "/System/DelContent.aspx?Result=FlashCompanyAdmin", "Selectid", ids(0)))
        ' Selectid is posted twice, so two IDs are deleted and the count is reported. The third
        ' block must survive.
        Assert.Contains("2 deleted.", web.Post(Web.Part3 & "/System/DelContent.aspx?Result=Block", "Selectid", ids(0), "Selectid", ids(1)))
        Assert.Equal(0L, Sql("select count(*) from SytaVex_Block where ID in (?,?)", ids(0), ids(1)))
        Assert.Equal(1L, Sql("select count(*) from SytaVex_Block where ID=?", ids(2)))
        ' Removes the block that survived the bulk delete.
        Sql("delete from SytaVex_Block where ID=?", ids(2))
    End Sub

    <Fact>
    Public Sub SearchFindsAWordInTheTitlesAndTextsOfTheContent()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), word = Unique("w"), title = Unique("t")
        Assert.Contains("href=""/System/Search.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' The word sits only inside the about page's text, and only in the block's name. One
        ' search finding both shows it looks at titles and texts.
        Dim about = Sql("insert into SytaVex_About (AboutName,Content) values (?,?); select last_insert_rowid()", title, "text with " & word & " inside")
        Dim block = Sql("insert into SytaVex_Block (BlockName,Content) values (?,?); select last_insert_rowid()", word & " block", "")
        Dim page = web.Get(Web.Part3 & "/System/Search.aspx?Keyword=" & word)
        ' An about result gives the kind, the ID, the title and an edit link to that page.
        Assert.Contains("<td>About</td><td>" & about & "</td><td>" & title & "</td><td><a href=""/System/AboutEdit.aspx?ID=" & about & """>", page)
        Assert.Contains("<td>Block</td><td>" & block & "</td>", page)
        ' The word is unique, so exactly these two rows are found.
        Assert.Contains("<p>2 found.</p>", page)
        ' An empty keyword is refused with a message instead of listing everything.
        Assert.Contains("Enter a word to search for.", web.Get(Web.Part3 & "/System/Search.aspx?Keyword="))
        Sql("delete from SytaVex_About where ID=?", about)
        Sql("delete from SytaVex_Block where ID=?", block)
    End Sub

    <Fact>
    Public Sub TheDataPageShowsTheDatabaseAndTheRowsOfEachTable()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), page = web.Get(Web.Part3 & "/System/Admin_Data.aspx")
        Assert.Contains("href=""/System/Admin_Data.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' The database is named by its path relative to the site.
        Assert.Contains("Database: data/SytavexFlash.db", page)
        Assert.Contains("<td id=""FlashCompanyAdmin"">" & Sql("select count(*) from FlashCompanyAdmin") & "</td>", page)
        ' The settings table holds exactly one row, which the settings test relies on.
        Assert.Contains("<td id=""SytaVex_Config"">1</td>", page)
    End Sub

    ' The settings row is shared with the other part-3 tests: the test posts every field back as it
    ' was when it ends.
    <Fact>
    Public Sub SiteSettingsAreSavedWithTheMusicAndSlideShowListsAndAnEmptyTitleIsRefused()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), url = Web.Part3 & "/System/SetSite.aspx?Action=Save", title = Unique("site")
        Assert.Contains("href=""/System/SetSite.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' Every field of the settings form. Posting all of them keeps a save from blanking the
        ' ones a test does not change.
        Dim names = {"SiteTitle", "SiteUrl", "ComName", "Address", "ZipCode", "Telephone", "Fax", "Email", "Keywords", "Descriptions", "IcpNumber", "Copyright", "SiteDetail", "SiteJs", "FlashLogo", "FlashVideoMain", "textBgColor", "menuOverColor", "menuOutColor", "btnOverColor", "btnOutColor", "menuBgColor", "menuMainOverColor", "menuMainOutColor", "htmlBgColor"}
        Dim was As New List(Of String), changed As New List(Of String)
        For Each name In names
            ' "was" holds name/value pairs as they are now, for restoring. "changed" is identical
            ' except for the new title.
            was.Add(name) : was.Add(CStr(Sql("select " & name & " from SytaVex_Config")))
            changed.Add(name) : changed.Add(If(name = "SiteTitle", title, CStr(Sql("select " & name & " from SytaVex_Config"))))
        Next
        ' Music and slide show come from repeated form fields, not single ones, so they are saved
        ' here and restored by SQL.
        Dim music = CStr(Sql("select FlashMusic from SytaVex_Config")), slides = CStr(Sql("select FlashSlideShow from SytaVex_Config"))
        Try
            ' A post carrying only an empty SiteTitle is refused.
            Assert.Contains("Enter the site title.", web.Post(url, "SiteTitle", ""))
            ' The second music row is empty and is dropped. Each kept row is joined with "|": text
            ' and URL for music, plus the description for slides.
            changed.AddRange({"Show_Text", "Song A", "Show_Url", "music/a.mp3", "Show_Text", "", "Show_Url", "", "SlideShow_Text", "One", "SlideShow_Url", "one.jpg", "SlideShow_Exp", "The first"})
            Assert.Contains(Saved, web.Post(url, changed.ToArray()))
            Assert.Equal(title, Sql("select SiteTitle from SytaVex_Config"))
            Assert.Equal("Song A|music/a.mp3", Sql("select FlashMusic from SytaVex_Config"))
            Assert.Equal("One|one.jpg|The first", Sql("select FlashSlideShow from SytaVex_Config"))
            Dim form = web.Get(Web.Part3 & "/System/SetSite.aspx")
            Assert.Contains("name=""SiteTitle"" size=""50"" value=""" & title & """", form)
            ' The form shows the saved title and the first music row's URL back in their inputs.
            Assert.Contains("name=""Show_Url"" size=""40"" value=""music/a.mp3""", form)
        Finally
            ' This runs even when an assert fails. The "was" post carries no music or slide
            ' fields, so the SQL update that follows is what puts those lists back.
            web.Post(url, was.ToArray())
            Sql("update SytaVex_Config set FlashMusic=?, FlashSlideShow=?", music, slides)
        End Try
    End Sub

    <Fact>
    Public Sub ATemplateFileIsEditedOnDiskAndAPathOutOfTheFolderIsRefused()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), name = Unique("t") & ".htm"
        ' The template folder lies beside the database's folder, under System/themes/Skin1.
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(Part3Site.DbPath), "../System/themes/Skin1/" & name)
        Assert.Contains("href=""/System/ModifyTemplate.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' The file is written on disk first, so the page must find it there rather than through
        ' the database.
        IO.File.WriteAllText(file, "<p>old</p>")
        Try
            Assert.Contains(">Skin1/" & name & "</a>", web.Get(Web.Part3 & "/System/ModifyTemplate.aspx"))
            ' The content is HTML-encoded inside the textarea.
            Assert.Contains("&lt;p&gt;old&lt;/p&gt;</textarea>", web.Get(Web.Part3 & "/System/ModifyTemplate.aspx?File=Skin1/" & name))
            Assert.Contains(Saved, web.Post(Web.Part3 & "/System/ModifyTemplate.aspx?Action=Save&File=Skin1/" & name, "Content", "<p>new</p>"))
            ' The saved file holds exactly the posted text.
            Assert.Equal("<p>new</p>", IO.File.ReadAllText(file))
            ' A path that climbs out of the template folder is refused before anything is written.
            Assert.Contains("There is no such template file.", web.Post(Web.Part3 & "/System/ModifyTemplate.aspx?Action=Save&File=../../web.config", "Content", "x"))
        Finally
            ' The file is removed even if a check failed.
            IO.File.Delete(file)
        End Try
    End Sub

    ' A visitor's message (written straight to the table: the visitor's form is not part of the
    ' admin) is opened from the list, answered through MessageEdit and stamped with the reply time
    ' and the administrator; a missing subject is refused and nothing is written.
    <Fact>
    Public Sub AMessageIsAnsweredWithTheReplyTimeAndAMissingSubjectIsRefused()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), subject = Unique("m")
        Assert.Contains("href=""/System/MessageList.aspx""", web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx"))
        ' The message is inserted with a fixed add time and no reply, so its reply columns start
        ' as NULL.
        Dim id = Sql("insert into SytaVex_Message (mMesName,mContent,mLinkman,mCompany,mTelephone,mEmail,mAddTime) values (?,?,?,?,?,?,?); select last_insert_rowid()", subject, "When do you open", "Ann", "Acme", "555", "ann@example.org", "2026-01-02 10:00:00")
        ' The list, given the message's ID, also renders the reply form for that message.
        Dim form = web.Get(Web.Part3 & "/System/MessageList.aspx?Keyword=" & subject & "&ID=" & id)
        Assert.Contains("<td>" & subject & "</td><td>Ann</td><td>Acme</td>", form)
        Assert.Contains("action=""/System/MessageEdit.aspx?Result=1&amp;ID=" & id & """", form)
        Assert.Contains("name=""mAddTime"" value=""2026-01-02 10:00:00""", form)
        ' Name/value pairs, with an empty reply time, so any time found later was stamped by the
        ' page.
        Dim fields = {"mMesName", subject, "mContent", "When do you open", "mLinkman", "Ann", "mCompany", "Acme", "mTelephone", "555", "mEmail", "ann@example.org", "mAddTime", "2026-01-02 10:00:00", "mReplyTime", "", "mReplyContent", "At nine"}
        ' Clone gives a separate array, so blanking index 1 (the subject's value) leaves "fields"
        ' intact.
        Dim refused = CType(fields.Clone(), String())
        refused(1) = ""
        Assert.Contains("alert('<li>", web.Post(Web.Part3 & "/System/MessageEdit.aspx?Result=1&ID=" & id, refused))
        ' The reply column is still NULL, so the refused post wrote nothing.
        Assert.Equal(DBNull.Value, Sql("select mReplyContent from SytaVex_Message where ID=?", id))
        ' A successful answer returns a response containing this text.
        Assert.Contains("EnableSiteManageCode&Job=message", web.Post(Web.Part3 & "/System/MessageEdit.aspx?Result=1&ID=" & id, fields))
        Assert.Equal("At nine", Sql("select mReplyContent from SytaVex_Message where ID=?", id))
        ' The reply is marked with the signed-in administrator's name.
        Assert.Equal(Part3Site.AdminName, Sql("select mAdminMark from SytaVex_Message where ID=?", id))
        ' "ifnull(...) || ''" turns NULL into "" and any time into text, so anything other than ""
        ' means a reply time was stored.
        Assert.NotEqual("", Sql("select ifnull(mReplyTime,'') || '' from SytaVex_Message where ID=?", id))
        Sql("delete from SytaVex_Message where ID=?", id)
    End Sub
End Class
