Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

' Part 4's back office for members through HTTP: members, member levels, member settings, mail to
' members, messages to members and orders.
Public Class Part4MemberTests
    ''' <summary>
    ''' The returned Web carries the admin session; unlike the member-centre helpers it does not
    ''' install the site, so each test calls EnsureInstalled first.
    ''' </summary>
    Private Shared Function SignIn() As Web
        Dim web As New Web()
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword)
        Return web
    End Function

    ' Straight to the database: rows that a test needs before its pages run (such as an order,
    ' which only the member centre places), and the rows a test made go again afterwards.
    Private Shared Function Sql(text As String) As Object
        ' Opens a fresh connection to the site's own file each time; count(*) and integer columns
        ' come back as Long.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function NewName(prefix As String) As String
        ' A prefix and eight hex digits of a new GUID keep names unique across runs in the shared
        ' database.
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    Private Shared Function AddMember(name As String, levelId As Object, email As String) As Object
        ' Inserts with a fixed password and returns last_insert_rowid from the same batch on the
        ' same connection, so the ID is this row's; levelId and the result stay Object, so an ID
        ' read by Sql passes straight through.
        Return Sql("insert into Sytavex_Member (UserName,PassWord,LevelID,Email,AddTime) values ('" & name & "','x'," & levelId & ",'" & email & "',datetime('now')); select last_insert_rowid()")
    End Function

    <Fact>
    Public Sub MembersAreAddedListedEditedLockedAndDeletedAndATakenNameIsRefused()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), name = NewName("m"), url = Web.Part4 & "/Admin/MemberUpdate.aspx"
        ' An Add with an empty password is refused with an alert before the real Add below.
        Assert.Contains("alert(", web.Post(url & "?Action=Add", "UserName", name, "PassWord", ""))
        web.Post(url & "?Action=Add", "UserName", name, "PassWord", "secret", "LevelID", "1", "TrueName", "Ann", "Gender", "0", "Email", name & "@example.com")
        Dim id = Sql("select ID from Sytavex_Member where UserName='" & name & "'")
        Assert.Contains("taken", web.Post(url & "?Action=Add", "UserName", name, "PassWord", "other"))
        ' The list row runs ID, name, true name, one cell left unchecked, e-mail, then Yes and No.
        Assert.Matches("<td>" & id & "</td><td>" & name & "</td><td>Ann</td><td>[^<]+</td><td>" & name & "@example.com</td><td>Yes</td><td>No</td>", web.Get(Web.Part4 & "/Admin/MemberList.aspx?KeyWord=" & name))
        Assert.Contains("value=""" & name & "@example.com""", web.Get(Web.Part4 & "/Admin/MemberEdit.aspx?ID=" & id))
        ' The stored password is read first so the edit below can be shown to leave it unchanged.
        Dim password = Sql("select PassWord from Sytavex_Member where ID=" & id)
        ' An Edit with an empty PassWord changes the other fields but keeps the stored password,
        ' as the next assertion checks.
        web.Post(url & "?Action=Edit&ID=" & id, "UserName", name, "PassWord", "", "LevelID", "1", "TrueName", "Anna", "Gender", "0", "IsCheck", "1", "IsLock", "0")
        Assert.Equal("Anna|" & password, Sql("select TrueName || '|' || PassWord from Sytavex_Member where ID=" & id))
        ' Lock and UnLock set IsLock to 1 and back to 0, and Del removes the row.
        web.Get(url & "?Action=Lock&ID=" & id)
        Assert.Equal(1L, Sql("select IsLock from Sytavex_Member where ID=" & id))
        web.Get(url & "?Action=UnLock&ID=" & id)
        Assert.Equal(0L, Sql("select IsLock from Sytavex_Member where ID=" & id))
        web.Get(url & "?Action=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_Member where ID=" & id))
    End Sub

    <Fact>
    Public Sub ApprovingAWaitingMemberMailsTheMember()
        Part4Site.EnsureInstalled()
        Dim name = NewName("m")
        Dim id = AddMember(name, 1, name & "@example.com")
        ' A member with IsCheck 0 waits for approval, which makes the list offer a Check link.
        Sql("update Sytavex_Member set IsCheck=0 where ID=" & id)
        Dim web = SignIn()
        ' The link's query separator is written as &amp; in the HTML.
        Assert.Contains("MemberUpdate.aspx?Action=Check&amp;ID=" & id & """", web.Get(Web.Part4 & "/Admin/MemberList.aspx?KeyWord=" & name))
        Assert.Contains("approved", web.Get(Web.Part4 & "/Admin/MemberUpdate.aspx?Action=Check&ID=" & id))
        Assert.Equal(1L, Sql("select IsCheck from Sytavex_Member where ID=" & id))
        Dim pickup = Path.Combine(Path.GetDirectoryName(Part4Site.DbPath), "mail")
        ' The approval mail must be addressed to the member and mention its name; other files in
        ' the folder are ignored.
        Assert.Contains(Directory.GetFiles(pickup, "*.eml").Select(Function(f) File.ReadAllText(f)), Function(t) t.Contains("To: " & name & "@example.com") And t.Contains(name))
        Sql("delete from Sytavex_Member where ID=" & id)
    End Sub

    <Fact>
    Public Sub MemberLevelsAreAddedRenamedAndDeletedButNotWhileMembersBelongToThem()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), name = NewName("l")
        Assert.Contains("alert(", web.Post(Web.Part4 & "/Admin/MemberLevelAdd.aspx?Action=Add", "LevelName", "", "Orders", "1"))
        web.Post(Web.Part4 & "/Admin/MemberLevelAdd.aspx?Action=Add", "LevelName", name, "Orders", "5")
        Dim id = Sql("select ID from Sytavex_MemberLevel where LevelName='" & name & "'")
        web.Post(Web.Part4 & "/Admin/MemberLevelAdd.aspx?Action=Edit&ID=" & id, "LevelName", name & "b", "Orders", "6")
        ' The level page lists each level as editable inputs, so the new name and order show up as
        ' values.
        Assert.Contains("value=""" & name & "b"" /> <input type=""text"" name=""Orders"" size=""4"" value=""6""", web.Get(Web.Part4 & "/Admin/MemberLevel.aspx"))
        Dim member = NewName("m")
        ' A member placed in the level blocks its deletion until that member is removed.
        AddMember(member, id, "")
        Assert.Contains("still belong", web.Get(Web.Part4 & "/Admin/MemberLevelAdd.aspx?Action=Del&ID=" & id))
        Sql("delete from Sytavex_Member where UserName='" & member & "'")
        web.Get(Web.Part4 & "/Admin/MemberLevelAdd.aspx?Action=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_MemberLevel where ID=" & id))
    End Sub

    <Fact>
    Public Sub MemberSettingsAreSavedAndShownInTheForm()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), url = Web.Part4 & "/Admin/MemberConfig.aspx"
        Dim before = web.Get(url)
        web.Post(url & "?Action=Save", "TermTitle", "Rules", "TermContent", "Be kind", "WelcomeInfo", "Hello member", "IsReg", "0", "IsLogin", "0", "RegMail", "1", "IsLock", "1")
        Dim page = web.Get(url)
        Assert.Contains("value=""Rules""", page)
        Assert.Contains(">Hello member</textarea>", page)
        Assert.Contains("name=""IsReg"" value=""0"" checked", page)
        Assert.Contains("name=""RegMail"" value=""1"" checked", page)
        ' The four flags are stored in one config row, read here joined with |.
        Assert.Equal("0|0|1|1", Sql("select IsReg || '|' || IsLogin || '|' || RegMail || '|' || IsLock from Sytavex_MemberConfig"))
        ' The member centre's tests read these settings: put the ones from before back.
        Dim field = Function(n As String) Regex.Match(before, "name=""" & n & """ value=""(\d)"" checked").Groups(1).Value
        ' Radio values are the digit checked in each group of the earlier page, and text fields
        ' come back HTML-encoded there, so they are decoded before being posted again.
        web.Post(url & "?Action=Save", "TermTitle", Net.WebUtility.HtmlDecode(Regex.Match(before, "name=""TermTitle"" size=""50"" value=""([^""]*)""").Groups(1).Value),
                 "TermContent", Net.WebUtility.HtmlDecode(Regex.Match(before, "name=""TermContent""[^>]*>([^<]*)<").Groups(1).Value),
                 "WelcomeInfo", Net.WebUtility.HtmlDecode(Regex.Match(before, "name=""WelcomeInfo""[^>]*>([^<]*)<").Groups(1).Value),
                 "IsReg", field("IsReg"), "IsLogin", field("IsLogin"), "RegMail", field("RegMail"), "IsLock", field("IsLock"))
    End Sub

    <Fact>
    Public Sub MailToOneLevelLeavesOneMessagePerMemberOfThatLevelInThePickupFolder()
        Part4Site.EnsureInstalled()
        Dim level = NewName("l"), subject = NewName("s")
        ' A new level with two members, plus a third member in level 1, so exactly two should get
        ' the mail.
        Dim id = Sql("insert into Sytavex_MemberLevel (LevelName,Orders) values ('" & level & "',9); select last_insert_rowid()")
        AddMember(level & "a", id, level & "a@example.com")
        AddMember(level & "b", id, level & "b@example.com")
        AddMember(level & "c", 1, level & "c@example.com")
        Dim page = SignIn().Post(Web.Part4 & "/Admin/MemberMail.aspx?Action=Send", "LevelID", id.ToString(), "Subject", subject, "Content", "News for you")
        Assert.Contains("sent to 2 member", page)
        Dim pickup = Path.Combine(Path.GetDirectoryName(Part4Site.DbPath), "mail")
        ' The unique subject picks this send's files out of everything else in the pickup folder.
        Dim mails = Directory.GetFiles(pickup, "*.eml").Select(Function(f) File.ReadAllText(f)).Where(Function(t) t.Contains("Subject: " & subject)).ToList()
        Assert.Equal(2, mails.Count)
        Assert.Contains(mails, Function(t) t.Contains("To: " & level & "a@example.com"))
        Assert.Contains(mails, Function(t) t.Contains("To: " & level & "b@example.com"))
        ' All three members' names start with the level name, so one like pattern removes them,
        ' then the level goes.
        Sql("delete from Sytavex_Member where UserName like '" & level & "%'; delete from Sytavex_MemberLevel where ID=" & id)
    End Sub

    <Fact>
    Public Sub MessagesToAMemberAreSentListedEditedAndDeleted()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), member = NewName("m"), title = NewName("t"), url = Web.Part4 & "/Admin/MemberMessageList.aspx"
        Dim id = AddMember(member, 1, "")
        ' Opened with a MemberID, the message form preselects that member.
        Assert.Contains("value=""" & id & """ selected", web.Get(Web.Part4 & "/Admin/MemberMessage.aspx?MemberID=" & id))
        ' MemberID 0 names no member and is refused.
        Assert.Contains("alert(", web.Post(url & "?Action=Add", "MemberID", "0", "Title", title, "Content", "Hello"))
        web.Post(url & "?Action=Add", "MemberID", id.ToString(), "Title", title, "Content", "Hello")
        Dim message = Sql("select ID from Sytavex_Message where Title='" & title & "'")
        ' The list row shows message ID, the member's user name, title, then No.
        Assert.Contains("<td>" & message & "</td><td>" & member & "</td><td>" & title & "</td><td>No</td>", web.Get(url))
        Assert.Contains(">Hello</textarea>", web.Get(Web.Part4 & "/Admin/MemberMessageEdit.aspx?ID=" & message))
        web.Post(url & "?Action=Edit&ID=" & message, "MemberID", id.ToString(), "Title", title & "b", "Content", "Changed")
        Assert.Equal("Changed", Sql("select Content from Sytavex_Message where ID=" & message))
        web.Get(url & "?Action=Del&ID=" & message)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_Message where ID=" & message))
        Sql("delete from Sytavex_Member where ID=" & id)
    End Sub

    <Fact>
    Public Sub AnOrderOpensWithItsLinesAndTotalItsStateChangesAndItIsDeleted()
        Part4Site.EnsureInstalled()
        Dim number = NewName("o"), web = SignIn()
        ' Orders come only from the member centre, so one is inserted directly with MemberID 0 and
        ' a total of 25.5.
        Dim id = Sql("insert into Sytavex_Order (OrderNo,MemberID,TrueName,TotalPrice,State,AddTime) values ('" & number & "',0,'Buyer',25.5,0,datetime('now')); select last_insert_rowid()")
        ' Two lines: 2 × 10.25 = 20.50 and 1 × 5 = 5, matching the stored 25.5.
        Sql("insert into Sytavex_OrderItem (OrderID,ProductID,ProductName,Price,Amount) values (" & id & ",1,'Widget',10.25,2),(" & id & ",2,'Gadget',5,1)")
        Assert.Contains("<td>" & number & "</td>", web.Get(Web.Part4 & "/Admin/OrderList.aspx?State=0"))
        Dim page = web.Get(Web.Part4 & "/Admin/OrderShow.aspx?ID=" & id)
        ' Each line shows the product name with its product ID in brackets, then the price, amount
        ' and line total.
        Assert.Contains("<td>Widget (1)</td><td>10.25</td><td>2</td><td>20.50</td>", page)
        Assert.Contains("<th colspan=""3"">Total</th><td>25.50</td>", page)
        ' State 2 is shown as Shipped and moves the order under the State=2 filter.
        web.Post(Web.Part4 & "/Admin/OrderUpdate.aspx?Action=State&ID=" & id, "State", "2")
        Assert.Contains("<th>State</th><td>Shipped</td>", web.Get(Web.Part4 & "/Admin/OrderShow.aspx?ID=" & id))
        Assert.Contains("<td>" & number & "</td>", web.Get(Web.Part4 & "/Admin/OrderList.aspx?State=2"))
        web.Get(Web.Part4 & "/Admin/OrderUpdate.aspx?Action=Del&ID=" & id)
        ' Deleting the order removes its lines too: both counts must add up to 0.
        Assert.Equal(0L, Sql("select (select count(*) from Sytavex_Order where ID=" & id & ") + (select count(*) from Sytavex_OrderItem where OrderID=" & id & ")"))
    End Sub
End Class
