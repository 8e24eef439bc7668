Imports System.Collections.Generic

' Part 3's public side through HTTP: the Flash host page and the feed the movie reads.
Public Class Part3FlashTests
    ' Straight to the database: the ID of a row a page wrote.
    Private Shared Function Sql(text As String) As Object
        ' Runs the text as given and returns the first value. Callers put only their own unique
        ' names inside quotes.
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ' Deletes the database (as the install test does) to see the home page send a first visitor to the installer.
    <Fact>
    Public Sub HomeSendsToTheInstallerWithoutADatabaseThenEmbedsTheMovieWithTheSettings()
        ' Removing the database makes the home page treat this visit as a first one.
        ' EnsureInstalled is called afterwards, before the settings are checked.
        IO.File.Delete(Part3Site.DbPath)
        Dim web As New Web()
        ' With no database, the home page sends the visitor to the installer's first step.
        Assert.Contains("Step 1: check", web.Get(Web.Part3 & "/"))
        Part3Site.EnsureInstalled()
        Dim home = web.Get(Web.Part3 & "/")
        Assert.Contains("<title>Sytavex Flash</title>", home)
        Assert.Contains("<meta name=""keywords"" content=""flash,company"" />", home)
        Assert.Contains("data=""flash/sytavex.swf""", home)
        ' The feed URL and the title are URL-encoded inside FlashVars: "/" becomes "%2f", a space
        ' becomes "+" (escaped here for the regex) and "&" appears as "&amp;".
        Assert.Matches("name=""FlashVars"" value=""xml=%2fGoXML.aspx&amp;title=Sytavex\+Flash&amp;", home)
        Assert.Contains("<div id=""licence"">Unlicensed", home)
        ' Index.aspx returns exactly the same page as the site root.
        Assert.Equal(home, web.Get(Web.Part3 & "/Index.aspx"))
    End Sub

    ' Enters navigation items (one pointing at a news sort), a rotation slide, the slide show and music lists and news through the
    ' admin pages, then reads them back from the feed, which must parse.
    <Fact>
    Public Sub TheFeedReturnsWhatTheAdminEnteredAsXmlInTheAdminsOrder()
        Part3Site.EnsureInstalled()
        ' Prefixing "s" to the first name keeps both names unique and distinct.
        Dim web = Part3Site.SignIn(), first = "f" & Guid.NewGuid().ToString("N").Substring(0, 8), second = "s" & first, admin = Web.Part3 & "/System/"
        web.Post(admin & "NewsSort.aspx?Flash_Action=Save&ID=0", "SortName", first, "ParentID", "0")
        Dim sort = CStr(Sql("select ID from SytaVex_NewsSort where SortName='" & first & "'"))
        ' The first item has Sequence 2 and the second item Sequence 1, so the feed must list the
        ' second one first.
        web.Post(admin & "FlashNavEdit.aspx?Result=Save&ID=0", "NavName", first, "FlashMould", "News", "SortID", sort, "Sequence", "2")
        web.Post(admin & "FlashNavEdit.aspx?Result=Save&ID=0", "NavName", second, "NavOtherName", "deep" & first, "FlashMould", "Link", "NavUrl", "http://example.org/2", "Sequence", "1", "NavImage", "bg.jpg")
        web.Post(admin & "RotationEdit.aspx?Result=Edit&Job=Save&ID=0", "FlashType", "Image", "FlashText", first & ".jpg")
        web.Post(admin & "NewsEdit.aspx?Result=Save&ID=0", "NewsName", first, "SortID", sort, "Content", "First text", "ShortReadme", "one")
        web.Post(admin & "NewsEdit.aspx?Result=Save&ID=0", "NewsName", second, "SortID", sort, "Content", "Second text")
        Dim music = CStr(Sql("select FlashMusic from SytaVex_Config")), slides = CStr(Sql("select FlashSlideShow from SytaVex_Config"))
        Dim settings As New List(Of String)
        ' Every setting is posted back unchanged, so only the music and slide lists change.
        For Each name In {"SiteTitle", "SiteUrl", "ComName", "Address", "ZipCode", "Telephone", "Fax", "Email", "Keywords", "Descriptions", "IcpNumber", "Copyright", "SiteDetail", "SiteJs", "FlashLogo", "FlashVideoMain", "textBgColor", "menuOverColor", "menuOutColor", "btnOverColor", "btnOutColor", "menuBgColor", "menuMainOverColor", "menuMainOutColor", "htmlBgColor"}
            settings.Add(name) : settings.Add(CStr(Sql("select " & name & " from SytaVex_Config")))
        Next
        ' Two slides are posted as "Two" then "One", so the feed must keep the posted order, not
        ' the alphabetical one.
        settings.AddRange({"Show_Text", "Song", "Show_Url", "song.mp3", "SlideShow_Text", "Two", "SlideShow_Url", "two.jpg", "SlideShow_Exp", "Second slide", "SlideShow_Text", "One", "SlideShow_Url", "one.jpg", "SlideShow_Exp", "First slide"})
        Try
            web.Post(admin & "SetSite.aspx?Action=Save", settings.ToArray())
            Dim feed As New Xml.XmlDocument()
            ' A fresh browser with no sign-in reads the public feed. LoadXml throws if the feed is
            ' not well-formed XML.
            feed.LoadXml(New Web().Get(Web.Part3 & "/GoXML.aspx"))
            Assert.Equal("Unlicensed", feed.DocumentElement.GetAttribute("domain"))
            ' The filter selects only this test's items, and they come back in the feed's document
            ' order.
            Dim nav = feed.SelectNodes("/site/navigation/item[@name='" & first & "' or @name='" & second & "']")
            Assert.Equal(second, nav(0).Attributes("name").Value)
            Assert.Equal("deep" & first, nav(0).Attributes("deepLink").Value)
            Assert.Equal("bg.jpg", nav(0).Attributes("bgURL").Value)
            ' A Link item opens in a new window.
            Assert.Equal("_blank", nav(0).Attributes("openMode").Value)
            Assert.Equal(first, nav(1).Attributes("name").Value)
            Assert.NotNull(feed.SelectSingleNode("/site/rotation/item[@type='Image' and @url='" & first & ".jpg']"))
            Assert.Equal("song.mp3", feed.SelectSingleNode("/site/music/item[@text='Song']/@url").Value)
            Dim slide = feed.SelectNodes("/site/slides/item")
            Assert.Equal({"Two", "two.jpg", "Second slide", "One"}, {slide(0).Attributes("text").Value, slide(0).Attributes("url").Value, slide(0).Attributes("description").Value, slide(1).Attributes("text").Value})
            Dim news = feed.SelectNodes("/site/news/item[@title='" & first & "' or @title='" & second & "']")
            ' The news items keep the order they were entered in. ShortReadme becomes the readme
            ' attribute, and Content becomes the element's text.
            Assert.Equal({first, "one", "First text", second}, {news(0).Attributes("title").Value, news(0).Attributes("readme").Value, news(0).InnerText, news(1).Attributes("title").Value})
            ' The null-conditional operator turns a missing SortID attribute into Nothing, so the
            ' failure is a compared value and not an exception.
            Assert.Equal({sort, sort}, {nav(1).Attributes("typeID").Value, news(0).Attributes("SortID")?.Value})
            Dim one As New Xml.XmlDocument()
            ' Type=news with an ID returns only that item, and no navigation section.
            one.LoadXml(New Web().Get(Web.Part3 & "/GoXML.aspx?Type=news&ID=" & news(1).Attributes("id").Value))
            Assert.Equal(second, one.SelectSingleNode("/site/news/item").Attributes("title").Value)
            Assert.Null(one.SelectSingleNode("/site/navigation"))
        Finally
            ' Puts the saved lists back and removes this test's navigation and slide rows, even
            ' when a check failed.
            Sql("update SytaVex_Config set FlashMusic='" & music & "', FlashSlideShow='" & slides & "'")
            Sql("delete from SytaVex_FlashNav where NavName in ('" & first & "','" & second & "')")
            Sql("delete from SytaVex_Rotation where FlashText='" & first & ".jpg'")
        End Try
    End Sub
End Class
