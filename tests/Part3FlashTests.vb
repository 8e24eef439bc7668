Imports System.Text.RegularExpressions

' Part 3's public side through HTTP: the Flash host page and the feed the movie reads.
Public Class Part3FlashTests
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
End Class
