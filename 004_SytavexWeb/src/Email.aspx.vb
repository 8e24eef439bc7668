' Sends one email using settings read late-bound from the page stored in
' Sytavex_Net_Host_Class_Object, so the caller must set that field before calling SendEmail. The
' constructor copies the current request's context objects into fields.
Option Strict Off
Option Explicit On

Imports System.Web
Imports System.Web.SessionState

Public Class _Admin_Email
    Public Sytavex_Net_Host_Class_Object
    Dim Response As HttpResponse
    Dim Request As HttpRequest
    Dim Application As HttpApplicationState
    Dim Server As HttpServerUtility
    Dim Session As HttpSessionState

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    '发送一封邮件: 邮件设置取自主页面(由其 _Inc_ConfigMail 读出的 MailObject、MailServer 等), 经 WebSendMail 发出; 成功返回 True, 失败返回错误说明
    Public Function SendEmail(ByVal ToEmail, ByVal Subject, ByVal Body)
        Dim mail = New WebSendMail(Sytavex_Net_Host_Class_Object)
        ' Appending an empty string turns Nothing into "", so Val yields 0; for example, "2" gives
        ' 2 and "abc" gives 0.
        mail.SendObject = CInt(Val(Sytavex_Net_Host_Class_Object.MailObject & ""))
        mail.SendSMTP = Sytavex_Net_Host_Class_Object.MailServer
        mail.ServerLoginName = Sytavex_Net_Host_Class_Object.MailName
        mail.ServerLoginPass = Sytavex_Net_Host_Class_Object.MailPassword
        mail.SendFromEmail = Sytavex_Net_Host_Class_Object.MailAddress
        mail.SendFromName = Sytavex_Net_Host_Class_Object.MailAddress
        ' The result is either Boolean True or a description string, so callers should compare it
        ' with True.
        If mail.Send(ToEmail, Subject, Body) Then SendEmail = True Else SendEmail = mail.Description
    End Function

    ''' <summary>
    ''' This only works during a request, because HttpContext.Current is read here.
    ''' </summary>
    Public Sub New()
        Me.Response = HttpContext.Current.Response
        Me.Request = HttpContext.Current.Request
        Me.Application = HttpContext.Current.Application
        Me.Server = HttpContext.Current.Server
        Me.Session = HttpContext.Current.Session
    End Sub
End Class
