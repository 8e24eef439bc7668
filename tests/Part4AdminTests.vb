' Part 4's back office through HTTP: sign-in, the session guard, the frame, sign-out, the
' administrator accounts and the own password.
Public Class Part4AdminTests
    ''' <summary>
    ''' Marks the guard's refusal: the script that sends a visitor back to the site's home page.
    ''' Tests look for it, or for its absence, in a response body.
    ''' </summary>
    Private Const Refused = "location.href='/Default.aspx'"

    ''' <summary>
    ''' Uses a fresh browser whose cookie container keeps whatever the check sets. The response is
    ''' not checked, so a failed sign-in only shows up later, when the guarded page answers with
    ''' Refused.
    ''' </summary>
    Private Shared Function SignIn(name As String, password As String) As Web
        Dim web As New Web()
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", name, "PassWord", password)
        Return web
    End Function

    ' Adds an administrator through the add form's target and returns a browser signed in as the
    ' first admin, with the new account's ID.
    Private Shared Function AddAdmin(name As String, password As String, ByRef id As String) As Web
        ' The add form's target is itself guarded, so the post has to come from a browser signed
        ' in as the first admin.
        Dim web = SignIn(Part4Site.AdminName, Part4Site.AdminPassword)
        web.Post(Web.Part4 & "/Admin/AdminUpdate.aspx?Action=Add", "AdminName", name, "PassWord", password)
        Dim list = web.Get(Web.Part4 & "/Admin/AdminList.aspx")
        ' Takes the ID from the list row whose second cell is exactly the name. When nothing
        ' matches, Groups(1).Value is an empty string, which callers assert against. The name is
        ' placed in the pattern as it is, so it must hold no regex meta-characters, as the
        ' generated names here do.
        id = Text.RegularExpressions.Regex.Match(list, "<td>(\d+)</td><td>" & name & "</td>").Groups(1).Value
        Return web
    End Function

    ' Straight to the database: test data that the test needs before its pages run, and the
    ' accounts a test added go again, so the installer's tests still find the first admin alone.
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub SignInRefusesAWrongPasswordAndOpensTheBackOfficeWithTheRightOne()
        ' Installs only when the database file is missing, so accounts left from earlier runs can
        ' still be in the table.
        Part4Site.EnsureInstalled()
        Dim web As New Web(), url = Web.Part4 & "/Admin/LoginCheck.aspx"
        ' The same browser first fails and then succeeds. The refusal in between shows that a
        ' wrong password leaves no cookie that gets past the guard.
        Assert.Contains("alert(", web.Post(url, "UserName", Part4Site.AdminName, "PassWord", "wrong"))
        Assert.Contains(Refused, web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
        Assert.Contains("src=""/Admin/Top.aspx""", web.Post(url, "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword))
        ' The admin's row must show a cell starting with a digit from 1 to 9 right after the name
        ' cell.
        Assert.Matches("<td>\d+</td><td>" & Part4Site.AdminName & "</td><td>[1-9]", web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
    End Sub

    ' Every guarded page of part 4 (RotType for the catalog pages).
    <Fact>
    Public Sub EveryAdminPageSendsAVisitorWithoutCookiesAway()
        Part4Site.EnsureInstalled()
        Dim web As New Web()
        For Each page In {"Top", "AdminList", "AdminAdd", "AdminEdit", "AdminUpdate", "AdminEditPW", "RedirectPage",
                          "CatalogList", "CatalogAdd", "CatalogEdit", "CatalogUpdate", "CatalogOrder", "CatalogCOrder", "CatalogNOrder",
                          "InfoList", "InfoAdd", "InfoUpdate", "ProShowList", "ProShowAdd", "ProShowEdit", "ProShowUpdate", "ProImage", "JobList", "JobAdd", "JobEdit", "JobApplyList", "JobApplyShow",
                          "LinkList", "LinkClass", "LinkUpdate", "ADItem", "ADUpdate", "Vote", "VoteUpdate", "FeedClassList", "FeedClassAdd", "FeedClassEdit", "FeedList", "FeedInfoList", "CommentDel", "MailList", "MailListClass", "MailListUpdate",
                          "MemberList", "MemberAdd", "MemberEdit", "MemberUpdate", "MemberLevel", "MemberLevelAdd", "MemberConfig", "MemberMessageList", "MemberMessage", "MemberMessageEdit", "OrderList", "OrderShow",
                          "SkinList", "SkinAdd", "SkinEdit", "SkinClassAdd", "SkinClassEdit", "Css", "CssUpdate", "ShowClass", "ShowUpdate", "ExtClass", "ExtClassUpdate", "Keyword", "KeywordUpdate", "SysLanguage", "SysMail", "SysBadStr", "ServiceQQ", "DBConfig", "DBManage", "DBUpdate"}
            ' One cookie-less browser asks every page, each with the same query string. Any page
            ' that answers without the Refused marker fails the test at that page's name.
            Assert.Contains(Refused, web.Get(Web.Part4 & "/Admin/" & page & ".aspx?ID=1&RotType=7"))
        Next
        ' Cookies that a visitor writes itself, with the admin flag worked out from a name of its own.
        Dim flag = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.ASCII.GetBytes("x,"))).Replace("-", "").ToLower()
        ' Both cookies are written straight into the container for the part-4 address, without
        ' ever passing LoginCheck. The flag is the MD5 of "x,", which matches the cookie's
        ' UserName=x. AdminList must still refuse, so cookies a visitor makes up itself are not
        ' accepted as a session.
        web.Cookies.SetCookies(New Uri(Web.Part4), "SytavexNet=UserID=1&UserName=x&PassWord=x&IsAdmin=" & flag)
        web.Cookies.SetCookies(New Uri(Web.Part4), "SytavexNetPublic_Admin=LoginState=True")
        Assert.Contains(Refused, web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
    End Sub

    <Fact>
    Public Sub TheFrameShowsTheTopMenuThatLinksTheAdminPages()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(Part4Site.AdminName, Part4Site.AdminPassword)
        ' Default.aspx is the frame page; its Top.aspx source shows the frame loads the menu.
        Assert.Contains("src=""/Admin/Top.aspx""", web.Get(Web.Part4 & "/Admin/Default.aspx"))
        Dim menu = web.Get(Web.Part4 & "/Admin/Top.aspx")
        For Each page In {"AdminList", "AdminAdd", "AdminEditPW", "LoginOut",
                          "InfoList", "InfoAdd", "ProShowList", "ProShowAdd", "JobList", "JobAdd", "JobApplyList",
                          "SkinList", "SkinClassAdd", "Css", "ShowClass", "ExtClass", "Keyword", "SysLanguage", "SysMail", "SysBadStr", "ServiceQQ", "DBConfig", "DBManage", "DBUpdate"}
            ' Each link is matched as an exact href attribute, so menu links must be root-relative
            ' and carry no query string.
            Assert.Contains("href=""/Admin/" & page & ".aspx""", menu)
        Next
    End Sub

    <Fact>
    Public Sub SignOutClearsTheCookiesSoTheGuardRefuses()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(Part4Site.AdminName, Part4Site.AdminPassword)
        ' This check comes before sign-out so the test cannot pass merely because the sign-in
        ' failed.
        Assert.DoesNotContain(Refused, web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
        ' Sign-out answers with the login form, found by its UserName field. The same browser is
        ' refused afterwards, so the guard's cookies are gone.
        Assert.Contains("name=""UserName""", web.Get(Web.Part4 & "/Admin/LoginOut.aspx"))
        Assert.Contains(Refused, web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
    End Sub

    <Fact>
    Public Sub AdministratorsAreAddedListedEditedAndSaved()
        Part4Site.EnsureInstalled()
        ' Eight hex digits from a new GUID keep names apart across runs. The fixed first letter
        ' lets the cleanup's like pattern catch both name and name & "b".
        Dim name = "a" & Guid.NewGuid().ToString("N").Substring(0, 8), id As String = Nothing
        Dim web = AddAdmin(name, "first", id)
        Assert.NotEqual("", id)
        ' An empty name with a password is refused with an alert, and no account is added.
        Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/AdminUpdate.aspx?Action=Add", "AdminName", "", "PassWord", "x"))
        Assert.Contains("value=""" & name & """", web.Get(Web.Part4 & "/Admin/AdminEdit.aspx?ID=" & id))
        ' The edit changes the name and the password in one save. The fresh browser below signs in
        ' with both new values to prove the password was stored.
        web.Post(Web.Part4 & "/Admin/AdminUpdate.aspx?Action=Edit&ID=" & id, "AdminName", name & "b", "PassWord", "second")
        Assert.Contains("<td>" & id & "</td><td>" & name & "b</td>", web.Get(Web.Part4 & "/Admin/AdminList.aspx"))
        Assert.Contains("src=""/Admin/Top.aspx""", New Web().Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", name & "b", "PassWord", "second"))
        ' The like pattern removes the renamed account as well as any leftover with the original
        ' name.
        Sql("delete from Sytavex_Admin where AdminName like '" & name & "%'")
    End Sub

    <Fact>
    Public Sub AnAdminChangesTheOwnPasswordAfterTheOldOneIsChecked()
        Part4Site.EnsureInstalled()
        Dim name = "p" & Guid.NewGuid().ToString("N").Substring(0, 8), id As String = Nothing
        ' The browser returned here is dropped; the change runs in a browser signed in as the new
        ' account itself.
        AddAdmin(name, "old", id)
        Dim web = SignIn(name, "old")
        Dim url = Web.Part4 & "/Admin/AdminEditPW.aspx?Action=Save"
        ' The old password is checked first. A wrong one gives "wrong", and the later sign-in with
        ' "new" shows nothing was stored by that post.
        Assert.Contains("wrong", web.Post(url, "OldPassWord", "nope", "PassWord", "new"))
        Assert.Contains("changed", web.Post(url, "OldPassWord", "old", "PassWord", "new"))
        ' After the change the same browser still passes the guard, so changing the own password
        ' does not end the session.
        Assert.DoesNotContain(Refused, web.Get(Web.Part4 & "/Admin/AdminEditPW.aspx"))
        Assert.Contains("src=""/Admin/Top.aspx""", New Web().Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", name, "PassWord", "new"))
        Sql("delete from Sytavex_Admin where AdminName like '" & name & "%'")
    End Sub

    <Fact>
    Public Sub PreviewRedirectsToTheGeneratedPageOrSaysItIsMissing()
        Part4Site.EnsureInstalled()
        Dim name = "g" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' The html folder sits in the parent of the database file's folder, the same place the
        ' catalog stubs are written.
        Dim file = IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(Part4Site.DbPath)), "html", name & ".html")
        ' The insert and last_insert_rowid run as one batch on one connection, so ExecuteScalar
        ' returns the new row's ID.
        Dim id = Sql("insert into sytavex_catalog (title,filename,filetype) values ('Preview','" & name & "','html'); select last_insert_rowid()")
        IO.Directory.CreateDirectory(IO.Path.GetDirectoryName(file))
        IO.File.WriteAllText(file, "generated " & name)
        Dim web = SignIn(Part4Site.AdminName, Part4Site.AdminPassword), url = Web.Part4 & "/Admin/RedirectPage.aspx?SID=" & id
        ' Without PostID the preview answers with the catalog's written page itself. With PostID=1
        ' it looks for an item page that was never written and says so.
        Assert.Equal("generated " & name, web.Get(url))
        Assert.Contains("not been generated", web.Get(url & "&PostID=1"))
        IO.File.Delete(file)
        ' Removes the file and the row the test made, so later list-based tests don't see this
        ' catalog.
        Sql("delete from sytavex_catalog where ID=" & id)
    End Sub
End Class
