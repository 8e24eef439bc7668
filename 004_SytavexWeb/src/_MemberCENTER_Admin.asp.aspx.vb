''' <summary>
''' Checks that the member in the cookie may use this admin area. The constructor grabs the current
''' request's objects, then Sytavex_Net_Page_Init matches the cookie's ID and password against
''' Sytavex_Member on the host object's open connection. It either redirects to the login page or
''' fills UserID, UserName and LevelID for the page.
''' </summary>
Public Class _MemberCENTER_Admin


    Private Response As System.Web.HttpResponse
    Private Request As System.Web.HttpRequest
    Private Server As System.Web.HttpServerUtility
    Private Application As System.Web.HttpApplicationState
    Private Session As System.Web.SessionState.HttpSessionState


   Public Sytavex_Net_Host_Class_Object As Object
   '登录的会员: 编号, 名称, 等级
   Public UserID, UserName, LevelID
   Public Sub Sytavex_Net_InitIncludeFiles()
      
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
      
    End Sub
    '会员登录检查: Cookie 中的会员须存在, 密码相符, 已审核且未锁定, 否则转到登录页; 主页面的连接须已打开
    Public Sub Sytavex_Net_Page_Init()
        Dim cmd = CreateObject("ADODB.Command"), rs
        cmd.ActiveConnection = Sytavex_Net_Host_Class_Object.Conn
        cmd.CommandText = "select ID,UserName,LevelID from Sytavex_Member where ID=? and PassWord=? and IsCheck=1 and IsLock=0"
        ' The ? placeholders are bound by position, so this ID parameter (type 3, adInteger) must
        ' be appended before the password; Val gives 0 when the cookie item is missing or not
        ' numeric.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserID"))))
        cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "PassWord")))
        rs = cmd.Execute()
        If rs.EOF Then
            Response.Clear()
            Response.Write("<script type=""text/javascript"">location.href='/MemberCENTER/Login.aspx';</script>")
            ' Ending the response here stops the request, so the field reads below run only when a
            ' matching row was found.
            Response.End()
        End If
        UserID = rs("ID") : UserName = rs("UserName") : LevelID = rs("LevelID")
        rs.Close()
    End Sub
    Public Sub New()
     ' Only valid during a request: outside one, HttpContext.Current is Nothing and the next line
     ' throws.
     Dim context As System.Web.HttpContext = System.Web.HttpContext.Current
      Me.Response = context.Response
        Me.Request = context.Request
        Me.Application = context.Application
        Me.Server = context.Server
        ' Nothing when the request has no session state.
        Me.Session = context.Session
    End Sub

End Class
