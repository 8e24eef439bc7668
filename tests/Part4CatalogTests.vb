Imports System.IO
Imports System.Linq
Imports System.Text.RegularExpressions

' Part 4's catalogs through HTTP: the tree list, the add and edit forms, the save (RotType 1 to 7)
' with the stub pages it writes under /<HtmlPath>, the three order screens and the click reset.
Public Class Part4CatalogTests
    ''' <summary>
    ''' Stub pages go to the html folder in the parent of the database file's folder.
    ''' </summary>
    Private Shared ReadOnly HtmlDir As String = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Part4Site.DbPath)), "html")
    ''' <summary>
    ''' CatalogUpdate.aspx handles every catalog action; RotType, sent in the query string or the
    ''' form, picks which one.
    ''' </summary>
    Private Shared ReadOnly Save As String = Web.Part4 & "/Admin/CatalogUpdate.aspx"

    Private Shared Function SignIn() As Web
        Dim web As New Web()
        web.Post(Web.Part4 & "/Admin/LoginCheck.aspx", "UserName", Part4Site.AdminName, "PassWord", Part4Site.AdminPassword)
        Return web
    End Function

    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ' Posts the add form (every field it has) and returns the new catalog's ID, found by its file name.
    Private Shared Function Add(web As Web, parent As String, title As String, file As String) As String
        ' Posts every field of the add form, blank or at its default, as a browser would.
        ' checkboxid carries the parent's ID, with "0" for a top-level catalog.
        web.Post(Save & "?RotType=1", "checkboxid", parent, "title", title, "enname", "", "titstyle", "", "filename", file, "filetype", "html",
                 "linkurl", "", "likenum", "", "ShowOrders", "0", "Hide", "0", "isbuilder", "1", "showlist", "1", "catalogtemp", "", "listtemp", "",
                 "class", "", "newinfo", "0", "pagesize", "20", "order_class", "", "ColumnPower", "", "isbottom", "0", "accessorylist", "")
        ' The file name is unique to the test, so this lookup finds only the catalog just added.
        Return CStr(Sql("select ID from sytavex_catalog where filename='" & file & "'"))
    End Function

    Private Shared Function Name() As String
        ' A c followed by eight hex digits is the shape Titles matches, so rows left by other data
        ' are ignored.
        Return "c" & Guid.NewGuid().ToString("N").Substring(0, 8)
    End Function

    ' The titles of the list's rows, in the order the list shows them.
    Private Shared Function Titles(list As String) As String
        ' A child's title cell starts with one "&nbsp;&nbsp;- " per level, and only the title is
        ' kept. For example, "<td>&nbsp;&nbsp;- c1234abcdx</td>" gives c1234abcdx, while \w* lets
        ' suffixes such as x, 1, 2 or e through. Joining with commas lets a test check relative
        ' order with Contains, as in "a,ax,b".
        Return String.Join(",", Regex.Matches(list, "<td>(?:&nbsp;&nbsp;- )*(c[0-9a-f]{8}\w*)</td>").Cast(Of Match)().Select(Function(m) m.Groups(1).Value))
    End Function

    ' Deletes through the save, which takes the children and the stub pages along.
    Private Shared Sub Remove(web As Web, ParamArray ids As String())
        For Each id In ids
            ' Here RotType 3 goes in the form body with one ticked ID per post; deleting a
            ' top-level catalog also takes its children.
            web.Post(Save, "RotType", "3", "checkboxid", id)
        Next
    End Sub

    <Fact>
    Public Sub TheMenuLinksTheListWhichShowsEachChildUnderItsParent()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), b = Name()
        Assert.Contains("href=""/Admin/CatalogList.aspx""", web.Get(Web.Part4 & "/Admin/Top.aspx"))
        Dim top = Add(web, "0", a, a), other = Add(web, "0", b, b), child = Add(web, top, a & "x", a & "x")
        ' A child's ID is its parent's ID followed by a two-digit sequence. For example, the first
        ' child of catalog 12 gets ID 1201.
        Assert.Equal(top & "01", child)
        Dim list = web.Get(Web.Part4 & "/Admin/CatalogList.aspx")
        ' Contains rather than Equal is used because other catalogs of this shape may already be
        ' listed. The order a, ax, b shows the child directly under its parent, ahead of the next
        ' top-level catalog.
        Assert.Contains(a & "," & a & "x," & b, Titles(list))
        ' The child's row carries one indent mark because it is one level deep.
        Assert.Matches("<td>" & child & "</td><td>&nbsp;&nbsp;- " & a & "x</td>", list)
        Remove(web, top, other)
    End Sub

    <Fact>
    Public Sub AddingATopLevelCatalogAndAChildWritesTheirRowsAndStubPages()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name()
        ' The add form defaults the file type to html.
        Assert.Contains("name=""filetype"" value=""html""", web.Get(Web.Part4 & "/Admin/CatalogAdd.aspx"))
        Dim top = Add(web, "0", a, a)
        ' MainID in the query string preselects that catalog as the parent in the add form.
        Assert.Contains("value=""" & top & """ selected=""selected""", web.Get(Web.Part4 & "/Admin/CatalogAdd.aspx?MainID=" & top))
        Dim child = Add(web, top, a & "x", a & "x")
        ' The child's MainID column holds the parent's ID as an integer, which reads back as Long.
        Assert.Equal(CLng(top), Sql("select MainID from sytavex_catalog where ID=" & child))
        For Each f In {a & ".html", a & "_list.html", a & "x.html", a & "x_list.html"}
            Assert.True(File.Exists(Path.Combine(HtmlDir, f)), f)
        Next
        Remove(web, top)
    End Sub

    <Fact>
    Public Sub AnEmptyTitleIsRefusedAndNothingIsWritten()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name()
        ' A title of a single space counts as empty. The save refuses it before writing any row or
        ' stub, as the two checks below show.
        Assert.Contains("title must not be empty", web.Post(Save & "?RotType=1", "checkboxid", "0", "title", " ", "filename", a, "filetype", "html"))
        ' ExecuteScalar gives Nothing when no row matches.
        Assert.Null(Sql("select ID from sytavex_catalog where filename='" & a & "'"))
        Assert.False(File.Exists(Path.Combine(HtmlDir, a & ".html")))
    End Sub

    <Fact>
    Public Sub TheEditFormShowsOneCatalogAndSavesIt()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), id = Add(web, "0", Name(), a)
        ' The edit form puts the catalog's ID in checkboxid, the same field the save reads for
        ' RotType 2.
        Assert.Contains("name=""checkboxid"" value=""" & id & """", web.Get(Web.Part4 & "/Admin/CatalogEdit.aspx?ID=" & id))
        web.Post(Save & "?RotType=2", "checkboxid", id, "title", a & "e", "enname", "en", "titstyle", "", "filetype", "html", "linkurl", "", "likenum", "",
                 "Hide", "1", "showlist", "0", "catalogtemp", "3", "listtemp", "4", "class", "news", "newinfo", "1", "pagesize", "15", "order_class", "ID desc", "ColumnPower", "", "isbottom", "1")
        Dim form = web.Get(Web.Part4 & "/Admin/CatalogEdit.aspx?ID=" & id)
        ' Each entry is the tail of a name attribute. For Hide, for example, the form must contain
        ' name="Hide" value="1".
        For Each v In {"title"" value=""" & a & "e", "Hide"" value=""1", "listtemp"" value=""4", "pagesize"" value=""15", "order_class"" value=""ID desc"}
            Assert.Contains("name=""" & v & """", form)
        Next
        ' No catalog has ID 0, so the edit form answers with an alert instead of a form.
        Assert.Contains("alert(", web.Get(Web.Part4 & "/Admin/CatalogEdit.aspx?ID=0"))
        Remove(web, id)
    End Sub

    <Fact>
    Public Sub DeletingACatalogTakesItsChildrenAndTheirStubPages()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), b = Name()
        Dim top = Add(web, "0", a, a), child = Add(web, top, a & "x", a & "x"), other = Add(web, "0", b, b)
        ' The delete answers with the refreshed list, which must still show the other top-level
        ' catalog.
        Assert.Contains("<td>" & b & "</td>", web.Post(Save, "RotType", "3", "checkboxid", top))
        ' The child was never ticked but is gone along with its parent.
        Assert.Equal(0L, Sql("select count(*) from sytavex_catalog where ID in (" & top & "," & child & ")"))
        For Each f In {a & ".html", a & "_list.html", a & "x.html", a & "x_list.html"}
            Assert.False(File.Exists(Path.Combine(HtmlDir, f)), f)
        Next
        Assert.True(File.Exists(Path.Combine(HtmlDir, b & ".html")))
        ' Nothing ticked: the list comes back as it was.
        Assert.Contains("<td>" & b & "</td>", web.Post(Save, "RotType", "3"))
        Remove(web, other)
    End Sub

    <Fact>
    Public Sub TheOrderScreenSavesAnOrderFieldPerCatalog()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), b = Name(), x = Add(web, "0", a, a), y = Add(web, "0", b, b)
        ' The order screen names one field per catalog: showorders followed by the ID.
        Assert.Contains("name=""showorders" & y & """", web.Get(Web.Part4 & "/Admin/CatalogOrder.aspx"))
        ' Each ticked ID is sent in checkboxid along with its own showorders field. Giving x 9 and
        ' y 8 lists b before a, so lower numbers come first.
        Assert.Contains(b & "," & a, Titles(web.Post(Save & "?RotType=4", "checkboxid", x, "checkboxid", y, "showorders" & x, "9", "showorders" & y, "8")))
        Remove(web, x, y)
    End Sub

    <Fact>
    Public Sub TheBoardOrderSavesTheOrderOfEachCatalogUnderItsParent()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), x = Add(web, "0", a, a), c1 = Add(web, x, a & "1", a & "1"), c2 = Add(web, x, a & "2", a & "2")
        ' Field names pair the parent's and the child's IDs as order_<parent>_<child>.
        Assert.Contains("name=""order_" & x & "_" & c2 & """", web.Get(Web.Part4 & "/Admin/CatalogCOrder.aspx"))
        ' oId lists the parent_child pairs to save. Giving c1 2 and c2 1 puts a2 ahead of a1 under
        ' a.
        Assert.Contains(a & "," & a & "2," & a & "1", Titles(web.Post(Save & "?RotType=5", "oId", x & "_" & c1, "oId", x & "_" & c2, "order_" & x & "_" & c1, "2", "order_" & x & "_" & c2, "1")))
        Remove(web, x)
    End Sub

    <Fact>
    Public Sub TheHandOrderSavesTheIdOrderPairs()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), b = Name(), x = Add(web, "0", a, a), y = Add(web, "0", b, b)
        ' The hand-order screen starts from "ID,order" pairs joined by "|"; both new catalogs
        ' still have order 0.
        Assert.Contains(x & ",0|" & y & ",0", web.Get(Web.Part4 & "/Admin/CatalogNOrder.aspx"))
        ' Posting x at 7 and y at 6 lists b before a, the same rule as the order screen.
        Assert.Contains(b & "," & a, Titles(web.Post(Save & "?RotType=6", "h_orders", x & ",7|" & y & ",6")))
        ' The front's menu follows the same order once the pages are written again.
        web.Post(Web.Part4 & "/Admin/DBUpdate.aspx?Action=Update")
        Dim home = File.ReadAllText(Path.Combine(HtmlDir, "index.html"))
        ' The range from 0 to a's position requires b's link to be found (IndexOf gives -1 when
        ' missing) and to appear before a's.
        Assert.InRange(home.IndexOf(">" & b & "</a>"), 0, home.IndexOf(">" & a & "</a>"))
        Remove(web, x, y)
    End Sub

    <Fact>
    Public Sub ResettingTheClicksSetsEveryCatalogBack()
        Part4Site.EnsureInstalled()
        Dim web = SignIn(), a = Name(), x = Add(web, "0", a, a)
        ' Sets a click count directly so the reset has something to undo.
        Sql("update sytavex_catalog set click=42 where ID=" & x)
        Assert.Contains("<td>" & a & "</td>", web.Post(Save, "RotType", "7"))
        ' The reset sets click to 1, not 0.
        Assert.Equal(1L, Sql("select click from sytavex_catalog where ID=" & x))
        Remove(web, x)
    End Sub
End Class
