' Provides per-request helpers for ASP.NET pages. The constructor captures the current request's
' context objects. Sytavex_Net_InitIncludeFiles builds the four include modules and hands each one
' the host object. Sytavex_Net_Page_Init runs their page step, and Sytavex_Net_UnloadIncludeFiles
' releases them, so the calls must come in that order. The message helpers write a script and end
' the response. SendMyMail loads mail settings into private fields, which the read-only properties
' expose, and then sends through WebSendMail.
Option Explicit On

Imports System.Web

Public Class _Function

    '启用以下变量以前先导入 Sytavex.Class.Host 类库文件
    Public Sytavex_Net_Host_Class_Object As Object '兼容 ASP3000 调用

    '初始化公共模块
    Public ASPX_Inc_Const As _Inc_Const            '网站常量定义文件
    Public ASPX_Inc_MD5 As _Inc_MD5
    Public ASPX_Inc_Function As _Inc_Function      '网站函数集合
    Public ASPX_Inc_Language As _Inc_Language      '网站语言种类及数据定义

    '初始化 Asp.Net 内部引用变量
    Private Response As HttpResponse
    Private Request As HttpRequest
    Private Application As HttpApplicationState
    Private Server As HttpServerUtility
    Private Session As System.Web.SessionState.HttpSessionState


    '初始化 Inc 目录下的所有文件
    Public Sub Sytavex_Net_InitIncludeFiles()

        ' 设置公共变量和引用的名称空间
        ASPX_Inc_Const = New _Inc_Const()
        ' Each module receives the host before its own init runs, so set
        ' Sytavex_Net_Host_Class_Object on this object before calling this method, or every module
        ' gets Nothing.
        ASPX_Inc_Const.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_Const.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_MD5 = New _Inc_MD5()
        ASPX_Inc_MD5.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_MD5.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_Function = New _Inc_Function()
        ASPX_Inc_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_Language = New _Inc_Language()
        ASPX_Inc_Language.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_Language.Sytavex_Net_InitIncludeFiles()

    End Sub

    '卸载 Inc 目录下的所有文件及对象
    Public Sub Sytavex_Net_UnloadIncludeFiles()

        ' Only valid after Sytavex_Net_InitIncludeFiles; a second call throws, because the fields
        ' are already Nothing.
        ASPX_Inc_Const.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Const = Nothing

        ASPX_Inc_MD5.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_MD5 = Nothing

        ASPX_Inc_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Function = Nothing

        ASPX_Inc_Language.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Language = Nothing

    End Sub


    '设置引用
    Public Sub New()
        ' The object must be created inside a request, because HttpContext.Current is Nothing
        ' outside one. Session is Nothing when the page has no session state.
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Application = HttpContext.Current.Application
        Server = HttpContext.Current.Server
        Session = HttpContext.Current.Session
    End Sub

    '兼容 Asp 的模板函数方法写法
    Public Sub Sytavex_Net_Page_Init()

        ' A failing module call does not stop the remaining calls. A nonzero Err.Number is then
        ' written into the page as plain text. Only the MD5, Function and Language modules get a
        ' page step here, and all three must already exist from Sytavex_Net_InitIncludeFiles.
        On Error Resume Next

        ASPX_Inc_MD5.Sytavex_Net_Page_Init()
        ASPX_Inc_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_Language.Sytavex_Net_Page_Init()

        If Err.Number <> 0 Then
            Response.Write("Unknow Err At : " & Err.Number)
        End If

    End Sub

    ''' <summary>
    ''' These re-export the _Inc_Const values so that callers holding this object can use them
    ''' directly.
    ''' </summary>
    Public Const CE_Conn = _Inc_Const.CE_Conn, CE_RS = _Inc_Const.CE_RS, CE_FSO = _Inc_Const.CE_FSO, CE_HTTP = _Inc_Const.CE_HTTP, Charsetutf8 = _Inc_Const.Charsetutf8

    '提示 message(为 Nothing 时不提示)后转到 gourl, gourl 为空则返回上一页; 结束页面
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ReturnScript(message, IIf(gourl & "" = "", "history.back();", "location.href='" & HttpUtility.JavaScriptStringEncode(gourl & "") & "';"))
    End Sub
    '提示后后退两页
    Public Sub ReturnMsgBoxB2(ByRef message)
        ReturnScript(message, "history.go(-2);")
    End Sub
    '提示后后退三页
    Public Sub ReturnMsgBoxB3(ByRef message)
        ReturnScript(message, "history.go(-3);")
    End Sub
    '提示后后退四页
    Public Sub ReturnMsgBoxB4(ByRef message)
        ReturnScript(message, "history.go(-4);")
    End Sub
    Private Sub ReturnScript(message, script)
        ' Only Nothing suppresses the alert. An empty string still shows an empty alert box.
        If Not message Is Nothing Then script = "alert('" & HttpUtility.JavaScriptStringEncode(message & "") & "');" & script
        Response.Write("<script type=""text/javascript"">" & script & "</script>")
        ' Response.End stops the page, so no code after a call to any ReturnMsgBox method runs.
        Response.End()
    End Sub

    '发送邮件: 设置取自 _Inc_ConfigMail, mailsend 为发件人名称(空则用发件地址); 成功返回 True, 失败返回错误说明
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Each send builds the config module, runs its full init, page and unload cycle, and reads
        ' fresh settings. The values are copied into fields before the unload, so the properties
        ' still return them afterwards.
        Dim config As New _Inc_ConfigMail()
        config.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        config.Sytavex_Net_InitIncludeFiles()
        config.Sytavex_Net_Page_Init()
        mailObjectValue = config.MailObject
        mailServerValue = config.MailServer
        mailNameValue = config.MailName
        mailPasswordValue = config.MailPassword
        mailAddressValue = config.MailAddress
        config.Sytavex_Net_UnloadIncludeFiles()
        Dim mail = New WebSendMail(Sytavex_Net_Host_Class_Object)
        ' Val gives 0 for an empty or non-numeric setting, and "2" gives 2.
        mail.SendObject = CInt(Val(MailObject & ""))
        mail.SendSMTP = MailServer
        mail.ServerLoginName = MailName
        mail.ServerLoginPass = MailPassword
        mail.SendFromEmail = MailAddress
        ' An empty sender name falls back to the sending address.
        mail.SendFromName = IIf(mailsend & "" = "", MailAddress, mailsend)
        ' The result is either True or the mailer's error description. Callers must test for True
        ' rather than for a string.
        If mail.Send(tomail, title, content) Then SendMyMail = True Else SendMyMail = mail.Description
    End Function

    ''' <summary>
    ''' Only SendMyMail assigns these fields, so the Mail properties return Nothing until the first
    ''' send.
    ''' </summary>
    Private mailObjectValue As Object
    Private mailServerValue As Object
    Private mailNameValue As Object
    Private mailPasswordValue As Object
    Private mailAddressValue As Object
    Private mailExtraValue1 As Object

    Private mailExtraValue2 As Object

    Public ReadOnly Property MailObject() As Object
        Get
            Return mailObjectValue
        End Get
    End Property
    Public ReadOnly Property MailName() As Object
        Get
            Return mailNameValue
        End Get
    End Property
    Public ReadOnly Property MailPassword() As Object
        Get
            Return mailPasswordValue
        End Get
    End Property
    Public ReadOnly Property MailServer() As Object
        Get
            Return mailServerValue
        End Get
    End Property
    Public ReadOnly Property MailAddress() As Object
        Get
            Return mailAddressValue
        End Get
    End Property

End Class
