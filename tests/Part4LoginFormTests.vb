''' <summary>
''' Fetches the back-office sign-in page over HTTP and checks that it answers 200 with a form
''' posting UserName and PassWord to LoginCheck.aspx.
''' </summary>
Public Class Part4LoginFormTests
    <Fact>
    Public Sub AdminLoginPageShowsTheFormThatPostsToLoginCheck()
        Dim web As New Web()
        Dim page = web.Get(Web.Part4 & "/Admin/Login.aspx")
        Assert.Equal(200, web.Status)
        Assert.Contains("action=""/Admin/LoginCheck.aspx""", page)
        Assert.Contains("name=""UserName""", page)
        Assert.Contains("name=""PassWord""", page)
    End Sub
End Class
