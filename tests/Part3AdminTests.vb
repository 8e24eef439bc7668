Imports System.Net
Imports System.Text.RegularExpressions

' Part 3's back office through HTTP: sign-in, the guard, the frame, menu and welcome page, the
' administrator accounts and the login log.
Public Class Part3AdminTests
    ''' <summary>
    ''' The script a guarded page sends back to a visitor who is not signed in. Each guard check
    ''' looks for this text in the page body, not for a status code.
    ''' </summary>
    Private Const Refused = "location.href='/System/Admin_Login.aspx'"

    ' Straight to the database: rows that the test needs before its pages run, and clean-up.
    Private Shared Function Sql(text As String) As Object
        ' Opens a new connection on each call and returns only the first column of the first row.
        ' A batch that ends in "select last_insert_rowid()" therefore yields the new row's ID. The
        ' text runs as given, with no parameters, so callers only pass numbers or fixed strings
        ' into it.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ' Adds an administrator through the edit form's target; returns the admin's browser and the new ID.
    Private Shared Function AddAdmin(name As String, password As String, working As String, ByRef id As String) As Web
        ' Signs in as the installed administrator so the save is accepted, then posts ID=0 to
        ' create a new account.
        Dim web = Part3Site.SignIn()
        web.Post(Web.Part3 & "/System/AdminEdit.aspx?Action=Save&ID=0", "AdminName", name, "Password", password, "vPassword", password, "Purview", "Editor", "Explain", "note " & name, "Working", working)
        ' The new ID is taken from the list row whose name cell follows it. The name must be
        ' unique and free of regex metacharacters. If no row matches, the group's Value is "",
        ' which callers check for.
        id = Regex.Match(web.Get(Web.Part3 & "/System/AdminList.aspx"), "<td>(\d+)</td><td>" & name & "</td>").Groups(1).Value
        Return web
    End Function

    <Fact>
    Public Sub SignInRefusesAWrongPasswordAndOpensTheFrameMenuAndWelcomeCounts()
        Part3Site.EnsureInstalled()
        ' A fresh Web carries no sign-in cookie, so the refusals below really test an anonymous
        ' visitor.
        Dim web As New Web(), url = Web.Part3 & "/System/CheckLogin.aspx"
        Assert.Contains("action=""/System/CheckLogin.aspx""", web.Get(Web.Part3 & "/System/Admin_Login.aspx"))
        Assert.Contains("wrong", web.Post(url, "LoginName", Part3Site.AdminName, "LoginPassword", "nope"))
        ' Still refused after the wrong password, which shows the failed attempt did not sign this
        ' browser in.
        Assert.Contains(Refused, web.Get(Web.Part3 & "/System/SysCome.aspx"))
        ' The right password answers with the frameset, and the same browser is signed in from
        ' here on.
        Dim frame = web.Post(url, "LoginName", Part3Site.AdminName, "LoginPassword", Part3Site.AdminPassword)
        Assert.Contains("src=""/System/Admin_Index_Left.aspx""", frame)
        Assert.Contains("src=""/System/SysCome.aspx""", frame)
        Dim menu = web.Get(Web.Part3 & "/System/Admin_Index_Left.aspx")
        For Each page In {"SysCome", "AdminList", "AdminEdit", "ManageLog"}
            Assert.Contains("href=""/System/" & page & ".aspx""", menu)
        Next
        ' The inserted row keeps the news count from resting on an empty table. Both expected
        ' counts are read at assert time, so rows left by other tests do not matter. The returned
        ' ID drives the clean-up delete.
        Dim news = Sql("insert into SytaVex_News (NewsName) values ('Count me'); select last_insert_rowid()")
        Dim welcome = web.Get(Web.Part3 & "/System/SysCome.aspx")
        Assert.Contains("<td id=""admins"">" & Sql("select count(*) from FlashCompanyAdmin") & "</td>", welcome)
        Assert.Contains("<td id=""news"">" & Sql("select count(*) from SytaVex_News") & "</td>", welcome)
        Sql("delete from SytaVex_News where ID=" & news)
    End Sub

    ' Every guarded page of part 3.
    <Fact>
    Public Sub TheGuardRefusesAVisitorWithoutASignInOrWithAForgedCode()
        Part3Site.EnsureInstalled()
        Dim web As New Web()
        For Each page In {"Admin_Index", "Admin_Index_Left", "SysCome", "AdminList", "AdminEdit", "ManageLog",
                          "NewsList", "NewsEdit", "NewsSort", "ImageList", "ImageEdit", "ImageSort", "VideoList", "VideoEdit", "VideoSort", "AboutList", "AboutEdit", "BlockList", "BlockEdit", "FlashNavList", "FlashNavEdit", "RotationEdit?Result=List", "SelectSort?Datafrom=News", "FlashSort?Datafrom=About", "List", "DelContent", "Search", "Admin_Data", "SetSite", "ModifyTemplate", "MessageList", "MessageEdit?Result=1&ID=1"}
            ' A page with a query string gets ".aspx" before the "?", for example
            ' "RotationEdit?Result=List" becomes "RotationEdit.aspx?Result=List". Any other page
            ' gets ".aspx" appended.
            Assert.Contains(Refused, web.Get(Web.Part3 & "/System/" & Replace(page, "?", ".aspx?") & If(page.Contains("?"), "", ".aspx")))
        Next
        ' A cookie of the right shape with an invented LoginCode. The guard must check the code
        ' itself, not only that a name is present.
        web.Cookies.Add(New Cookie("FlashAdmin", "CompanyAdminName=admin&LoginCode=forged", "/", "127.0.0.1"))
        Assert.Contains(Refused, web.Get(Web.Part3 & "/System/AdminList.aspx"))
    End Sub

    <Fact>
    Public Sub AdministratorsAreAddedListedEditedAndDeleted()
        Part3Site.EnsureInstalled()
        ' The random 8-character suffix keeps repeated runs from colliding, both in the table and
        ' in AddAdmin's regex.
        Dim name = "a" & Guid.NewGuid().ToString("N").Substring(0, 8), id As String = Nothing
        Dim web = AddAdmin(name, "first", "1", id)
        Assert.NotEqual("", id)
        ' A save with an empty name is refused with an alert.
        Assert.Contains("alert(", web.Post(Web.Part3 & "/System/AdminEdit.aspx?Action=Save&ID=0", "AdminName", "", "Password", "x", "vPassword", "x"))
        Assert.Contains("value=""" & name & """", web.Get(Web.Part3 & "/System/AdminEdit.aspx?ID=" & id))
        web.Post(Web.Part3 & "/System/AdminEdit.aspx?Action=Save&ID=" & id, "AdminName", name & "b", "Password", "second", "vPassword", "second", "Purview", "Administrator", "Explain", "changed", "Working", "1")
        Assert.Contains("<td>" & id & "</td><td>" & name & "b</td><td>Administrator</td><td>changed</td><td>Yes</td>", web.Get(Web.Part3 & "/System/AdminList.aspx"))
        ' Signing in from a new browser with the new name and password shows both changes were
        ' stored, not only displayed.
        Assert.Contains("src=""/System/SysCome.aspx""", New Web().Post(Web.Part3 & "/System/CheckLogin.aspx", "LoginName", name & "b", "LoginPassword", "second"))
        web.Get(Web.Part3 & "/System/AdminEdit.aspx?Action=Del&ID=" & id)
        Assert.DoesNotContain("<td>" & id & "</td>", web.Get(Web.Part3 & "/System/AdminList.aspx"))
    End Sub

    <Fact>
    Public Sub AnAccountThatIsNotWorkingCannotSignIn()
        Part3Site.EnsureInstalled()
        Dim name = "s" & Guid.NewGuid().ToString("N").Substring(0, 8), id As String = Nothing
        ' Working "0" saves the account switched off. The returned browser is not needed, and the
        ' row is removed directly by its ID.
        Dim web = AddAdmin(name, "pw", "0", id)
        Assert.Contains("not in use", New Web().Post(Web.Part3 & "/System/CheckLogin.aspx", "LoginName", name, "LoginPassword", "pw"))
        Sql("delete from FlashCompanyAdmin where ID=" & id)
    End Sub

    <Fact>
    Public Sub TheLoginLogShowsEachSignInWithTimeIpAndBrowser()
        Part3Site.EnsureInstalled()
        ' A unique User-Agent lets the regex pick out this sign-in's row among all the others in
        ' the log.
        Dim browser = "Browser" & Guid.NewGuid().ToString("N").Substring(0, 8)
        ' A raw request is used so the User-Agent can be set. Redirects are not followed, so the
        ' sign-in response is taken as it is.
        Dim request = CType(WebRequest.Create(Web.Part3 & "/System/CheckLogin.aspx"), HttpWebRequest)
        request.Method = "POST"
        request.UserAgent = browser
        request.AllowAutoRedirect = False
        request.ContentType = "application/x-www-form-urlencoded"
        Dim body = Text.Encoding.UTF8.GetBytes("LoginName=" & Part3Site.AdminName & "&LoginPassword=" & Part3Site.AdminPassword)
        Using stream = request.GetRequestStream()
            stream.Write(body, 0, body.Length)
        End Using
        ' The response is closed unread, since only the log entry it leaves matters.
        request.GetResponse().Close()
        ' Reading the log needs a sign-in of its own, which adds another row. That row has a
        ' different browser, so it cannot match.
        Dim log = Part3Site.SignIn().Get(Web.Part3 & "/System/ManageLog.aspx")
        ' The time cell must end in hh:mm:ss, and the address is the loopback one the test runs
        ' from.
        Assert.Matches("<tr><td>[^<]*\d\d:\d\d:\d\d</td><td>" & Part3Site.AdminName & "</td><td>127\.0\.0\.1</td><td>" & browser & "</td></tr>", log)
    End Sub
End Class
