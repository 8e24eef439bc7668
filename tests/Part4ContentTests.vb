Imports System.IO
Imports System.Text.RegularExpressions

' Part 4's articles, products with their images, job openings with the applications sent for them,
' and downloads through HTTP; each save regenerates the item's page and its catalog's list under
' /<HtmlPath> through the generator.
Public Class Part4ContentTests
    ''' <summary>
    ''' The web root is the parent of the database file's folder; generated pages go into its html
    ''' folder.
    ''' </summary>
    Private Shared ReadOnly WebRoot As String = Path.GetDirectoryName(Path.GetDirectoryName(Part4Site.DbPath))
    Private Shared ReadOnly HtmlDir As String = Path.Combine(WebRoot, "html")

    Private Shared Function SignIn() As Web
        Dim web As New Web()
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword)
        Return web
    End Function

    ' Straight to the database: rows that the test needs before its pages run (a catalog, member
    ' levels, a member, a download), and the rows a test made go again afterwards.
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function Name() As String
        Return "t" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' A catalog whose pages go to /html/<file>.html and /html/<file>/<ID>.html.
    Private Shared Function AddCatalog(fname As String) As String
        ' The row goes in directly, so the ID is computed as one more than the largest, or 1 on an
        ' empty table. The max(ID) read back in the same batch returns that ID, and CStr turns it
        ' into text for URLs and later SQL.
        Return CStr(Sql("insert into sytavex_catalog (ID,title,filename,filetype) values ((select ifnull(max(ID),0)+1 from sytavex_catalog),'" & fname & "','" & fname & "','html'); select max(ID) from sytavex_catalog"))
    End Function

    Private Shared Sub RemoveCatalog(id As String, fname As String)
        Sql("delete from sytavex_catalog where ID=" & id)
        ' Item pages live in a folder named after the catalog, which is removed with its contents.
        ' File.Delete does not throw when the list page was never written.
        If Directory.Exists(Path.Combine(HtmlDir, fname)) Then Directory.Delete(Path.Combine(HtmlDir, fname), True)
        File.Delete(Path.Combine(HtmlDir, fname & ".html"))
    End Sub

    Private Shared Function Md5Hex(text As String) As String
        Using md5 = Security.Cryptography.MD5.Create()
            ' Gives the lowercase hex MD5 of the UTF-8 text, the form the member row's password is
            ' written in. Signing in later with the plain "secret" then matches.
            Return BitConverter.ToString(md5.ComputeHash(System.Text.Encoding.UTF8.GetBytes(text))).Replace("-", "").ToLower()
        End Using
    End Function

    <Fact>
    Public Sub ArticlesAreAddedEditedAndDeletedAndEachSaveRegeneratesTheirPages()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), fname = Name(), cid = AddCatalog(fname), title = Name()
        ' Finally removes the rows and the catalog folder even when an assertion fails partway.
        Try
            Assert.Contains("value=""" & cid & """", web.Get(Web.Part4 & "/Admin/InfoAdd.aspx?cid=" & cid))
            ' An empty title is refused. The add below also answers with an alert, so there the
            ' alert only shows a message came back; the list lookup proves the save.
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Add", "ParentID", cid, "Title", "", "Content", "x"))
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Add", "ParentID", cid, "Title", title, "Author", "Ann", "Content", "First body"))
            ' The row shows the ID, the catalog's title (AddCatalog uses the file name as the
            ' title) and the article's title.
            Dim id = Regex.Match(web.Get(Web.Part4 & "/Admin/InfoList.aspx?cid=" & cid), "<tr><td>(\d+)</td><td>" & fname & "</td><td>" & title & "</td>").Groups(1).Value
            Assert.NotEqual("", id)
            ' The item page is html/<fname>/<id>.html and the catalog's list is html/<fname>.html,
            ' both built from AddCatalog's file name.
            Dim page = Path.Combine(HtmlDir, fname, id & ".html"), list = Path.Combine(HtmlDir, fname & ".html")
            Assert.Contains("First body", File.ReadAllText(page))
            Assert.Contains("/html/" & fname & "/" & id & ".html", File.ReadAllText(list))
            ' The written page is also served over HTTP at the same path under the site.
            Assert.Contains("First body", web.Get(Web.Part4 & "/html/" & fname & "/" & id & ".html"))
            Assert.Contains(">" & title & "</a>", web.Get(Web.Part4 & "/Index.aspx"))
            ' With both SID and PostID, the preview answers with the item's page rather than the
            ' catalog's.
            Assert.Contains("First body", web.Get(Web.Part4 & "/Admin/RedirectPage.aspx?SID=" & cid & "&PostID=" & id))
            ' InfoAdd with an ID doubles as the edit form, filled with the saved title.
            Assert.Contains("value=""" & title & """", web.Get(Web.Part4 & "/Admin/InfoAdd.aspx?ID=" & id))
            ' A newer article: the first one's page links it as the next; a refused edit keeps the page.
            Dim other = Name()
            web.Post(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Add", "ParentID", cid, "Title", other, "Content", "Next body")
            Dim id2 = CStr(Sql("select ID from Sytavex_Info where Title='" & other & "'"))
            ' Adding a second article in the same catalog rewrites the first one's page, so its
            ' next link points at the new one.
            Assert.Contains("Next article: <a href=""/html/" & fname & "/" & id2 & ".html"">", File.ReadAllText(page))
            ' An edit with an empty title is refused, and the page written before is left in
            ' place.
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Edit&ID=" & id, "ParentID", cid, "Title", "", "Content", "x"))
            Assert.True(File.Exists(page))
            web.Post(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Edit&ID=" & id, "ParentID", cid, "Title", title & "b", "Content", "Second body")
            Assert.Contains("Second body", File.ReadAllText(page))
            Assert.Contains(title & "b", File.ReadAllText(list))
            ' The delete runs through a GET. It removes the item page, rewrites the neighbour's
            ' page and rewrites the catalog list.
            web.Get(Web.Part4 & "/Admin/InfoUpdate.aspx?Action=Del&ID=" & id)
            Assert.False(File.Exists(page))
            ' Once the first article is gone, the second one's page is rewritten with no previous
            ' article.
            Assert.Contains("Previous article: None", File.ReadAllText(Path.Combine(HtmlDir, fname, id2 & ".html")))
            Assert.DoesNotContain(title, File.ReadAllText(list))
            Assert.Equal(0L, Sql("select count(*) from Sytavex_Info where ID=" & id))
        Finally
            ' Deleting by ParentID removes both articles, including any left when an assertion
            ' failed before the delete.
            Sql("delete from Sytavex_Info where ParentID=" & cid)
            RemoveCatalog(cid, fname)
        End Try
    End Sub

    <Fact>
    Public Sub ProductsAndTheirImagesAreSavedAndTheProductPageRegenerated()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), fname = Name(), cid = AddCatalog(fname), title = Name()
        Try
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/ProShowUpdate.aspx?Action=Add", "ParentID", cid, "Title", "", "Price", "1"))
            web.Post(Web.Part4 & "/Admin/ProShowUpdate.aspx?Action=Add", "ParentID", cid, "Title", title, "CodeID", "C1", "Price", "12.5", "Content", "Product body")
            ' The row also shows the code and the price as posted, with 12.5 kept as 12.5.
            Dim id = Regex.Match(web.Get(Web.Part4 & "/Admin/ProShowList.aspx?cid=" & cid), "<tr><td>(\d+)</td><td>" & fname & "</td><td>" & title & "</td><td>C1</td><td>12.5</td>").Groups(1).Value
            Assert.NotEqual("", id)
            Dim page = Path.Combine(HtmlDir, fname, id & ".html")
            Assert.Contains("Product body", File.ReadAllText(page))
            ' A second product with only the required fields makes the first product's page gain a
            ' next link.
            web.Post(Web.Part4 & "/Admin/ProShowUpdate.aspx?Action=Add", "ParentID", cid, "Title", title & "n", "Price", "1")
            Assert.Contains("Next product: <a href=""/html/" & fname & "/" & CStr(Sql("select ID from Sytavex_Product where Title='" & title & "n'")) & ".html"">", File.ReadAllText(page))
            Assert.Contains(title, File.ReadAllText(Path.Combine(HtmlDir, fname & ".html")))
            Assert.Contains("value=""12.5""", web.Get(Web.Part4 & "/Admin/ProShowEdit.aspx?ID=" & id))
            ' An image with an empty FileUrl is refused.
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/ProImage.aspx?Action=Add&ID=" & id, "Title", "Side", "FileUrl", ""))
            web.Post(Web.Part4 & "/Admin/ProImage.aspx?Action=Add&ID=" & id, "Title", "Side", "FileUrl", "/img/" & title & ".jpg")
            ' The image list links each image with ImgID=<id>; the first match is the image just
            ' added.
            Dim img = Regex.Match(web.Get(Web.Part4 & "/Admin/ProImage.aspx?ID=" & id), "ImgID=(\d+)").Groups(1).Value
            Assert.NotEqual("", img)
            ' Saving the product again rewrites its page, which then shows the image added above.
            web.Post(Web.Part4 & "/Admin/ProShowUpdate.aspx?Action=Edit&ID=" & id, "ParentID", cid, "Title", title, "CodeID", "C1", "Price", "13", "Content", "Product body")
            Assert.Contains("/img/" & title & ".jpg", File.ReadAllText(page))
            web.Get(Web.Part4 & "/Admin/ProImage.aspx?Action=Del&ID=" & id & "&ImgID=" & img)
            Assert.DoesNotContain(title & ".jpg", web.Get(Web.Part4 & "/Admin/ProImage.aspx?ID=" & id))
            web.Get(Web.Part4 & "/Admin/ProShowUpdate.aspx?Action=Del&ID=" & id)
            Assert.False(File.Exists(page))
            Assert.Equal(0L, Sql("select count(*) from Sytavex_Product where ID=" & id))
        Finally
            ' Images go first, found through the products of this catalog, because the product
            ' rows are needed to find them.
            Sql("delete from Sytavex_ProImage where ProID in (select ID from Sytavex_Product where ParentID=" & cid & "); delete from Sytavex_Product where ParentID=" & cid)
            RemoveCatalog(cid, fname)
        End Try
    End Sub

    <Fact>
    Public Sub AJobOpeningIsSavedAndTheApplicationsSentForItAreListedAndOpened()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), fname = Name(), cid = AddCatalog(fname), title = Name(), applicant = Name()
        ' Keeps the settings row's current job catalog and points it at the test's own catalog;
        ' Finally restores it.
        Dim before = Sql("select CateJobID from Sytavex_Setting")
        Sql("update Sytavex_Setting set CateJobID=" & cid)
        Try
            Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/JobUpdate.aspx?Action=Add", "Title", "", "JobNum", "1"))
            ' Dates are posted as yyyy-MM-dd, and the edit form shows JobEnd back in the same
            ' form.
            web.Post(Web.Part4 & "/Admin/JobUpdate.aspx?Action=Add", "Title", title, "JobNum", "2", "JobZone", "Berlin", "JobStart", "2026-12-01", "JobEnd", "2027-01-31", "Content", "Job body")
            Dim id = Regex.Match(web.Get(Web.Part4 & "/Admin/JobList.aspx"), "<tr><td>(\d+)</td><td>" & title & "</td>").Groups(1).Value
            Assert.NotEqual("", id)
            Dim page = File.ReadAllText(Path.Combine(HtmlDir, fname, id & ".html"))
            Assert.Contains("Job body", page)
            ' The job page carries an application form whose JobID field holds this job's ID, the
            ' field the public submit page reads.
            Assert.Contains("name=""JobID"" value=""" & id & """", page)
            Assert.Contains("value=""2027-01-31""", web.Get(Web.Part4 & "/Admin/JobEdit.aspx?ID=" & id))
            ' A fresh browser without cookies sends the application, so applying needs no sign-in.
            Call New Web().Post(Web.Part4 & "/SubmitApplyJob.aspx", "JobID", id, "TrueName", applicant, "Gender", "0", "Tel", "555", "Email", "a@b.c", "WorkIntro", "Ten years")
            Dim list = web.Get(Web.Part4 & "/Admin/JobApplyList.aspx?JobID=" & id)
            ' A new application is listed with the job's title, the applicant's fields and the
            ' state New.
            Dim apply = Regex.Match(list, "<tr><td>(\d+)</td><td>" & title & "</td><td>" & applicant & "</td><td>555</td><td>a@b.c</td><td>New</td>").Groups(1).Value
            Assert.NotEqual("", apply)
            Dim shown = web.Get(Web.Part4 & "/Admin/JobApplyShow.aspx?ID=" & apply)
            Assert.Contains("<th>Name</th><td>" & applicant & "</td>", shown)
            Assert.Contains("<th>Work history</th><td>Ten years</td>", shown)
            ' After the application is opened, the list filtered with StateID=1 shows it as Read.
            Assert.Contains(">Read</td>", web.Get(Web.Part4 & "/Admin/JobApplyList.aspx?JobID=" & id & "&StateID=1"))
            web.Get(Web.Part4 & "/Admin/JobUpdate.aspx?Action=Del&ID=" & id)
            Assert.False(File.Exists(Path.Combine(HtmlDir, fname, id & ".html")))
        Finally
            ' Appending "" makes a Nothing result into an empty string, and Val turns that into 0,
            ' so the update always gets a number.
            Sql("update Sytavex_Setting set CateJobID=" & Val(before & ""))
            ' Deleting by the generated names also catches rows left when an assertion failed
            ' before the delete step.
            Sql("delete from Sytavex_JobApply where TrueName='" & applicant & "'; delete from Sytavex_Job where Title='" & title & "'")
            RemoveCatalog(cid, fname)
        End Try
    End Sub

    ' The seed settings name no job catalog (CateJobID 0): the opening is saved, with no list page.
    <Fact>
    Public Sub AJobOpeningIsSavedWhileTheSettingsNameNoJobCatalog()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), title = Name(), before = Sql("select CateJobID from Sytavex_Setting")
        Sql("update Sytavex_Setting set CateJobID=0")
        Try
            ' The exact success message shows that an opening is stored even with no job catalog
            ' to write pages into.
            Assert.Contains("alert('Job opening saved.')", web.Post(Web.Part4 & "/Admin/JobUpdate.aspx?Action=Add", "Title", title, "Content", "Job body"))
        Finally
            Sql("update Sytavex_Setting set CateJobID=" & Val(before & ""))
            Sql("delete from Sytavex_Job where Title='" & title & "'")
        End Try
    End Sub

    <Fact>
    Public Sub ADownloadIsRefusedBelowItsMemberLevelAndSentWhenTheLevelAllowsAndItsCountGoesUp()
        Part4Site.EnsureInstalled()
        ' Two member levels are created: the member starts at Low (Orders 5) and the download
        ' needs High (Orders 10).
        Dim member = Name(), low = Sql("insert into Sytavex_MemberLevel (LevelName,Orders) values ('Low',5); select last_insert_rowid()")
        Dim high = Sql("insert into Sytavex_MemberLevel (LevelName,Orders) values ('High',10); select last_insert_rowid()")
        ' IsCheck 1 and IsLock 0 make a member who can sign in, and the password is stored as its
        ' hash.
        Sql("insert into Sytavex_Member (UserName,PassWord,LevelID,IsCheck,IsLock,AddTime) values ('" & member & "','" & Md5Hex("secret") & "'," & low & ",1,0,datetime('now'))")
        Dim fname = Path.Combine(HtmlDir, member & ".txt")
        ' The file goes into the html folder, which the download's FilePath /html/<member>.txt
        ' points at.
        Directory.CreateDirectory(HtmlDir)
        File.WriteAllText(fname, "file body " & member)
        Dim id = Sql("insert into Sytavex_Down (ParentID,Title,FilePath,LevelID,AddTime) values (0,'" & member & "','/html/" & member & ".txt'," & high & ",datetime('now')); select last_insert_rowid()")
        Try
            Dim visitor As New Web()
            ' A visitor who is not signed in is refused with an alert.
            Assert.Contains("alert(", visitor.Get(Web.Part4 & "/DownLoad.aspx?ID=" & id))
            visitor.Post(Web.Part4 & "/MemberCENTER/LoginCheck.aspx", "UserID", member, "UserPW", "secret")
            ' Signed in at the Low level, the member is still refused, and the response must not
            ' contain the file's text.
            Dim refused = visitor.Get(Web.Part4 & "/DownLoad.aspx?ID=" & id)
            Assert.Contains("alert(", refused)
            Assert.DoesNotContain("file body", refused)
            ' The level is raised in the database only. The next request in the same session
            ' succeeds, so the download checks the level stored now, not the one at sign-in.
            Sql("update Sytavex_Member set LevelID=" & high & " where UserName='" & member & "'")
            Assert.Equal("file body " & member, visitor.Get(Web.Part4 & "/DownLoad.aspx?ID=" & id))
            ' Two reads in a row return 1 and then 2, the second from a browser without cookies.
            ' The count rises with each read of this script and needs no sign-in.
            Assert.Equal("document.write('1');", visitor.Get(Web.Part4 & "/DownLoadNum.aspx?ID=" & id))
            Assert.Equal("document.write('2');", New Web().Get(Web.Part4 & "/DownLoadNum.aspx?ID=" & id))
        Finally
            ' Removes the file and the download, member and level rows the test made.
            File.Delete(fname)
            Sql("delete from Sytavex_Down where ID=" & id & "; delete from Sytavex_Member where UserName='" & member & "'; delete from Sytavex_MemberLevel where ID in (" & low & "," & high & ")")
        End Try
    End Sub
End Class
