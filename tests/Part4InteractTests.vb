' Part 4's links, ads, polls, feedback, comments, mailing list, guestbook and counter through HTTP.
Public Class Part4InteractTests
    Private Shared Function Admin() As Web
        Part4Site.EnsureInstalled()
        Dim web As New Web()
        ' The same Web object is returned, so later requests carry the cookies that the sign-in
        ' sets; the log-out test relies on this.
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword)
        Return web
    End Function

    ' A fresh name, so that the tests find their own rows whatever else is in the database.
    Private Shared Function Unique(prefix As String) As String
        ' The prefix plus eight hex digits of a new GUID, so the value needs no quoting in SQL or
        ' HTML.
        Return prefix & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' Straight to the database: the ID of a row a test made through the pages, or test data that
    ' the test needs before its pages run.
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub LinksAreAddedToAClassListedEditedAndTheClassIsKeptWhileItHoldsLinks()
        ' Each step appends its Action name to this base URL.
        Dim web = Admin(), name = Unique("c"), site = Unique("s"), url = Web.Part4 & "/Admin/LinkUpdate.aspx?Action="
        Assert.Contains("href=""/Admin/LinkList.aspx""", web.Get(Web.Part4 & "/Admin/Top.aspx"))
        web.Post(url & "AddClass", "ClassName", name, "OrderID", "1")
        Dim cid = Sql("select ID from Sytavex_LinkClass where ClassName='" & name & "'")
        Assert.Contains("value=""" & name & """", web.Get(Web.Part4 & "/Admin/LinkClass.aspx"))
        ' An empty title and URL are refused before anything is written.
        Assert.Contains("must not be empty", web.Post(url & "Add", "ClassID", cid, "Title", "", "LinkUrl", ""))
        web.Post(url & "Add", "ClassID", cid, "Title", site, "LinkUrl", "http://example.org/", "OrderID", "2", "IsShow", "1")
        Dim id = Sql("select ID from Sytavex_Link where Title='" & site & "'")
        ' The list row shows the ID, class name, title, URL and order, and then "Yes" because
        ' IsShow was posted as 1.
        Assert.Contains("<td>" & id & "</td><td>" & name & "</td><td>" & site & "</td><td>http://example.org/</td><td>2</td><td>Yes</td>", web.Get(Web.Part4 & "/Admin/LinkList.aspx?CID=" & cid))
        web.Post(url & "Edit&ID=" & id, "ClassID", cid, "Title", site & "b", "LinkUrl", "http://example.org/b", "OrderID", "3")
        Assert.Contains("value=""" & site & "b""", web.Get(Web.Part4 & "/Admin/LinkList.aspx?ID=" & id))
        ' A class cannot be deleted while it holds links; once its link is gone, the same request
        ' removes the class, as the count of 0 below shows.
        Assert.Contains("still holds links", web.Get(url & "DelClass&ID=" & cid))
        web.Get(url & "Del&ID=" & id)
        web.Get(url & "DelClass&ID=" & cid)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_LinkClass where ID=" & cid))
    End Sub

    <Fact>
    Public Sub AdsAreAddedListedEditedAndDeletedAndNeedTheirContent()
        Dim web = Admin(), title = Unique("a"), url = Web.Part4 & "/Admin/ADUpdate.aspx?Action="
        ' An empty title is refused first. After that, each ADType needs its own content: type 0
        ' needs ADUrl and type 3 needs ADText.
        Assert.Contains("must not be empty", web.Post(url & "Add", "Title", "", "ADType", "2", "ADText", "x"))
        Assert.Contains("needs its file address", web.Post(url & "Add", "Title", title, "ADType", "0", "ADUrl", ""))
        Assert.Contains("needs its text", web.Post(url & "Add", "Title", title, "ADType", "3", "ADText", ""))
        web.Post(url & "Add", "Title", title, "ADType", "0", "ADUrl", "/ad.gif", "LinkUrl", "http://example.org/", "IsShow", "1")
        Dim id = Sql("select ID from Sytavex_AD where Title='" & title & "'")
        ' Type 0 is listed as "Image", with its link URL and a shown flag.
        Assert.Contains("<td>" & id & "</td><td>" & title & "</td><td>Image</td><td>http://example.org/</td><td>Yes</td>", web.Get(Web.Part4 & "/Admin/ADItem.aspx"))
        web.Post(url & "Edit&ID=" & id, "Title", title & "b", "ADType", "2", "ADText", "Buy now")
        Assert.Contains(">Buy now</textarea>", web.Get(Web.Part4 & "/Admin/ADItem.aspx?ID=" & id))
        web.Post(url & "Edit&ID=" & id, "Title", title & "b", "ADType", "3", "ADText", "<b>code</b>")
        ' Type 3 text is stored exactly as posted, markup included.
        Assert.Equal("<b>code</b>", Sql("select ADText from Sytavex_AD where ID=" & id))
        web.Get(url & "Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_AD where ID=" & id))
    End Sub

    ' A poll with the options Red and Blue, made through the poll save; gives its ID and Red's.
    Private Shared Function AddPoll(web As Web, title As String, ByRef red As Object) As Object
        ' The options are posted as NewItem1 and NewItem2. Red's ID is returned through the ByRef
        ' parameter because both IDs are needed.
        web.Post(Web.Part4 & "/Admin/VoteUpdate.aspx?Action=Add", "Title", title, "VoteType", "0", "TimeInterval", "24", "IntervalType", "h", "IsShow", "1", "NewItem1", "Red", "NewItem2", "Blue")
        Dim id = Sql("select ID from Sytavex_Vote where Title='" & title & "'")
        red = Sql("select ID from Sytavex_VoteItem where ItemName='Red' and VoteID=" & id)
        Return id
    End Function

    <Fact>
    Public Sub PollsAreSavedWithTheirOptionsWrittenOutForThePagesAndDeleted()
        Dim web = Admin(), title = Unique("p"), red As Object = Nothing, url = Web.Part4 & "/Admin/VoteUpdate.aspx?Action="
        Assert.Contains("href=""/Admin/Vote.aspx""", web.Get(Web.Part4 & "/Admin/Top.aspx"))
        Assert.Contains("must not be empty", web.Post(url & "Add", "Title", "", "NewItem1", "a", "NewItem2", "b"))
        ' A poll with a single option is refused.
        Assert.Contains("at least two options", web.Post(url & "Add", "Title", title, "NewItem1", "a"))
        Dim id = AddPoll(web, title, red), blue = Sql("select ID from Sytavex_VoteItem where ItemName='Blue' and VoteID=" & id)
        ' Saving a poll writes a script named after the poll's ID into a vote folder beside the
        ' database's parent folder.
        Dim script = IO.Path.Combine(IO.Path.GetDirectoryName(IO.Path.GetDirectoryName(Part4Site.DbPath)), "vote", id & ".js")
        ' Inside the script the radio input's quotes are written as \", and the value is the
        ' option's ID.
        Assert.Contains("name=\""v\"" value=\""" & red & "\""", IO.File.ReadAllText(script))
        ' An ItemName field posted with an option's ID renames that option, and an empty one
        ' removes it. NewItem1 adds an option, so the list afterwards reads Crimson and Black.
        web.Post(url & "Edit&ID=" & id, "Title", title, "IsShow", "1", "ItemName" & red, "Crimson", "ItemName" & blue, "", "NewItem1", "Black")
        Assert.Contains("<td>" & title & "</td><td>Crimson: 0; Black: 0</td><td>Yes</td>", web.Get(Web.Part4 & "/Admin/Vote.aspx"))
        ' The script is written again on every edit, so the renamed option shows up in it.
        Assert.Contains(" Crimson", IO.File.ReadAllText(script))
        web.Get(url & "Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_VoteItem where VoteID=" & id))
        Assert.False(IO.File.Exists(script))
    End Sub

    <Fact>
    Public Sub AVisitorVotesOnceAndSeesTheCountASecondVoteIsRefused()
        ' The local variable named admin hides the Admin function, so the function is called with
        ' its class name.
        Dim red As Object = Nothing, admin = Part4InteractTests.Admin(), id = AddPoll(admin, Unique("v"), red)
        Dim web As New Web(), url = Web.Part4 & "/SubmitVote.aspx?id=" & id
        ' Posting no choice gets an alert, not a vote.
        Assert.Contains("alert(", web.Post(url, "v", ""))
        Assert.Contains("<td>Red</td><td>1</td><td>100%</td></tr><tr><td>Blue</td><td>0</td>", web.Post(url, "v", red.ToString()))
        ' The same Web object, holding the cookies from the first vote, is told it has already
        ' voted.
        Assert.Contains("already voted", web.Post(url, "v", red.ToString()))
        ' Viewing shows the count without adding to it.
        Assert.Contains("<td>Red</td><td>1</td>", web.Get(url & "&Action=View"))
        ' A new Web without those cookies is counted, taking Red to 2.
        Assert.Contains("<td>Red</td><td>2</td>", New Web().Post(url, "v", red.ToString()))
        admin.Get(Web.Part4 & "/Admin/VoteUpdate.aspx?Action=Del&ID=" & id)
    End Sub

    ' A feedback form made through the admin pages, with a required text field and a choice; gives
    ' the form's ID and the two fields' IDs.
    Private Shared Function AddFeedForm(web As Web, name As String, ByRef required As Object, ByRef choice As Object) As Object
        Dim url = Web.Part4 & "/Admin/FeedUpdate.aspx?Action="
        web.Post(url & "AddClass", "ClassName", name, "Intro", "Write to us")
        Dim cid = Sql("select ID from Sytavex_FeedClass where ClassName='" & name & "'")
        web.Post(url & "AddItem&CID=" & cid, "ItemName", "Your name", "ItemType", "0", "IsMust", "1")
        ' Type 3 takes its choices as one value separated by "|".
        web.Post(url & "AddItem&CID=" & cid, "ItemName", "Topic", "ItemType", "3", "ItemValue", "Sales|Support")
        ' Fields are added in order, so the lower ID is the required text field and the higher ID
        ' is the choice.
        required = Sql("select min(ID) from Sytavex_FeedItem where ClassID=" & cid)
        choice = Sql("select max(ID) from Sytavex_FeedItem where ClassID=" & cid)
        Return cid
    End Function

    <Fact>
    Public Sub FeedbackFormsAndTheirFieldsAreAddedEditedAndDeleted()
        Dim web = Admin(), name = Unique("f"), required As Object = Nothing, choice As Object = Nothing, url = Web.Part4 & "/Admin/FeedUpdate.aspx?Action="
        Assert.Contains("must not be empty", web.Post(url & "AddClass", "ClassName", ""))
        Dim cid = AddFeedForm(web, name, required, choice)
        ' Assert.Matches reads the string as a regular expression. The ID and the unique name
        ' contain only letters and digits, so they match themselves.
        Assert.Matches("<td>" & cid & "</td><td>" & name & "</td><td>0</td><td>2</td><td>0</td>", web.Get(Web.Part4 & "/Admin/FeedClassList.aspx"))
        ' A type 2 field with no choices is refused.
        Assert.Contains("needs its choices", web.Post(url & "EditItem&ID=" & choice, "ItemName", "Topic", "ItemType", "2", "ItemValue", ""))
        web.Post(url & "EditItem&ID=" & choice, "ItemName", "Subject", "ItemType", "2", "ItemValue", "A|B")
        Assert.Contains("value=""Subject""", web.Get(Web.Part4 & "/Admin/FeedList.aspx?CID=" & cid))
        web.Post(url & "EditClass&ID=" & cid, "ClassName", name & "b", "Intro", "Other")
        Assert.Contains("value=""" & name & "b""", web.Get(Web.Part4 & "/Admin/FeedClassEdit.aspx?ID=" & cid))
        web.Get(url & "DelClass&ID=" & cid)
        ' Deleting a form also deletes all of its fields.
        Assert.Equal(0L, Sql("select count(*) from Sytavex_FeedItem where ClassID=" & cid))
    End Sub

    <Fact>
    Public Sub AVisitorSendsFeedbackThatIsCheckedFilteredThenReadAndAnswered()
        Dim web = Admin(), required As Object = Nothing, choice As Object = Nothing
        Dim cid = AddFeedForm(web, Unique("f"), required, choice), visitor As New Web(), url = Web.Part4 & "/SubmitFeedBack.aspx?CID=" & cid
        ' Each field is posted under the name Item followed by the field's ID.
        Assert.Contains("name=""Item" & required & """", visitor.Get(url))
        Assert.Contains("required fields", visitor.Post(url, "Item" & required, "", "Item" & choice, "Sales"))
        Dim word = Unique("w")
        ' The sentence ends with a word that the site's filter is expected to mask.
        Assert.Contains("feedback has been sent", visitor.Post(url, "Item" & required, word & " fuck", "Item" & choice, "Sales"))
        Dim id = Sql("select ID from Sytavex_FeedBack where Content like '%" & word & "%'")
        ' The stored content joins the answers: spaces become &nbsp;, the filtered word becomes
        ' ****, and a line break comes before "Topic:".
        Assert.Contains(word & "&nbsp;****<br />Topic:&nbsp;Sales", web.Get(Web.Part4 & "/Admin/FeedInfoList.aspx?ID=" & id))
        ' A KeyWord search of the feedback list finds the row by the unique word.
        Assert.Contains("<td>" & id & "</td>", web.Get(Web.Part4 & "/Admin/FeedInfoList.aspx?KeyWord=" & word))
        Dim reply = Web.Part4 & "/Admin/FeedUpdate.aspx?Action=Reply&ID=" & id
        ' An empty reply is refused and leaves the row unchanged.
        Assert.Contains("must not be empty", web.Post(reply, "ReContent", ""))
        web.Post(reply, "ReContent", "Thank you")
        Assert.Equal("Thank you", Sql("select ReContent from Sytavex_FeedBack where ID=" & id))
        web.Get(Web.Part4 & "/Admin/FeedUpdate.aspx?Action=Del&ID=" & id)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_FeedBack where ID=" & id))
    End Sub

    <Fact>
    Public Sub ASignedInMembersFeedbackKeepsTheMember()
        Dim required As Object = Nothing, choice As Object = Nothing, cid = AddFeedForm(Admin(), Unique("f"), required, choice)
        Dim member As New Web(), word = Unique("w")
        ' The member cookie carries a UserID and a UserName for the local host. The saved feedback
        ' must take both values from it.
        member.Cookies.Add(New Net.Cookie("SytavexNetPublic_Member", "UserID=987654&UserName=" & word, "/", "127.0.0.1"))
        member.Post(Web.Part4 & "/SubmitFeedBack.aspx?CID=" & cid, "Item" & required, "Bob")
        Assert.Equal(word, Sql("select UserName from Sytavex_FeedBack where UserID=987654 and ClassID=" & cid))
    End Sub

    <Fact>
    Public Sub TheAdminKeepsMailingListClassesAndAddresses()
        Dim web = Admin(), name = Unique("m"), email = Unique("a") & "@example.org", url = Web.Part4 & "/Admin/MailListUpdate.aspx?Action="
        web.Post(url & "AddClass", "ClassName", name)
        Dim cid = Sql("select ID from Sytavex_MailListClass where ClassName='" & name & "'")
        Assert.Contains("value=""" & name & """", web.Get(Web.Part4 & "/Admin/MailListClass.aspx"))
        ' An address without "@" is refused.
        Assert.Contains("valid e-mail", web.Post(url & "Add", "Email", "nobody", "ClassID", cid))
        web.Post(url & "Add", "Email", email, "ClassID", cid)
        ' The same address cannot be added twice to one class.
        Assert.Contains("already on the list", web.Post(url & "Add", "Email", email, "ClassID", cid))
        Dim id = Sql("select ID from Sytavex_MailList where Email='" & email & "'")
        Assert.Contains("<td>" & id & "</td><td>" & email & "</td><td>" & name & "</td>", web.Get(Web.Part4 & "/Admin/MailList.aspx?CID=" & cid))
        ' As with link classes, a class cannot be deleted while it holds addresses.
        Assert.Contains("still holds addresses", web.Get(url & "DelClass&ID=" & cid))
        web.Get(url & "Del&ID=" & id)
        web.Get(url & "DelClass&ID=" & cid)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_MailListClass where ID=" & cid))
    End Sub

    <Fact>
    Public Sub AVisitorSubscribesOnceAndLeavesTheMailingList()
        Part4Site.EnsureInstalled()
        Dim web As New Web(), email = Unique("v") & "@example.org", url = Web.Part4 & "/SubmitMailList.aspx"
        ' An address with nothing after "@" is refused.
        Assert.Contains("valid e-mail", web.Post(url, "Email", "nobody@"))
        Assert.Contains("now on the mailing list", web.Post(url, "Email", email))
        Assert.Contains("already on the mailing list", web.Post(url, "Email", email))
        ' The second subscription is refused, so only one row exists for the address.
        Assert.Equal(1L, Sql("select count(*) from Sytavex_MailList where Email='" & email & "'"))
        Assert.Contains("left the mailing list", web.Post(url & "?Action=Del", "Email", email))
        ' Leaving a second time reports that the address is not on the list.
        Assert.Contains("not on the mailing list", web.Post(url & "?Action=Del", "Email", email))
    End Sub

    <Fact>
    Public Sub AVisitorWritesInTheGuestbookAndAPrivateMessageStaysHidden()
        Part4Site.EnsureInstalled()
        ' A random class ID between 100000 and 999999, so the page lists messages under a class
        ' that other tests do not use.
        Dim web As New Web(), cid = New Random().Next(100000, 999999), url = Web.Part4 & "/GuestBook.aspx?CID=" & cid
        Dim title = Unique("g"), hidden = Unique("h")
        Assert.Contains("required fields", web.Post(url & "&Action=Save", "Title", "", "Content", "x"))
        Assert.Contains("has been saved", web.Post(url & "&Action=Save", "UserName", "Ann", "Title", title, "Content", "Nice site"))
        ' IsMasterShow 1 marks the message as private, so its content must not appear on the
        ' public page below.
        web.Post(url & "&Action=Save", "UserName", "Bo", "Title", "Secret", "Content", hidden, "IsMasterShow", "1")
        Dim page = web.Get(url)
        Assert.Contains("<h4>" & title & "</h4><p>Ann ", page)
        ' Spaces in the content are shown as &nbsp;.
        Assert.Contains("Nice&nbsp;site", page)
        Assert.DoesNotContain(hidden, page)
        Assert.Contains("name=""Content""", page)
    End Sub

    <Fact>
    Public Sub TheCounterCountsEachVisitOfTheSite()
        Part4Site.EnsureInstalled()
        Dim web As New Web(), url = Web.Part4 & "/Counter.aspx"
        ' The counter answers with a document.write of the visit count. Val reads the digits that
        ' the regular expression captured.
        Dim first = Val(Text.RegularExpressions.Regex.Match(web.Get(url), "document.write\('(\d+)'\);").Groups(1).Value)
        Assert.True(first > 0)
        ' Each request counts one visit, so the next answer is exactly one more.
        Assert.Equal("document.write('" & (first + 1) & "');", web.Get(url))
    End Sub

    <Fact>
    Public Sub LogOutExpiresTheCookiesSoTheBackOfficeRefuses()
        Dim web = Admin()
        Assert.DoesNotContain("location.href='/Default.aspx'", web.Get(Web.Part4 & "/Admin/LinkList.aspx"))
        web.Get(Web.Part4 & "/LogOut.aspx")
        ' After log-out, the back office answers with a script that sends the browser to
        ' Default.aspx.
        Assert.Contains("location.href='/Default.aspx'", web.Get(Web.Part4 & "/Admin/LinkList.aspx"))
    End Sub

    <Fact>
    Public Sub AVisitorCommentsOnAnArticleAndTheAdminDeletesTheComment()
        Dim web = Admin(), word = Unique("c"), visitor As New Web()
        ' Both statements run in one command on one connection, so last_insert_rowid() returns the
        ' new article's ID.
        Dim id = Sql("insert into Sytavex_Info (Title) values ('" & word & "'); select last_insert_rowid()")
        Dim url = Web.Part4 & "/CommentSave.aspx?SID=1&PostID=" & id
        Assert.Contains("<h3><a href=", visitor.Get(Web.Part4 & "/Comment.aspx?SID=1&PostID=" & id))
        Assert.Contains("alert(", visitor.Post(url, "UserName", "Ann", "Content", ""))
        ' SID=2 points at the product table, and no product with that ID is made, so the comment
        ' is refused.
        Assert.Contains("alert(", visitor.Post(Web.Part4 & "/CommentSave.aspx?SID=2&PostID=999999", "UserName", "Ann", "Content", "x"))
        ' The content contains a word that the filter masks; the page below shows it as ****.
        Assert.Contains("comment has been saved", visitor.Post(url, "UserName", word, "Content", "Great fuck post"))
        Dim page = visitor.Get(Web.Part4 & "/Comment.aspx?SID=1&PostID=" & id)
        ' Comments are numbered on the page, starting at 1.
        Assert.Contains("<p>1. " & word & " ", page)
        Assert.Contains("<p>Great&nbsp;****&nbsp;post</p>", page)
        Dim cid = Sql("select ID from Sytavex_Comment where UserName='" & word & "'")
        ' For SID=1 the admin list labels the item as "Article" followed by its ID.
        Assert.Contains("<td>" & cid & "</td><td>Article " & id & "</td><td>" & word & "</td>", web.Get(Web.Part4 & "/Admin/CommentDel.aspx"))
        web.Get(Web.Part4 & "/Admin/CommentDel.aspx?ID=" & cid)
        Assert.Equal(0L, Sql("select count(*) from Sytavex_Comment where ID=" & cid))
    End Sub

    <Fact>
    Public Sub CommentsFromALimitedNameAreRefused()
        Part4Site.EnsureInstalled()
        Dim name = Unique("n"), id = Sql("insert into Sytavex_Info (Title) values ('x'); select last_insert_rowid()")
        ' The new name is appended to the filter's "|"-separated LimitUser list and removed again
        ' after the check.
        Sql("update Sytavex_Filter set LimitUser=LimitUser || '|" & name & "'")
        Assert.Contains("may not post", New Web().Post(Web.Part4 & "/CommentSave.aspx?SID=1&PostID=" & id, "UserName", name, "Content", "hello"))
        Sql("update Sytavex_Filter set LimitUser=replace(LimitUser, '|" & name & "', '')")
    End Sub

    <Fact>
    Public Sub TheCounterAddsToAnItemsHits()
        Part4Site.EnsureInstalled()
        ' SID=2 sends the counter to the product table, so a product starting at 5 hits shows 6
        ' and then 7.
        Dim id = Sql("insert into Sytavex_Product (Title,Hits) values ('x',5); select last_insert_rowid()"), url = Web.Part4 & "/Counter.aspx?SID=2&ID=" & id
        Assert.Equal("document.write('6');", New Web().Get(url))
        Assert.Equal("document.write('7');", New Web().Get(url))
    End Sub

    <Fact>
    Public Sub AVisitorAppliesForAnOpenJobAndAClosedOneIsRefused()
        Part4Site.EnsureInstalled()
        Dim name = Unique("j"), web As New Web()
        ' One job ends in the far future and is open; the other has already ended and is closed.
        Dim open = Sql("insert into Sytavex_Job (Title,JobEnd) values ('Clerk','2099-01-01 00:00:00'); select last_insert_rowid()")
        Dim closed = Sql("insert into Sytavex_Job (Title,JobEnd) values ('Old','2000-01-01 00:00:00'); select last_insert_rowid()")
        Dim url = Web.Part4 & "/SubmitApplyJob.aspx?JobID=" & open
        Assert.Contains("name=""TrueName""", web.Get(url))
        Assert.Contains("closed", web.Get(Web.Part4 & "/SubmitApplyJob.aspx?JobID=" & closed))
        Assert.Contains("required fields", web.Post(url, "TrueName", name, "Email", ""))
        Assert.Contains("application has been sent", web.Post(url, "TrueName", name, "Email", "a@example.org", "Gender", "0", "EduLevel", "Master"))
        ' The application stores the job's title as JobName, along with the posted Gender and
        ' EduLevel; the query joins the three with "|".
        Assert.Equal("Clerk|0|Master", Sql("select JobName || '|' || Gender || '|' || EduLevel from Sytavex_JobApply where TrueName='" & name & "'"))
    End Sub
End Class
