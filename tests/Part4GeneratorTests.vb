Imports System.IO
Imports System.Web
Imports System.Xml

' Part 4's generator and front pages: the search and the RSS feed through HTTP; the template tags
' (a tag replaced by its list, paging across two pages, file names by FNType) called directly on a
' generator whose host is a stand-in page over the site's database.
Public Class Part4GeneratorTests
    ''' <summary>
    ''' Opens a fresh connection for each call and returns the first column of the first row, or
    ''' Nothing when the statement returns no rows, as an insert does; the tests use it for both
    ''' reads and writes.
    ''' </summary>
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    Private Shared Function Word() As String
        ' An 11-character name made of "w" and the first ten hex digits of a new GUID. It has no
        ' quotes or spaces, so it can be spliced into SQL, file names and URLs as it stands.
        Return "w" & Guid.NewGuid().ToString("N").Substring(0, 10)
    End Function

    ' A catalog of its own (file name = word) with articles titled word1, word2 ... (the later,
    ' the newer); returns the catalog's ID.
    Private Shared Function CatalogWithArticles(word As String, count As Integer) As Integer
        ' Takes an ID above every existing catalog ID. For example, an empty table gives 1000 and
        ' a largest ID of 37 gives 1037.
        Dim id = CInt(Sql("select coalesce(max(ID), 0) + 1000 from sytavex_catalog"))
        Sql("insert into sytavex_catalog (ID, MainID, title, filename, filetype, Hide) values (" & id & ", 0, '" & word & "', '" & word & "', 'html', 0)")
        For i = 1 To count
            ' Each article is dated count - i minutes ago. With a count of 3, article 1 is two
            ' minutes old, article 2 one minute old and article 3 is dated now, so the last one
            ' written is the newest.
            Sql("insert into Sytavex_Info (ParentID, Title, Content, AddTime) values (" & id & ", '" & word & i & "', 'text of " & word & "', datetime('now', '-" & (count - i) & " minutes'))")
        Next
        Return id
    End Function

    Private Shared Function ArticleID(title As String) As String
        ' Titles contain the random word, so at most one row matches; the ID comes back as text
        ' for building the expected page links.
        Return CStr(Sql("select ID from Sytavex_Info where Title='" & title & "'"))
    End Function

    <Fact>
    Public Sub TheHomeAndTheDefaultPageShowTheGeneratedHome()
        Part4Site.EnsureInstalled()
        ' The generated home page lives in an html folder beside the folder that holds the
        ' database.
        Dim home = Path.Combine(Path.GetDirectoryName(Path.GetDirectoryName(Part4Site.DbPath)), "html", "index.html")
        ' Any existing home page is kept so the Finally block can put it back after the test
        ' writes its own marked page.
        Dim kept = If(File.Exists(home), File.ReadAllText(home), Nothing), w = Word()
        Directory.CreateDirectory(Path.GetDirectoryName(home))
        File.WriteAllText(home, "<html><body>" & w & "</body></html>")
        Try
            ' Both front pages must serve the file on disk, which is why the random word shows up
            ' in their output.
            Assert.Contains(w, New Web().Get(Web.Part4 & "/Index.aspx"))
            Assert.Contains(w, New Web().Get(Web.Part4 & "/Default.aspx"))
        Finally
            If kept Is Nothing Then File.Delete(home) Else File.WriteAllText(home, kept)
        End Try
    End Sub

    <Fact>
    Public Sub SearchFindsTheArticlesThatHoldTheWordAndLinksTheirPages()
        Part4Site.EnsureInstalled()
        Dim w = Word()
        CatalogWithArticles(w, 2)
        ' This article does not contain the word, so a search that ignored the keyword would
        ' report more than two results.
        Sql("insert into Sytavex_Info (ParentID, Title, Content, AddTime) values (0, 'other', 'nothing here', datetime('now'))")
        Dim page = New Web().Get(Web.Part4 & "/Search.aspx?Keyword=" & w & "&SType=1")
        ' The result count is printed just before a closing paragraph tag, so exactly the two
        ' articles of the catalog must match.
        Assert.Contains(": 2</p>", page)
        Assert.Contains("<a href=""/html/" & w & "/" & ArticleID(w & "1") & ".html"">" & w & "1</a>", page)
        Assert.Contains("<a href=""/html/" & w & "/" & ArticleID(w & "2") & ".html"">" & w & "2</a>", page)
    End Sub

    <Fact>
    Public Sub SearchRefusesAnEmptyWord()
        Part4Site.EnsureInstalled()
        ' The expected alert text is read from the language table, so the test follows whatever
        ' wording the install wrote.
        Dim message = CStr(Sql("select LangValue from Sytavex_Language where LangName='LangSearchErr'"))
        Assert.Contains("alert('" & message & "');history.back();", New Web().Get(Web.Part4 & "/Search.aspx?Keyword=&SType=1"))
    End Sub

    <Fact>
    Public Sub RssGivesTheNewestArticlesAsXmlThatParses()
        Part4Site.EnsureInstalled()
        Dim w = Word()
        CatalogWithArticles(w, 1)
        Dim doc As New XmlDocument()
        doc.LoadXml(New Web().Get(Web.Part4 & "/Rss.aspx"))
        ' The XPath picks the item whose title child equals the new article's title. That article
        ' was just added, so it is among the newest in the feed.
        Dim item = doc.SelectSingleNode("/rss/channel/item[title='" & w & "1']")
        Assert.NotNull(item)
        Assert.EndsWith("/html/" & w & "/" & ArticleID(w & "1") & ".html", item.SelectSingleNode("link").InnerText)
    End Sub

    <Fact>
    Public Sub ATagIsReplacedByItsListAndAnUnknownTagByTheError()
        Dim host = NewHost()
        Dim w = Word(), id = CatalogWithArticles(w, 2)
        ' The template has one known tag, which lists the test's catalog, and one tag no generator
        ' method handles.
        host.TemplateHtml = "<div>{$show_listinfo(" & id & ",60,0,0)}</div>{$no_such_tag(1)}"
        Dim html = host.Gen.ASPX_Admin_SysCodeEncode.ShowHtml(1)
        ' The list starts with article 2 because it is newer than article 1. Each entry links to
        ' html/word/ID.html.
        Assert.StartsWith("<div><ul class=""list""><li><a href=""/html/" & w & "/" & ArticleID(w & "2") & ".html"">" & w & "2</a>", html)
        Assert.Contains("<li><a href=""/html/" & w & "/" & ArticleID(w & "1") & ".html"">" & w & "1</a>", html)
        ' An unknown tag is not dropped: the output holds the language's error text followed by
        ' the tag as written.
        Assert.Contains(host.LangRunSubErr & " {$no_such_tag(1)}", html)
        Assert.DoesNotContain("{$show_listinfo", html)
    End Sub

    <Fact>
    Public Sub AListOfThreeAtTwoAPageGoesOnToASecondPage()
        Dim host = NewHost()
        Dim w = Word(), id = CatalogWithArticles(w, 3)
        ' With 2 entries a page, the catalog's 3 articles fill page 1 with articles 3 and 2, and
        ' page 2 with article 1.
        host.PerPageInfo = 2
        host.MainMenuID = id
        ' A first argument of 0 leaves the catalog to the host's MainMenuID, which is set just
        ' above.
        host.TemplateHtml = "{$show_listinfo(0,60,0,0)}"
        Dim first = host.Gen.ASPX_Admin_SysCodeEncode.ShowHtml(1)
        ' The template is set again so that the page-2 render starts from the same text as the
        ' page-1 render.
        host.TemplateHtml = "{$show_listinfo(0,60,0,0)}"
        Dim second = host.Gen.ASPX_Admin_SysCodeEncode.ShowHtml(2)
        Assert.Contains(">" & w & "3</a>", first)
        Assert.Contains(">" & w & "2</a>", first)
        Assert.DoesNotContain(">" & w & "1</a>", first)
        ' Page 2 of the catalog is named word_2.html and page 1 keeps the catalog's own word.html,
        ' as the two paging links show.
        Assert.Contains("<a href=""/html/" & w & "_2.html"">" & host.LangPageNext & "</a>", first)
        Assert.Contains(">" & w & "1</a>", second)
        Assert.DoesNotContain(">" & w & "3</a>", second)
        Assert.Contains("<a href=""/html/" & w & ".html"">" & host.LangPagePrev & "</a>", second)
        Assert.DoesNotContain(host.LangPageNext, second)
    End Sub

    <Fact>
    Public Sub AnItemsFileIsNamedByTheNameType()
        Dim host = NewHost()
        ' No articles are needed here; the catalog only supplies the folder name that starts each
        ' generated file name.
        Dim w = Word(), id = CatalogWithArticles(w, 0)
        Dim day As Object = New Date(2026, 3, 5)
        ' With the same date and ID 7, type 1 gives word/7, type 2 adds the full date as
        ' word/yyyymmdd_7, and type 3 puts the year and month in a folder as word/yyyymm/7.
        Assert.Equal(w & "/7", host.Gen.makefntype(day, 1, id, 7))
        Assert.Equal(w & "/20260305_7", host.Gen.makefntype(day, 2, id, 7))
        Assert.Equal(w & "/202603/7", host.Gen.makefntype(day, 3, id, 7))
        ' A custom name has its angle brackets removed, so "about<us>" becomes word/aboutus.
        Assert.Equal(w & "/aboutus", host.Gen.makefndiy("about<us>", id))
    End Sub

    <Fact>
    Public Sub TheSignInBoxPostsTheFieldsOfTheMemberCentresSignInForm()
        Dim host = NewHost()
        Dim box = CStr(host.Gen.show_loginbox(0)), form = New Web().Get(Web.Part4 & "/MemberCENTER/Login.aspx")
        Assert.Contains("action=""/MemberCENTER/LoginCheck.aspx""", box)
        ' Picks every text or password input of the member centre's sign-in form together with its
        ' name attribute. There must be exactly two, and each must appear verbatim in the
        ' generated box, so that the box posts the same field names.
        Dim fields = Text.RegularExpressions.Regex.Matches(form, "<input type=""(?:text|password)"" name=""\w+""")
        Assert.Equal(2, fields.Count)
        For Each field As Text.RegularExpressions.Match In fields
            Assert.Contains(field.Value, box)
        Next
    End Sub
    ' A request for the generator's objects, and a page over the site's database that hosts the
    ' generator: the settings it reads, the language fields (filled from the database) and the
    ' host members the generator calls back.
    Private Shared Function NewHost() As Host
        Part4Site.EnsureInstalled()
        ' Gives the generator an HttpContext.Current outside a web server. The request is for the
        ' local root and the response writes into a StringWriter.
        HttpContext.Current = New HttpContext(New HttpRequest("", "http://localhost/", ""), New HttpResponse(New StringWriter()))
        Dim host As New Host()
        host.Conn = New ADODB.Connection()
        ' The generator reads through the host's Conn, so that connection is opened on the site's
        ' database file before anything is initialised.
        host.Conn.Open("Provider=Microsoft.Jet.OLEDB.4.0;Data Source=" & Part4Site.DbPath)
        Dim lang As New Sytavex.Web._Inc_Language()
        ' The language page fills the Lang fields of whatever host it is given. Its output is
        ' therefore the host's error and paging texts that the tests compare against.
        lang.Sytavex_Net_Host_Class_Object = host
        lang.Sytavex_Net_Page_Init()
        host.ASPX_Admin_Function = New Sytavex.Web._Admin_Function()
        host.ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = host
        host.ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ' The generator is wired up last, after Conn, the language fields and ASPX_Admin_Function
        ' are in place on the host.
        host.Gen = New Sytavex.Web._Admin_SysCode()
        host.Gen.Sytavex_Net_Host_Class_Object = host
        host.Gen.Sytavex_Net_InitIncludeFiles()
        Return host
    End Function

    Public Class Host
        ''' <summary>
        ''' The fields are declared without a type, so they are Object and take whatever the
        ''' generator assigns.
        ''' </summary>
        Public Conn, TemplateHtml, FName, MainMenuID
        ''' <summary>
        ''' FNType 1 gives file names of the form catalog/ID, which is the form the link assertions
        ''' in this class expect.
        ''' </summary>
        Public HtmlPath = "html/", FNExtName = "html", FNType = 1, ProFNType = 1, NewDays = 3, SysSkinID = 1, CateJobID = 0
        Public PerPageInfo = 20, PerPagePic = 12, PerPagePro = 12, PerPageShop = 12, PerPageDown = 20, PerPageJob = 20
        Public LangRunSubErr, LangNothing, LangPageTotal, LangPageUnit, LangPageCount, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangUserName, LangPassword, LangSubmit, LangMemberReg
        Public ASPX_Admin_Function As Sytavex.Web._Admin_Function
        Public Gen As Sytavex.Web._Admin_SysCode

        ''' <summary>
        ''' The generator calls these members back through its host. Each one forwards to the same
        ''' Gen instance, so the callback runs on the generator that started it.
        ''' </summary>
        Public Sub runsub(ByRef label, ByRef pagelabel)
            Gen.runsub(label, pagelabel)
        End Sub
        Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
            Return Gen.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
        End Function
        Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)
            Return Gen.makefntype(datestr, types, catalogid, ID)
        End Function
    End Class
End Class
