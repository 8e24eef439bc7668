Imports System.Web
Imports System.Web.SessionState

''' <summary>
''' Writes the member-centre side menu into the response of the request during which the instance
''' was built.
''' </summary>
Public Class _MemberCENTER_Left
    Public Sytavex_Net_Host_Class_Object As Object
    Private Sytavex_Net_AppX As Object
    Private Sytavex_Net_Response As HttpResponse
    Private Sytavex_Net_Request As HttpRequest
    Private Sytavex_Net_Application As HttpApplicationState
    Private Sytavex_Net_Server As HttpServerUtility
    Private Sytavex_Net_Session As HttpSessionState

    Public Sub Sytavex_Net_InitIncludeFiles()

    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()

    End Sub

    '会员中心菜单: 有会员 Cookie 时列出会员的页面, 否则登录与注册
    Public Sub Sytavex_Net_Page_Init()
        Sytavex_Net_Response.Write("<div id=""memberleft""><ul><li><a href=""/MemberCENTER/Index.aspx"">Member centre</a></li>")
        ' Treats the visitor as signed in whenever the UserName item read from the cookie named
        ' cookiepublicname plus "_Member" is non-empty; an empty value gives the sign-in menu.
        If Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserName") <> "" Then
            Sytavex_Net_Response.Write("<li><a href=""/MemberCENTER/Member.aspx"">My profile</a></li><li><a href=""/MemberCENTER/Edit.aspx"">Edit profile</a></li><li><a href=""/MemberCENTER/EditPW.aspx"">Change password</a></li>")
            Sytavex_Net_Response.Write("<li><a href=""/MemberCENTER/Message.aspx"">Messages</a></li><li><a href=""/MemberCENTER/FeedBackShow.aspx"">My feedback</a></li>")
            Sytavex_Net_Response.Write("<li><a href=""/MemberCENTER/Shopping.aspx"">Shopping cart</a></li><li><a href=""/MemberCENTER/MyOrder.aspx"">My orders</a></li><li><a href=""/MemberCENTER/LogOut.aspx"">Sign out</a></li>")
        Else
            ' The shopping-cart link appears in both branches, so guests can reach the cart too.
            Sytavex_Net_Response.Write("<li><a href=""/MemberCENTER/Login.aspx"">Sign in</a></li><li><a href=""/MemberCENTER/Reg.aspx"">Register</a></li><li><a href=""/MemberCENTER/Shopping.aspx"">Shopping cart</a></li>")
        End If
        ' The membermain div is opened but not closed here, so any later output lands inside it
        ' and must close it.
        Sytavex_Net_Response.Write("</ul></div><div id=""membermain"">")
    End Sub

    ''' <summary>
    ''' Must be created during a web request, since outside one HttpContext.Current is Nothing
    ''' and this throws. The captured objects belong to that request only.
    ''' </summary>
    Public Sub New()
        Sytavex_Net_Response = HttpContext.Current.Response
        Sytavex_Net_Request = HttpContext.Current.Request
        Sytavex_Net_Application = HttpContext.Current.Application
        Sytavex_Net_Server = HttpContext.Current.Server
        ' Session is Nothing when the handling page has session state turned off; this line still
        ' succeeds but leaves the field empty.
        Sytavex_Net_Session = HttpContext.Current.Session
    End Sub
End Class
