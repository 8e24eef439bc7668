Imports Mono.Data.Sqlite

Public Class Part4InstallTests
    ''' <summary>
    ''' A new connection is opened for each query; the first column of the first row is returned.
    ''' </summary>
    Private Shared Function Scalar(sql As String) As Object
        Using conn As New SqliteConnection("Data Source=" & Part4Site.DbPath)
            conn.Open()
            Return New SqliteCommand(sql, conn).ExecuteScalar()
        End Using
    End Function

    <Fact>
    Public Sub InstallOnAFreshDataFolderCreatesTheTablesAndTheFirstAdmin()
        Part4Site.Reinstall()
        ' The stored password is the MD5 of the password's UTF-8 bytes, written as lowercase hex
        ' with no dashes.
        Dim md5 = BitConverter.ToString(Security.Cryptography.MD5.Create().ComputeHash(Text.Encoding.UTF8.GetBytes(Part4Site.AdminPassword))).Replace("-", "").ToLower()
        Assert.Equal(md5, Scalar("select PassWord from Sytavex_Admin where AdminName='admin'"))
        Assert.Equal("User name", Scalar("select LangValue from Sytavex_Language where LangName='LangUserName'"))
        ' SQLite returns count(*) as a 64-bit integer, so the expected value is 1L rather than 1.
        Assert.Equal(1L, Scalar("select count(*) from Sytavex_Setting"))
    End Sub

    <Fact>
    Public Sub InstallingAgainIsRefusedAndKeepsTheDatabase()
        Part4Site.EnsureInstalled()
        Dim web As New Web()
        Assert.Contains("already exists", web.Get(Web.Part4 & "/Install.aspx"))
        Assert.Contains("already exists", web.Post(Web.Part4 & "/Install.aspx?Steps=2"))
        Assert.Contains("already", web.Get(Web.Part4 & "/SQL.aspx"))
        ' A step-3 post naming a different admin must not add a row; the count below stays at the
        ' single first admin.
        web.Post(Web.Part4 & "/Install.aspx?Steps=3", "AdminName", "other", "PassWord", "x", "PassWord2", "x")
        Assert.Equal(1L, Scalar("select count(*) from Sytavex_Admin"))
    End Sub
End Class
