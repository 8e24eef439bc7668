' Part 3's public side through HTTP: the Flash host page and the feed the movie reads.
Public Class Part3FlashTests
    ' Straight to the database: the ID of a row a page wrote.
    Private Shared Function Sql(text As String) As Object
        Using conn As New Mono.Data.Sqlite.SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Return New Mono.Data.Sqlite.SqliteCommand(text, conn).ExecuteScalar()
        End Using
    End Function

    ' Deletes the database (as the install test does) to see the home page send a first visitor to the installer.
    <Fact>
    Public Sub HomeSendsToTheInstallerWithoutADatabaseThenEmbedsTheMovieWithTheSettings()
        IO.File.Delete(Part3Site.DbPath)
        Dim web As New Web()
        Assert.Contains("Step 1: check", web.Get(Web.Part3 & "/"))
        Part3Site.EnsureInstalled()
        Dim home = web.Get(Web.Part3 & "/")
        Assert.Contains("<title>Sytavex Flash</title>", home)
        Assert.Contains("<meta name=""keywords"" content=""flash,company"" />", home)
        Assert.Contains("data=""flash/sytavex.swf""", home)
        Assert.Matches("name=""FlashVars"" value=""xml=%2fGoXML.aspx&amp;title=Sytavex\+Flash&amp;", home)
        Assert.Contains("<div id=""licence"">Unlicensed", home)
        Assert.Equal(home, web.Get(Web.Part3 & "/Index.aspx"))
    End Sub

    ' Enters news through the admin pages, then reads them back from the feed, which must parse.
    <Fact>
    Public Sub TheFeedReturnsWhatTheAdminEnteredAsXmlInTheAdminsOrder()
        Part3Site.EnsureInstalled()
        Dim web = Part3Site.SignIn(), first = "f" & Guid.NewGuid().ToString("N").Substring(0, 8), second = "s" & first
        web.Post(Web.Part3 & "/System/NewsSort.aspx?Flash_Action=Save&ID=0", "SortName", first, "ParentID", "0")
        Dim sort = CStr(Sql("select ID from SytaVex_NewsSort where SortName='" & first & "'"))
        web.Post(Web.Part3 & "/System/NewsEdit.aspx?Result=Save&ID=0", "NewsName", first, "SortID", sort, "Content", "First text", "ShortReadme", "one")
        web.Post(Web.Part3 & "/System/NewsEdit.aspx?Result=Save&ID=0", "NewsName", second, "SortID", sort, "Content", "Second text")
        Dim feed As New Xml.XmlDocument()
        feed.LoadXml(New Web().Get(Web.Part3 & "/GoXML.aspx"))
        Assert.Equal("Unlicensed", feed.DocumentElement.GetAttribute("domain"))
        Assert.Equal("Sytavex Flash", feed.DocumentElement.GetAttribute("title"))
        Dim titles = feed.SelectNodes("/site/news/item[@title='" & first & "' or @title='" & second & "']")
        Assert.Equal(2, titles.Count)
        Assert.Equal(first, titles(0).Attributes("title").Value)
        Assert.Equal("one", titles(0).Attributes("readme").Value)
        Assert.Equal("First text", titles(0).InnerText)
        Assert.Equal(second, titles(1).Attributes("title").Value)
        Dim one As New Xml.XmlDocument()
        one.LoadXml(New Web().Get(Web.Part3 & "/GoXML.aspx?Type=news&ID=" & titles(1).Attributes("id").Value))
        Assert.Equal(second, one.SelectSingleNode("/site/news/item").Attributes("title").Value)
        Assert.Null(one.SelectSingleNode("/site/navigation"))
    End Sub
End Class
