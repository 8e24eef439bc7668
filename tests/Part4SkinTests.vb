Imports System.IO
Imports System.Text.RegularExpressions

' Part 4's back office: skins and skin sets, the style sheet, display and extension
' classes, keyword links, language strings, mail, filter and service-number settings, and the
' database file (settings, backup, restore, compact).
Public Class Part4SkinTests
    ''' <summary>
    ''' Installs the site if needed, then signs in as the admin; the returned Web carries that
    ''' session.
    ''' </summary>
    Private Shared Function SignIn() As Web
        Part4Site.EnsureInstalled()
        Dim web As New Web()
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword)
        Return web
    End Function

    Private Shared Function Url(page As String) As String
        Return Web.Part4 & "/Admin/" & page
    End Function

    ''' <summary>
    ''' A prefix plus eight hex digits of a new GUID, unique enough for rows in the shared database.
    ''' </summary>
    Private Shared Function Unique(prefix As String) As String
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' The value attribute of the input called name in a form page.
    Private Shared Function Field(page As String, name As String) As String
        ' The name must come before value in the same tag, since [^>]* cannot leave it; the match
        ' is HTML-decoded, and a missing input gives an empty string.
        Return Net.WebUtility.HtmlDecode(Regex.Match(page, "name=""" & name & """[^>]*value=""([^""]*)""").Groups(1).Value)
    End Function

    ' The text of the textarea called name in a form page.
    Private Shared Function Area(page As String, name As String) As String
        ' Matches only a textarea whose text holds no <, because [^<]* stops there; encoded markup
        ' still matches as entities and is decoded here.
        Return Net.WebUtility.HtmlDecode(Regex.Match(page, "<textarea name=""" & name & """[^>]*>([^<]*)</textarea>").Groups(1).Value)
    End Function

    ' The ID of the list row whose first input holds value.
    Private Shared Function RowID(page As String, value As String) As String
        ' Top rows read like <p>12: <input…, child rows carry a &nbsp;&nbsp;-- prefix, and some
        ' lists put Name: before the input; value goes into the pattern unescaped, which suits the
        ' letter-and-hex names the tests make, and no match gives an empty string.
        Return Regex.Match(page, "<p>(?:&nbsp;&nbsp;-- )?(\d+): (?:Name: )?<input type=""text"" name=""\w+"" value=""" & value & """").Groups(1).Value
    End Function

    ' The generated home page (settings: HtmlPath html/, IndexFileName index, FNExtName html).
    Private Shared ReadOnly IndexFile As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Part4Site.DbPath)), "html", "index.html")

    ' Marks the generated home page as stale, so a test sees whether a save wrote it again.
    Private Shared Function MarkIndexStale() As String
        ' Overwrites the home page file with a unique mark, creating its folder first; a later
        ' save that regenerates the page leaves the mark gone.
        Dim mark = Unique("stale")
        Directory.CreateDirectory(Path.GetDirectoryName(IndexFile))
        IO.File.WriteAllText(IndexFile, mark)
        Return mark
    End Function

    ''' <summary>
    ''' A new connection on each call to the site's database file; scalar integers come back as
    ''' Long.
    ''' </summary>
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub TheStyleSheetOfTheActiveSkinIsShownAndSaved()
        Dim web = SignIn()
        Dim page = web.Get(Url("Css.aspx")), old = Area(page, "cssjs")
        ' The active skin's style sheet is written into the page head, so its body rule appears
        ' before </head>.
        Assert.Contains("body{font-family:Arial, Helvetica, sans-serif;font-size:12px;}", page.Substring(0, page.IndexOf("</head>")))
        ' Six hex digits from a GUID make a valid colour that differs on each run.
        Dim css = "<style type=""text/css"">body{color:#" & Unique("").Substring(0, 6) & "}</style>"
        Assert.Contains("Saved.", web.Post(Url("CssUpdate.aspx"), "cssjs", css))
        Assert.Equal(css, Area(web.Get(Url("Css.aspx")), "cssjs"))
        ' The text is stored on the skin row that the settings table names as the one in use.
        Assert.Equal(css, Sql("select cssjs from Sytavex_Skin where ID in (select SysSkinID from Sytavex_Setting)"))
        ' Puts the original sheet back for the other tests.
        web.Post(Url("CssUpdate.aspx"), "cssjs", old)
    End Sub

    <Fact>
    Public Sub DisplayClassesAreAddedRenamedAndDeleted()
        Dim web = SignIn(), name = Unique("s")
        Assert.Contains("alert(", web.Post(Url("ShowUpdate.aspx?Action=Add"), "ClassName", "", "Orders", "1"))
        web.Post(Url("ShowUpdate.aspx?Action=Add"), "ClassName", name, "Orders", "7")
        ' The new class's ID is read from its row on the list page; an empty ID means the Add
        ' saved nothing.
        Dim id = RowID(web.Get(Url("ShowClass.aspx")), name)
        Assert.NotEqual("", id)
        web.Post(Url("ShowUpdate.aspx?Action=Edit&ID=" & id), "ClassName", name & "b", "Orders", "8")
        ' The rename keeps the same row ID.
        Assert.Equal(id, RowID(web.Get(Url("ShowClass.aspx")), name & "b"))
        web.Get(Url("ShowUpdate.aspx?Action=Del&ID=" & id))
        Assert.DoesNotContain(name, web.Get(Url("ShowClass.aspx")))
    End Sub

    <Fact>
    Public Sub ServiceNumbersAreAddedEditedAndDeleted()
        Dim web = SignIn(), name = Unique("q")
        ' A service number left empty is refused with an alert.
        Assert.Contains("alert(", web.Post(Url("ServiceQQ.aspx?Action=Add"), "QQName", name, "QQNum", "", "Orders", "1"))
        web.Post(Url("ServiceQQ.aspx?Action=Add"), "QQName", name, "QQNum", "10001", "Orders", "1")
        Dim id = RowID(web.Get(Url("ServiceQQ.aspx")), name)
        Assert.NotEqual("", id)
        web.Post(Url("ServiceQQ.aspx?Action=Edit&ID=" & id), "QQName", name, "QQNum", "10002", "Orders", "1")
        Assert.Equal("10002", Sql("select QQNum from Sytavex_ServiceQQ where ID=" & id))
        web.Get(Url("ServiceQQ.aspx?Action=Del&ID=" & id))
        Assert.DoesNotContain(name, web.Get(Url("ServiceQQ.aspx")))
    End Sub

    <Fact>
    Public Sub MailSettingsAreSaved()
        Dim web = SignIn()
        Dim page = web.Get(Url("SysMail.aspx"))
        ' Saves the selected mail object and the four text fields so that they can be posted back
        ' at the end.
        Dim old = {Regex.Match(page, "<option value=""(\d)"" selected").Groups(1).Value, Field(page, "MailServer"), Field(page, "MailName"), Field(page, "MailPassword"), Field(page, "MailAddress")}
        Dim server = Unique("smtp") & ".example"
        web.Post(Url("SysMail.aspx?Action=Save"), "MailObject", "4", "MailServer", server, "MailName", "user", "MailPassword", "secret", "MailAddress", "sender@example.com")
        page = web.Get(Url("SysMail.aspx"))
        Assert.Contains("<option value=""4"" selected=""selected"">", page)
        Assert.Equal(server, Field(page, "MailServer"))
        Assert.Equal("sender@example.com", Field(page, "MailAddress"))
        web.Post(Url("SysMail.aspx?Action=Save"), "MailObject", old(0), "MailServer", old(1), "MailName", old(2), "MailPassword", old(3), "MailAddress", old(4))
    End Sub

    <Fact>
    Public Sub FilterListsAreSaved()
        Dim web = SignIn()
        Dim page = web.Get(Url("SysBadStr.aspx"))
        ' The four textareas are read and posted back whole, with only Badstr changed by one
        ' |-separated word.
        Dim names = {"Nostr", "Badstr", "LimitUser", "LimitIP"}
        Dim old = names.Select(Function(n) Area(page, n)).ToArray()
        Dim word = Unique("w")
        web.Post(Url("SysBadStr.aspx?Action=Save"), "Nostr", old(0), "Badstr", old(1) & "|" & word, "LimitUser", old(2), "LimitIP", old(3))
        Assert.Equal(old(1) & "|" & word, Area(web.Get(Url("SysBadStr.aspx")), "Badstr"))
        Assert.Equal(old(1) & "|" & word, Sql("select Badstr from Sytavex_Filter"))
        ' The original lists are put back for the other tests.
        web.Post(Url("SysBadStr.aspx?Action=Save"), "Nostr", old(0), "Badstr", old(1), "LimitUser", old(2), "LimitIP", old(3))
    End Sub

    <Fact>
    Public Sub DatabaseSettingsNameTheDatabaseFileAndItsSize()
        Dim page = SignIn().Get(Url("DBConfig.aspx"))
        ' The page names the database by its path relative to the site and gives a non-zero size
        ' in bytes.
        Assert.Contains("<td>data/Sytavex.db</td>", page)
        Assert.Matches("<td>Size</td><td>[1-9]\d* bytes</td>", page)
    End Sub

    <Fact>
    Public Sub BackUpCopiesTheDatabaseFileIntoTheBackupFolder()
        Dim web = SignIn()
        ' The backup's file name comes from the page's message; the file lands in a backup folder
        ' beside the database.
        Dim name = Regex.Match(web.Get(Url("DBManage.aspx?Action=BackUp")), "Backed up as (Sytavex_\d+\.db)").Groups(1).Value
        Dim file = Path.Combine(Path.GetDirectoryName(Part4Site.DbPath), "backup", name)
        Assert.True(IO.File.Exists(file))
        Assert.Contains("<td>" & name & "</td>", web.Get(Url("DBManage.aspx")))
        ' Opening the copy shows that it is a working database that holds the admin account.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            conn.Open()
            Assert.Equal(Part4Site.AdminName, New Mono.Data.Sqlite.SqliteCommand("select AdminName from Sytavex_Admin where AdminName='" & Part4Site.AdminName & "'", conn).ExecuteScalar())
        End Using
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub RestoreCopiesABackupBackOverTheDatabase()
        Dim web = SignIn(), name = Unique("r")
        ' A backup that holds a display class the live database lacks.
        Dim file = Path.Combine(Path.GetDirectoryName(Part4Site.DbPath), "backup", name & ".db")
        Directory.CreateDirectory(Path.GetDirectoryName(file))
        IO.File.Copy(Part4Site.DbPath, file)
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & file)
            conn.Open()
            Call New Mono.Data.Sqlite.SqliteCommand("insert into Sytavex_ShowClass (ClassName) values ('" & name & "')", conn).ExecuteNonQuery()
        End Using
        ' Restoring copies the backup over the live file, so the list page then shows the class
        ' that only the backup had.
        Assert.Contains("Restored.", web.Get(Url("DBManage.aspx?Action=Restore&File=" & name & ".db")))
        Assert.Contains(name, web.Get(Url("ShowClass.aspx")))
        ' A file name with no matching backup is answered with a message.
        Assert.Contains("No such backup.", web.Get(Url("DBManage.aspx?Action=Restore&File=missing.db")))
        ' Removes the class from the database that is now live.
        Sql("delete from Sytavex_ShowClass where ClassName='" & name & "'")
        IO.File.Delete(file)
    End Sub

    <Fact>
    Public Sub CompactVacuumsTheDatabaseFile()
        Dim web = SignIn(), name = Unique("c")
        ' Free pages left by a deleted row are what VACUUM gives back.
        Sql("insert into Sytavex_Keyword (Keyword,LinkUrl) values ('" & name & "','" & New String("x"c, 200000) & "'); delete from Sytavex_Keyword where Keyword='" & name & "'")
        ' The size is taken after the delete, so any shrink comes from compacting.
        Dim before = New FileInfo(Part4Site.DbPath).Length
        ' The page reports the sizes before and after; both the reported size and the real file
        ' size must go down.
        Dim m = Regex.Match(web.Get(Url("DBManage.aspx?Action=Compact")), "Compacted: (\d+) bytes before, (\d+) bytes after")
        Assert.True(m.Success)
        Assert.True(CLng(m.Groups(2).Value) < CLng(m.Groups(1).Value))
        Assert.True(New FileInfo(Part4Site.DbPath).Length < before)
    End Sub

    <Fact>
    Public Sub SkinsAndTheirTemplatesAreAddedEditedAndDeleted()
        Dim web = SignIn(), name = Unique("k")
        ' A skin with no title is refused with an alert.
        Assert.Contains("alert(", web.Post(Url("SkinClassAdd.aspx?Action=Save"), "SkinTitle", ""))
        web.Post(Url("SkinClassAdd.aspx?Action=Save"), "SkinTitle", name, "SkinCode", "c", "SkinAuthor", "me", "FileUrl1", "", "FileUrl2", "", "CssJsStr", "<style>p{}</style>", "HeaderStr", "<div>" & name & "</div>", "BottomStr", "b", "IndexStr", "i", "SearchStr", "s", "SiteMapStr", "m")
        ' The skin list heads each skin with <h3>ID: name</h3>, which gives the new ID.
        Dim id = Regex.Match(web.Get(Url("SkinList.aspx")), "<h3>(\d+): " & name & "</h3>").Groups(1).Value
        Assert.NotEqual("", id)
        ' The edit form shows the saved header HTML-encoded inside its textarea.
        Assert.Contains("&lt;div&gt;" & name & "&lt;/div&gt;</textarea>", web.Get(Url("SkinClassEdit.aspx?ID=" & id)))
        ' The edit form posts fields under other names than the add form: SkinName, cssjs, header
        ' and the like.
        web.Post(Url("SkinClassEdit.aspx?Action=Save&ID=" & id), "SkinName", name, "SkinCode", "c", "SkinAuthor", "me", "FileUrl1", "", "FileUrl2", "", "cssjs", "", "header", "<p>h</p>", "bottom", "", "indextemplate", "", "searchtemplate", "", "sitemaptemplate", "")
        Assert.Equal("<p>h</p>", Sql("select header from Sytavex_Skin where ID=" & id))
        ' A template with an empty Skinstr is refused.
        Assert.Contains("alert(", web.Post(Url("SkinAdd.aspx?Action=Save"), "SkinID", id, "ParentID", "5", "SkinName", "List", "FName", "list", "Orders", "0", "Skinstr", ""))
        web.Post(Url("SkinAdd.aspx?Action=Save"), "SkinID", id, "ParentID", "5", "SkinName", "List", "FName", "list", "Orders", "0", "Skinstr", "<ul>{$show_listpro(0,0)}</ul>")
        ' The template list shows ParentID 5 as Product list and, after the edit, 6 as Product
        ' page.
        Dim tid = Regex.Match(web.Get(Url("SkinList.aspx?SkinID=" & id)), "<tr><td>(\d+)</td><td>Product list</td><td>List</td>").Groups(1).Value
        Assert.NotEqual("", tid)
        Assert.Contains("&lt;ul&gt;{$show_listpro(0,0)}&lt;/ul&gt;</textarea>", web.Get(Url("SkinEdit.aspx?ID=" & tid)))
        web.Post(Url("SkinEdit.aspx?Action=Save&ID=" & tid), "ParentID", "6", "SkinName", "Page", "FName", "page", "Orders", "1", "Skinstr", "<div>x</div>")
        Assert.Contains("<tr><td>" & tid & "</td><td>Product page</td><td>Page</td>", web.Get(Url("SkinList.aspx?SkinID=" & id)))
        ' Del removes one template; DelSkin then removes the skin.
        web.Get(Url("SkinList.aspx?Action=Del&ID=" & tid))
        Assert.DoesNotContain("<tr><td>" & tid & "</td>", web.Get(Url("SkinList.aspx?SkinID=" & id)))
        web.Get(Url("SkinList.aspx?Action=DelSkin&ID=" & id))
        Assert.DoesNotContain(name, web.Get(Url("SkinList.aspx")))
    End Sub

    <Fact>
    Public Sub TheSkinInUseIsTheOneTheNextGeneratedPageUses()
        ' active holds the ID of the skin in use, so the test can switch back to it.
        Dim web = SignIn(), name = Unique("k"), active = Sql("select SysSkinID from Sytavex_Setting")
        ' A copy of the active skin and its templates whose header carries a mark.
        Dim id = Sql("insert into Sytavex_Skin (SkinName,cssjs,header,bottom,indextemplate,searchtemplate,sitemaptemplate) select '" & name & "',cssjs,header || '<!--" & name & "-->',bottom,indextemplate,searchtemplate,sitemaptemplate from Sytavex_Skin where ID=" & active & "; select last_insert_rowid()")
        ' Copies the active skin's templates too, so the copy can build each page the active one
        ' builds.
        Sql("insert into Sytavex_SkinClass (SkinID,ParentID,SkinName,Skinstr,FName,Orders) select " & id & ",ParentID,SkinName,Skinstr,FName,Orders from Sytavex_SkinClass where SkinID=" & active)
        Assert.Contains("now in use", web.Get(Url("SkinList.aspx?Action=Use&ID=" & id)))
        ' The skin in use cannot be deleted.
        Assert.Contains("cannot be deleted", web.Get(Url("SkinList.aspx?Action=DelSkin&ID=" & id)))
        ' DBUpdate regenerates the pages, so the home page now carries the copy's mark.
        web.Post(Url("DBUpdate.aspx?Action=Update"))
        Assert.Contains("<!--" & name & "-->", IO.File.ReadAllText(IndexFile))
        ' Switching back and regenerating removes the mark, after which the copy is no longer in
        ' use and can be deleted along with its templates.
        web.Get(Url("SkinList.aspx?Action=Use&ID=" & active))
        web.Post(Url("DBUpdate.aspx?Action=Update"))
        Assert.DoesNotContain(name, IO.File.ReadAllText(IndexFile))
        Assert.Contains("Deleted.", web.Get(Url("SkinList.aspx?Action=DelSkin&ID=" & id)))
        Assert.Equal(0L, Sql("select count(*) from Sytavex_SkinClass where SkinID=" & id))
    End Sub

    <Fact>
    Public Sub ExtensionClassesAreSavedAndTheHomePageIsGeneratedAgain()
        Dim web = SignIn(), name = Unique("e")
        Assert.Contains("alert(", web.Post(Url("ExtClassUpdate.aspx?Action=Add"), "ClassName", "", "ParentID", "0", "Orders", "0"))
        Dim stale = MarkIndexStale()
        ' Adding a class regenerates the home page, which replaces the stale mark.
        Assert.Contains("generated again", web.Post(Url("ExtClassUpdate.aspx?Action=Add"), "ClassName", name, "ParentID", "0", "Orders", "0"))
        Assert.DoesNotContain(stale, IO.File.ReadAllText(IndexFile))
        Dim top = RowID(web.Get(Url("ExtClass.aspx")), name)
        ' The second class is placed under the first through ParentID.
        web.Post(Url("ExtClassUpdate.aspx?Action=Add"), "ClassName", name & "c", "ParentID", top, "Orders", "0")
        Dim child = RowID(web.Get(Url("ExtClass.aspx")), name & "c")
        web.Post(Url("ExtClassUpdate.aspx?Action=Edit&ID=" & child), "ClassName", name & "d", "ParentID", top, "Orders", "1")
        Assert.Equal(CLng(top), Sql("select ParentID from Sytavex_ExtClass where ClassName='" & name & "d'"))
        ' Deleting the top class leaves no name starting with name in the list, so its child is
        ' gone from the list too.
        web.Get(Url("ExtClassUpdate.aspx?Action=Del&ID=" & top))
        Assert.DoesNotContain(name, web.Get(Url("ExtClass.aspx")))
    End Sub

    <Fact>
    Public Sub KeywordLinksAreSavedAndTheHomePageIsGeneratedAgain()
        Dim web = SignIn(), name = Unique("w")
        ' A keyword without a link is refused with an alert.
        Assert.Contains("alert(", web.Post(Url("KeywordUpdate.aspx?Action=Add"), "Keyword", name, "LinkUrl", "", "Orders", "0"))
        Dim stale = MarkIndexStale()
        ' Saving a keyword link also regenerates the home page.
        Assert.Contains("generated again", web.Post(Url("KeywordUpdate.aspx?Action=Add"), "Keyword", name, "LinkUrl", "http://example.com/a", "Orders", "0"))
        Assert.DoesNotContain(stale, IO.File.ReadAllText(IndexFile))
        Dim id = RowID(web.Get(Url("Keyword.aspx")), name)
        web.Post(Url("KeywordUpdate.aspx?Action=Edit&ID=" & id), "Keyword", name, "LinkUrl", "http://example.com/b", "Orders", "0")
        Assert.Equal("http://example.com/b", Sql("select LinkUrl from Sytavex_Keyword where ID=" & id))
        web.Get(Url("KeywordUpdate.aspx?Action=Del&ID=" & id))
        Assert.DoesNotContain(name, web.Get(Url("Keyword.aspx")))
    End Sub

    <Fact>
    Public Sub TheNextGeneratedPageShowsAnEditedLanguageString()
        Dim web = SignIn()
        Dim page = web.Get(Url("SysLanguage.aspx"))
        ' The row labelled LangSearchInfo gives the number in its input's name: L followed by the
        ' string's ID.
        Dim id = Regex.Match(page, "<td>LangSearchInfo</td><td><input type=""text"" name=""L(\d+)""").Groups(1).Value
        Dim old = Field(page, "L" & id), text = Unique("Find articles ")
        web.Post(Url("SysLanguage.aspx?Action=Save"), "L" & id, text)
        ' The edited text reaches the home page only once DBUpdate regenerates it.
        web.Post(Url("DBUpdate.aspx?Action=Update"))
        Assert.Contains(text, IO.File.ReadAllText(IndexFile))
        ' Puts the old text back and regenerates, so later tests see the usual home page.
        web.Post(Url("SysLanguage.aspx?Action=Save"), "L" & id, old)
        web.Post(Url("DBUpdate.aspx?Action=Update"))
    End Sub

    <Fact>
    Public Sub TheUpgradeAddsAMissingTableAndGeneratesThePagesAgain()
        Dim web = SignIn()
        ' Dropping a table leaves the upgrade one table to add back.
        Sql("drop table Sytavex_ServiceQQ")
        Dim stale = MarkIndexStale()
        ' The upgrade reports the one table it created and regenerates the home page.
        Assert.Contains("Tables added: 1 (Sytavex_ServiceQQ)", web.Post(Url("DBUpdate.aspx?Action=Update")))
        Assert.Equal(0L, Sql("select count(*) from Sytavex_ServiceQQ"))
        Assert.DoesNotContain(stale, IO.File.ReadAllText(IndexFile))
        ' A second run finds nothing missing, so it adds no tables or columns.
        Assert.Contains("Tables added: 0. Columns added: 0.", web.Post(Url("DBUpdate.aspx?Action=Update")))
    End Sub
End Class
