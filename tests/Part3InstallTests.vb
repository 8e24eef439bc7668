Imports Mono.Data.Sqlite

' Part 3's install wizard through HTTP.
Public Class Part3InstallTests
    ''' <summary>
    ''' Opens a new connection to the database file for each call and returns the first column of
    ''' the first row. The Using block closes the connection once the value has been read.
    ''' </summary>
    Private Shared Function Scalar(sql As String) As Object
        Using conn As New SqliteConnection("Data Source=" & Part3Site.DbPath)
            conn.Open()
            Return New SqliteCommand(sql, conn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub InstallCreatesTheTablesAndTheFirstAdminAndASecondRunIsRefused()
        Part3Site.Reinstall()
        ' Builds the lowercase hex MD5 of the UTF-8 password without dashes. Comparing it with the
        ' stored column shows the wizard saved the hash, not the plain text.
        Dim md5 = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(Part3Site.AdminPassword))).Replace("-", "").ToLower()
        Assert.Equal(md5, Scalar("select CompanyAdminPassword from FlashCompanyAdmin where CompanyAdminName='admin'"))
        Assert.Equal(1L, Scalar("select count(*) from SytaVex_Config"))
        Dim web As New Web()
        ' Once the database file exists, each wizard step must answer "already exists". The step-3
        ' post tries a second admin, and the count that follows shows no row was added.
        Assert.Contains("already exists", web.Get(Web.Part3 & "/Install.aspx"))
        Assert.Contains("already exists", web.Post(Web.Part3 & "/Install.aspx?Steps=2"))
        Assert.Contains("already exists", web.Post(Web.Part3 & "/Install.aspx?Steps=3", "AdminName", "other", "PassWord", "x", "PassWord2", "x"))
        Assert.Equal(1L, Scalar("select count(*) from FlashCompanyAdmin"))
    End Sub
End Class
