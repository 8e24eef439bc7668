Imports Sytavex.Core.MainClass
Imports System.Web
''' <summary>
''' Checks the admin login as soon as the class is constructed. If any check fails, the page is
''' redirected to /Default.aspx.
''' </summary>
Public Class _Admin_Admin

    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Untyped fields, filled in New from cookie values and compared as strings.
    ''' </summary>
    Private AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState, AdminCheckReserved '检查登录状态
    Private Response As System.Web.HttpResponse
    Private Request As System.Web.HttpRequest
    Private Application As System.Web.HttpApplicationState
    Private Server As System.Web.HttpServerUtility
    Private Session As System.Web.SessionState.HttpSessionState

    Public Sub New()
        MyBase.New()

        ' Cached from HttpContext.Current so the class can use page-style names, which means it
        ' must be constructed during a request.
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Application = HttpContext.Current.Application
        Server = HttpContext.Current.Server
        Session = HttpContext.Current.Session

        Sytavex_Net_InitIncludeFiles()


        '****************************登录状态检查***********************************
        On Error GoTo Err '开始出错处理
        ' This block never runs in normal flow. Its Err label is reached only by GoTo Err or by a
        ' runtime error through On Error, and it clears the output, writes a script redirect and
        ' ends the response.
        If Not (True) Then
Err:
            Response.Clear()
            Response.Write("<Script language=JavaScript>location.href='/Default.aspx';</Script>")
            Response.End()
            On Error GoTo 0
        End If


        ' The ID, name, password and IsAdmin values come from the guest cookie, while LoginState
        ' comes from a separate cookie named with the _Admin suffix.
        AdminCheckID = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "UserID")
        AdminCheckUserName = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "UserName")
        AdminCheckPassWord = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "PassWord")
        AdminCheckIsAdmin = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "IsAdmin")
        AdminCheckLoginState = Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Admin", "LoginState")

        If AdminCheckID = "" Or AdminCheckUserName = "" Or AdminCheckPassWord = "" Or AdminCheckIsAdmin = "" Or AdminCheckLoginState = "" Then
            GoTo Err
        ElseIf IsDBNull(AdminCheckID) = True Or IsDBNull(AdminCheckUserName) = True Or IsDBNull(AdminCheckPassWord) = True Or IsDBNull(AdminCheckIsAdmin) = True Or IsDBNull(AdminCheckLoginState) = True Then
            GoTo Err
        ElseIf CInt(AdminCheckID) = 0 Or AdminCheckUserName = "" Or AdminCheckPassWord = "" Or (AdminCheckIsAdmin <> Sytavex_Net_SysPara.Md5String_86(AdminCheckUserName & ",")) Or AdminCheckLoginState = False Then
            GoTo Err
        End If
        '管理员须在库中, 编号、名称与密码(LoginCheck 写入的 MD5)都相符
        Dim AdminCheckConn As New _Conn(), AdminCheckCmd, AdminCheckRs, AdminCheckFound
        ' Init and Page_Init must run before Conn is used by the command.
        AdminCheckConn.Sytavex_Net_InitIncludeFiles()
        AdminCheckConn.Sytavex_Net_Page_Init()
        AdminCheckCmd = CreateObject("ADODB.Command")
        AdminCheckCmd.ActiveConnection = AdminCheckConn.Conn
        AdminCheckCmd.CommandText = "select ID from Sytavex_Admin where ID=? and AdminName=? and PassWord=?"
        ' ADO codes: 3 is adInteger, 202 is adVarWChar and 1 is adParamInput. Parameters bind by
        ' position to the ? marks, so the order of the appends must match the query.
        AdminCheckCmd.Parameters.Append(AdminCheckCmd.CreateParameter("id", 3, 1, 4, CInt(AdminCheckID)))
        AdminCheckCmd.Parameters.Append(AdminCheckCmd.CreateParameter("name", 202, 1, 50, AdminCheckUserName))
        AdminCheckCmd.Parameters.Append(AdminCheckCmd.CreateParameter("pass", 202, 1, 50, AdminCheckPassWord))
        AdminCheckRs = AdminCheckCmd.Execute()
        ' EOF means no row matched all three columns.
        AdminCheckFound = Not AdminCheckRs.EOF
        AdminCheckRs.Close()
        AdminCheckConn.Sytavex_Net_UnloadIncludeFiles()
        If Not AdminCheckFound Then GoTo Err

    End Sub

    ''' <summary>
    ''' Empty; New calls it before the login check.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()


    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()


    End Sub

    '登录状态已在 New() 中检查
    Public Sub Sytavex_Net_Page_Init()
    End Sub


End Class
