Imports System.IO

' Part 4's installed state, shared by the tests: the wizard at /Install.aspx makes the database and the first admin.
Public Module Part4Site
    Public Const AdminName = "admin"
    Public Const AdminPassword = "admin888"
    Public ReadOnly DbPath As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../004_SytavexWeb/web/data/Sytavex.db"))

    Public Sub EnsureInstalled()
        If Not File.Exists(DbPath) Then Install()
    End Sub

    Public Sub Reinstall()
        File.Delete(DbPath)
        Install()
    End Sub

    ' Creates the database (Install.aspx -> SQL.aspx -> the admin form), then saves the admin.
    Private Sub Install()
        Dim web As New Web()
        web.Post(Web.Part4 & "/Install.aspx?Steps=2")
        Dim page = web.Post(Web.Part4 & "/Install.aspx?Steps=3", "AdminName", AdminName, "PassWord", AdminPassword, "PassWord2", AdminPassword)
        If Not page.Contains("/Admin/Login.aspx") Then Throw New Exception("Install failed: " & page)
    End Sub
End Module
