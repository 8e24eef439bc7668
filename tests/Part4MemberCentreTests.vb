Imports System.IO
Imports System.Text.RegularExpressions

' Part 4's member centre through HTTP: registration, sign-in and the guard, the home, profile and
' password, messages and feedback answers, the cart and the orders.
Public Class Part4MemberCentreTests
    ''' <summary>
    ''' The member centre's base URL ends in a slash, so each page name is appended straight on.
    ''' </summary>
    Private Shared ReadOnly Centre As String = Web.Part4 & "/MemberCENTER/"
    ''' <summary>
    ''' The script redirect that the guard writes when no member is signed in; tests look for it to
    ''' tell whether a page let the request through.
    ''' </summary>
    Private Const Guarded = "location.href='/MemberCENTER/Login.aspx'"

    ' Straight to the database: settings and rows that the admin side's pages make.
    Private Shared Function Sql(text As String) As Object
        ' Each call opens its own connection to the file the site uses and returns the first
        ' column of the first row; SQLite hands integers back as Long, which is why counts are
        ' compared with 1L and 0L.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ''' <summary>
    ''' A prefix and the first ten hex digits of a new GUID, so each test registers a name that no
    ''' earlier run left in the shared database.
    ''' </summary>
    Private Shared Function NewName() As String
        Return "m" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ' Registers through the save page and returns what the browser ends on.
    Private Shared Function Register(web As Web, name As String, password As String) As String
        ' Sends the password twice so the confirmation matches, and builds the e-mail from the
        ' name so the mail tests can find their message by its To line.
        Return web.Post(Centre & "RegSave.aspx", "UserName", name, "PassWord", password, "PassWord2", password, "Gender", "1",
                        "TrueName", "Real " & name, "Email", name & "@example.com", "Tel", "123", "Address", "Street 1", "PostCode", "10000")
    End Function

    ' A new member, signed in, with its ID.
    Private Shared Function SignedIn(ByRef id As Long, Optional password As String = "pw1") As Web
        ' The returned Web is the one that posted the sign-in, so later requests through it run as
        ' that member.
        Dim web As New Web(), name = NewName()
        Register(web, name, password)
        web.Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", password)
        ' The member's ID shows on no page these tests read, so it comes from the table.
        id = CLng(Sql("select ID from Sytavex_Member where UserName='" & name & "'"))
        Return web
    End Function

    Private Shared Function NewProduct(title As String, price As Double, memberPrice As Double) As Long
        ' Stores a list price and a member price; the new row is taken to be the one with the
        ' highest ID.
        Sql("insert into Sytavex_Product (Title,CodeID,Price,MPrice,AddTime) values ('" & title & "','C-" & title & "'," & price & "," & memberPrice & ",'2026-01-01')")
        Return CLng(Sql("select max(ID) from Sytavex_Product"))
    End Function

    <Fact>
    Public Sub AVisitorReadsTheTermsAndRegistersAndBlockedOrTakenNamesAreRefused()
        ' Builds the database through the install wizard only when its file is missing.
        Part4Site.EnsureInstalled()
        Dim web As New Web(), name = NewName()
        ' Registration takes two steps: the terms page posts to Register.aspx, whose form posts to
        ' RegSave.aspx.
        Assert.Contains("action=""Register.aspx""", web.Get(Centre & "Reg.aspx"))
        Assert.Contains("action=""RegSave.aspx""", web.Get(Centre & "Register.aspx"))
        Assert.Contains("is free", web.Get(Centre & "CheckUser.aspx?UserName=" & name))
        ' webmaster was never registered, so this refusal comes from a list of blocked names
        ' rather than from a taken one.
        Assert.Contains("may not be used", web.Get(Centre & "CheckUser.aspx?UserName=webmaster"))
        Assert.Contains("registration is saved", Register(web, name, "pw1"))
        Assert.Contains("already taken", web.Get(Centre & "CheckUser.aspx?UserName=" & name))
        ' A second browser saving the same name is refused at save time too, which the count of
        ' one below confirms.
        Assert.Contains("already taken", Register(New Web(), name, "pw2"))
        Assert.Contains("may not be used", Register(New Web(), "Admin", "pw2"))
        Assert.Equal(1L, Sql("select count(*) from Sytavex_Member where UserName='" & name & "'"))
        Assert.Equal(0L, Sql("select count(*) from Sytavex_Member where UserName='Admin'"))
    End Sub

    <Fact>
    Public Sub TheSettingsSendAWelcomeMailAndHoldTheAccountForApproval()
        Part4Site.EnsureInstalled()
        Dim name = NewName(), mail = Path.Combine(Path.GetDirectoryName(Part4Site.DbPath), "mail")
        Sql("update Sytavex_MemberConfig set RegMail=1, IsLogin=0")
        ' The Finally puts back RegMail=0 and IsLogin=1, which the other tests take as the
        ' standing settings, even when the assertion fails.
        Try
            Assert.Contains("waits for the administrator", Register(New Web(), name, "pw1"))
        Finally
            Sql("update Sytavex_MemberConfig set RegMail=0, IsLogin=1")
        End Try
        ' The pickup folder holds mail from other tests, so only the file addressed to this member
        ' counts.
        Assert.Contains(Directory.GetFiles(mail, "*.eml"), Function(f) File.ReadAllText(f).Contains("To: " & name & "@example.com"))
        Assert.Equal(0L, Sql("select IsCheck from Sytavex_Member where UserName='" & name & "'"))
        Assert.Contains("approval", New Web().Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "pw1"))
    End Sub

    <Fact>
    Public Sub AMemberSignsInAndOutAndTheGuardSendsOthersToTheLoginPage()
        Part4Site.EnsureInstalled()
        Dim web As New Web(), name = NewName()
        Register(web, name, "pw1")
        ' Registering alone does not sign the browser in: the guard still redirects.
        Assert.Contains(Guarded, web.Get(Centre & "Member.aspx"))
        Assert.Contains("Wrong user name or password", web.Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "wrong"))
        ' IsLock=1 refuses even the right password, and the Finally reopens sign-in for the other
        ' tests.
        Sql("update Sytavex_MemberConfig set IsLock=1")
        Try
            Assert.Contains("sign-in is locked", web.Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "pw1"))
        Finally
            Sql("update Sytavex_MemberConfig set IsLock=0")
        End Try
        Assert.Contains("Welcome, " & name, web.Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "pw1"))
        Assert.DoesNotContain(Guarded, web.Get(Centre & "Member.aspx"))
        ' Only the one successful sign-in is counted: the wrong and the locked attempts leave
        ' LoginTimes at 1.
        Assert.Equal(1L, Sql("select LoginTimes from Sytavex_Member where UserName='" & name & "'"))
        ' Signing out answers with the sign-in form and drops the session, so the guard redirects
        ' again.
        Assert.Contains("name=""UserPW""", web.Get(Centre & "LogOut.aspx"))
        Assert.Contains(Guarded, web.Get(Centre & "Member.aspx"))
    End Sub

    <Fact>
    Public Sub TheHomeHasHeaderMenuAndFooterAndTheProfileIsViewedAndEdited()
        Part4Site.EnsureInstalled()
        Dim id As Long, web = SignedIn(id)
        Dim home = web.Get(Centre & "Index.aspx")
        Assert.Contains("<div id=""header"">", home)
        Assert.Contains("href=""/MemberCENTER/MyOrder.aspx""", home)
        Assert.Contains("<div id=""bottom"">", home)
        ' Street 1 was stored by Register, so the profile and the edit form both read the saved
        ' row.
        Assert.Contains("Street 1", web.Get(Centre & "Member.aspx"))
        Assert.Contains("value=""Street 1""", web.Get(Centre & "Edit.aspx"))
        Assert.Contains("Please enter your e-mail", web.Post(Centre & "EditSave.aspx", "Gender", "0", "Email", ""))
        ' Gender 0 comes back on the profile as Female.
        web.Post(Centre & "EditSave.aspx", "Gender", "0", "TrueName", "New Name", "Email", "new@example.com", "Address", "Road 9")
        Dim profile = web.Get(Centre & "Member.aspx")
        Assert.Contains("Road 9", profile)
        Assert.Contains("new@example.com", profile)
        Assert.Contains("Female", profile)
    End Sub

    <Fact>
    Public Sub ThePasswordChangesOnlyWithTheRightOldOne()
        Part4Site.EnsureInstalled()
        Dim id As Long, web = SignedIn(id)
        Dim name = CStr(Sql("select UserName from Sytavex_Member where ID=" & id))
        ' The change-password form arrives with the member's name already filled in.
        Assert.Contains("value=""" & name & """", web.Get(Centre & "EditPW.aspx"))
        Assert.Contains("old password is wrong", web.Post(Centre & "EditPWSave.aspx", "UserID", name, "OldUserPW", "bad", "UserPW", "pw2"))
        Assert.Contains("password is changed", web.Post(Centre & "EditPWSave.aspx", "UserID", name, "OldUserPW", "pw1", "UserPW", "pw2"))
        ' Changing the password keeps the current session signed in.
        Assert.DoesNotContain(Guarded, web.Get(Centre & "Member.aspx"))
        ' Fresh browsers show that the old password no longer works and the new one does.
        Assert.Contains("Wrong user name", New Web().Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "pw1"))
        Assert.Contains("Welcome", New Web().Post(Centre & "LoginCheck.aspx", "UserID", name, "UserPW", "pw2"))
    End Sub

    <Fact>
    Public Sub AMemberReadsItsOwnMessagesAndTheAnswersToItsFeedback()
        Part4Site.EnsureInstalled()
        Dim id As Long, web = SignedIn(id)
        Sql("insert into Sytavex_Message (MemberID,Title,Content,IsRead,AddTime) values (" & id & ",'Mine','Hello member',0,'2026-01-01')")
        Dim mine = CLng(Sql("select max(ID) from Sytavex_Message"))
        ' A message addressed to an ID far above this member's belongs to someone else, so the
        ' list must leave it out and opening it must fail.
        Sql("insert into Sytavex_Message (MemberID,Title,Content,IsRead,AddTime) values (" & id + 100000 & ",'Theirs','Other',0,'2026-01-01')")
        Dim theirs = CLng(Sql("select max(ID) from Sytavex_Message"))
        Dim list = web.Get(Centre & "Message.aspx")
        Assert.Contains("MessageShow.aspx?ID=" & mine & """", list)
        Assert.DoesNotContain("Theirs", list)
        Assert.Contains("Hello member", web.Get(Centre & "MessageShow.aspx?ID=" & mine))
        ' Opening a message marks it read.
        Assert.Equal(1L, Sql("select IsRead from Sytavex_Message where ID=" & mine))
        Assert.Contains("No such message", web.Get(Centre & "MessageShow.aspx?ID=" & theirs))
        ' One feedback row has an answer and one has none, so the page must show both the reply
        ' text and the not-answered note.
        Sql("insert into Sytavex_FeedBack (Title,Content,UserID,AddTime,ReContent,ReTime) values ('Asked','When'," & id & ",'2026-01-01','Tomorrow','2026-01-02')")
        Sql("insert into Sytavex_FeedBack (Title,Content,UserID,AddTime) values ('Open question','Why'," & id & ",'2026-01-01')")
        Dim feedback = web.Get(Centre & "FeedBackShow.aspx")
        Assert.Contains("Tomorrow", feedback)
        Assert.Contains("Not answered yet", feedback)
    End Sub

    <Fact>
    Public Sub TheCartTakesProductsChangesAQuantityRemovesOneAndEmpties()
        Part4Site.EnsureInstalled()
        ' The chair costs 100 with a member price of 80; the table costs 250 with a member price
        ' of 0.
        Dim id As Long, web = SignedIn(id), chair = NewProduct("Chair", 100, 80), table = NewProduct("Table", 250, 0)
        web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & chair)
        ' The cart page comes back from each Add, so the second answer shows both lines.
        Dim cart = web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & table)
        Assert.Contains("name=""Num_" & chair & """ value=""1""", cart)
        ' 330.00 is 80 + 250: the chair at its member price and the table, whose member price is
        ' 0, at its list price.
        Assert.Contains("330.00", cart)
        Assert.Contains("No such product", web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=999999"))
        ' Edit posts one Num_ field per product ID; three chairs and one table give 3 × 80 + 250 =
        ' 490.
        cart = web.Post(Centre & "ShoppingSave.aspx?Action=Edit", "Num_" & chair, "3", "Num_" & table, "1")
        Assert.Contains("490.00", cart)
        cart = web.Get(Centre & "ShoppingSave.aspx?Action=Del&ID=" & table)
        Assert.DoesNotContain("Num_" & table, cart)
        ' With the table gone, 3 × 80 = 240 remains.
        Assert.Contains("240.00", cart)
        Assert.Contains("cart is empty", web.Get(Centre & "ShoppingSave.aspx?Action=Clear"))
    End Sub

    <Fact>
    Public Sub AnOrderIsPlacedListedAndOpenedWithItsLinesAndTotal()
        Part4Site.EnsureInstalled()
        Dim id As Long, web = SignedIn(id), chair = NewProduct("Stool", 100, 80), table = NewProduct("Desk", 250, 0)
        ' Adding the same product twice raises its quantity to 2 rather than adding a second line,
        ' as the order lines below show.
        web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & chair)
        web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & chair)
        ' Once the cart holds items the order form is shown, filled in with the registered true
        ' name.
        Assert.Contains("value=""Real ", web.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & table))
        Assert.Contains("name and address", web.Post(Centre & "OrderSave.aspx", "TrueName", "", "Address", "Road 1"))
        Dim guest As New Web()
        guest.Get(Centre & "ShoppingSave.aspx?Action=Add&ID=" & chair)
        ' A visitor can fill a cart but cannot place an order.
        Assert.Contains("Please sign in", guest.Post(Centre & "OrderSave.aspx", "TrueName", "Guest", "Address", "Road 1"))
        Dim placed = web.Post(Centre & "OrderSave.aspx", "TrueName", "Buyer", "Tel", "555", "Mobile", "777", "Fax", "888", "Address", "Road 1", "PostCode", "1", "Email", "b@example.com", "Remark", "Ring twice")
        Assert.Contains("is placed", placed)
        ' The new order's ID is read from the OrderShow link on the confirmation page.
        Dim order = Regex.Match(placed, "OrderShow.aspx\?ID=(\d+)").Groups(1).Value
        Assert.Contains("cart is empty", web.Get(Centre & "Shopping.aspx"))
        Assert.Contains("OrderShow.aspx?ID=" & order & """", web.Get(Centre & "MyOrder.aspx"))
        Dim shown = web.Get(Centre & "OrderShow.aspx?ID=" & order)
        ' Two stools at the member price 80 give 160, one desk at 250 gives 250, and the total is
        ' 410.
        Assert.Contains("<td>Stool</td><td>80.00</td><td>2</td><td>160.00</td>", shown)
        Assert.Contains("<td>Desk</td><td>250.00</td><td>1</td><td>250.00</td>", shown)
        Assert.Contains("<td colspan=""3"">Total</td><td>410.00</td>", shown)
        Assert.Contains("888", shown)
        ' A second, newly registered member asking for this order's ID is refused: the order is
        ' not shown to another member.
        Assert.Contains("No such order", SignedIn(id).Get(Centre & "OrderShow.aspx?ID=" & order))
    End Sub
End Class
