Imports System.IO

' Part 3's installed state, shared by the part-3 tests: the wizard at /Install.aspx makes the database and the first admin.
Public Module Part3Site
    Public Const AdminName = "admin"
    Public Const AdminPassword = "admin888"
    Public ReadOnly DbPath As String = Path.GetFullPath(Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../003_SytavexFlash/web/data/SytavexFlash.db"))

    Public Sub EnsureInstalled()
        If Not File.Exists(DbPath) Then Install()
    End Sub

    Public Sub Reinstall()
        File.Delete(DbPath)
        Install()
    End Sub

    ' A browser signed in to the back office (/System/CheckLogin.aspx sets the guard's cookie).
    Public Function SignIn(Optional name As String = AdminName, Optional password As String = AdminPassword) As Web
        Dim web As New Web()
        web.Post(Web.Part3 & "/System/CheckLogin.aspx", "LoginName", name, "LoginPassword", password)
        Return web
    End Function

    ' Creates the database and runs the schema (Steps=2), then saves the admin (Steps=3, on to step4.aspx).
    Private Sub Install()
        Dim web As New Web()
        web.Post(Web.Part3 & "/Install.aspx?Steps=2")
        Dim page = web.Post(Web.Part3 & "/Install.aspx?Steps=3", "AdminName", AdminName, "PassWord", AdminPassword, "PassWord2", AdminPassword)
        If Not page.Contains("/System/Admin_Login.aspx") Then Throw New Exception("Part 3 install failed: " & page)
    End Sub
End Module
