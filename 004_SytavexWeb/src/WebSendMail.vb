' Sends one e-mail through a COM mail component chosen at run time. The caller creates the object
' during a web request and sets the write-only properties for server, login, sender and format. It
' then sets SendObject, which creates the component, and only after that calls Send. Errors never
' reach the caller as exceptions: ErrNumber stores a code in ErrCode and appends an HTML line to
' ErrMsg, which Description returns.
Option Explicit On
Imports System.String
Imports Microsoft.VisualBasic
Imports Sytavex.DataControl
Imports Sytavex.Common
Imports System.Web.HttpServerUtility
Imports System.Web.HttpApplication
Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.DateTime

Partial Public Class WebSendMail
    Public Sytavex_Net_Host_Class_Object
    Private Response As HttpResponse
     Private Request As HttpRequest
    Private Application As HttpApplicationState
    Private Server As HttpServerUtility
    Private Session As HttpSessionState
    
    Public Count
    Public ErrCode
    Public ErrMsg
    ''' <summary>
    ''' Backing fields for the write-only properties below. Send is the only code that reads them.
    ''' </summary>
    Private m_ServerLoginName
    Private m_ServerLoginPass
    Private m_SendSMTP
    Private m_SendFromEmail
    Private m_SendFromName
    Private m_ContentType
    Private m_CharsetType
    Private m_SendObject
    Private SendMailObject
    Private m_MailState

        ''' <summary>
        ''' Takes the request objects from HttpContext.Current, so the object must be created while
        ''' a request is being handled. Class_Initialize then sets the defaults.
        ''' </summary>
        Public Sub New(ByRef host)
        Me.Response = System.Web.HttpContext.Current.Response
        Me.Request = System.Web.HttpContext.Current.Request
        Me.Application = System.Web.HttpContext.Current.Application
        Me.Server = System.Web.HttpContext.Current.Server
        Me.Session = System.Web.HttpContext.Current.Session
        Sytavex_Net_Host_Class_Object = host

        Call Class_Initialize()
End Sub

''' <summary>
''' Like the other settings below, the setter only stores the value and the getter returns an empty
''' string.
''' </summary>
Public Property ServerLoginName()
    Get
	ServerLoginName=""
    End Get
    Set(ByVal value)
        m_ServerLoginName = value
    End Set
End Property

Public Property ServerLoginPass()
    Get
	ServerLoginPass=""
    End Get
    Set(ByVal value)
    m_ServerLoginPass = value
    End Set
End Property

Public Property SendSMTP()
    Get
	SendSMTP=""
    End Get
    Set(ByVal value)
    m_SendSMTP = value
    End Set
End Property

Public Property SendFromEmail()
    Get
	SendFromEmail=""
    End Get
    Set(ByVal value)
    m_SendFromEmail = value
    End Set
End Property

Public Property SendFromName()
    Get
	SendFromName=""
    End Get
    Set(ByVal value)
    m_SendFromName = value
    End Set
End Property

Public Property ContentType()
    Get
	ContentType=""
    End Get
    Set(ByVal value)
    m_ContentType = value
    End Set
End Property

Public Property CharsetType()
    Get
	CharsetType=""
    End Get
    Set(ByVal value)
    ' The charset is stored after Server.HtmlEncode, and Send passes this encoded value to
    ' component 1.
    m_CharsetType = qbHtml(value)
    End Set
End Property

Public ReadOnly Property Description()
    Get
	Description=ErrMsg
    End Get
End Property

Public Property SendObject()
    Get
    SendObject = ""
    End Get
    Set(ByVal value)
m_SendObject=value
Dim ObjInfo
ObjInfo=m_SendObject
' Codes 1 to 4 each create a different component. Any other value records error 2 and leaves
' SendMailObject as it was.
If ObjInfo=1 then
SendMailObject=QbCreateObject("JMail.Message")
ElseIf ObjInfo=2 then
SendMailObject=New CDONTS.NewMailClass
ElseIf ObjInfo=3 then
SendMailObject=QbCreateObject("")
ElseIf ObjInfo=4 then
SendMailObject=New CDO.MessageClass
Else
ErrNumber=2
End If
' A creation failure caught inside QbCreateObject shows up here as error 3. A non-numeric
' Err.Number counts as 0.
If QbToNumber(Err.Number) <> 0 Then
ErrNumber=3
End If
    End Set
End Property

                Public Property ErrNumber()
                                  Get
                                    ErrNumber=""
                                  End Get
                                  Set(ByVal value)
    ' Each assignment appends to ErrMsg rather than replacing it, so Description builds up every
    ' error raised on this object.
    ErrCode = value
		ErrMsg = ErrMsg & QbWebException()
                                  End Set
End Property

' A new mail object starts with no error pending from earlier code.
Private Sub Class_Initialize()
    Err.Clear()
    ErrCode = 0
    ErrMsg = ""
    m_ContentType = "text/html"
    m_CharsetType = "utf-8"
End Sub

Private Function qbHtml(ByVal value)
    ' Appending "" turns Nothing into an empty string before encoding.
    qbHtml = Server.HtmlEncode(value & "")
End Function

' On Error Resume Next leaves a failed creation in Err, where SendObject looks for it.
Private Function QbCreateObject(ByVal ProgId)
    On Error Resume Next
    QbCreateObject = Interaction.CreateObject(ProgId)
End Function

Private Function QbToNumber(ByVal value)
    ' Numeric input is converted with Val and anything else gives 0. For example, "12" gives 12
    ' and "abc" gives 0.
    QbToNumber = IIf(IsNumeric(value), Val(value & ""), 0)
End Function

Private Function QbWebException()
    ' When Err is clear, the fixed text is used instead. For example, ErrCode 2 gives "Error 2: no
    ' such mail component<br />".
    QbWebException = "Error " & ErrCode & ": " & IIf(Err.Number <> 0, Err.Description, "no such mail component") & "<br />"
End Function

' Hands the message to the component SendObject picked: True once sent, else False with ErrCode
' and Description set (4: the component failed to send).
Public Function Send(ByVal ToEmail, ByVal Subject, ByVal Body)
    Send = False
    If SendMailObject Is Nothing Then
        ' The ErrCode check keeps an earlier code, such as 3 from SendObject, from being replaced
        ' by 2.
        If ErrCode = 0 Then ErrNumber = 2
        Exit Function
    End If
    ' This is a case-insensitive substring test. The default "text/html" counts as HTML and
    ' "text/plain" does not.
    Dim Html = InStr(1, m_ContentType & "", "html", vbTextCompare) > 0
    Try
        With SendMailObject
            If m_SendObject = 1 Then
                .Charset = m_CharsetType
                .ContentType = m_ContentType
                .From = m_SendFromEmail
                .FromName = m_SendFromName
                .MailServerUserName = m_ServerLoginName
                .MailServerPassWord = m_ServerLoginPass
                .AddRecipient(ToEmail)
                .Subject = Subject
                .Body = Body
                ' Component 1 returns its own result and skips the shared To, Subject and Send
                ' steps below.
                Send = .Send(m_SendSMTP)
                Exit Function
            ElseIf m_SendObject = 4 Then
                Dim Cfg = "http://schemas.microsoft.com/cdo/configuration/"
                .Configuration.Fields.Item(Cfg & "sendusing") = 2
                .Configuration.Fields.Item(Cfg & "smtpserver") = m_SendSMTP
                ' Authentication is switched on only when a login name was given.
                .Configuration.Fields.Item(Cfg & "smtpauthenticate") = IIf(m_ServerLoginName & "" = "", 0, 1)
                .Configuration.Fields.Item(Cfg & "sendusername") = m_ServerLoginName
                .Configuration.Fields.Item(Cfg & "sendpassword") = m_ServerLoginPass
                .Configuration.Fields.Update()
                ' The sender is written as the name in double quotes followed by the address in
                ' angle brackets.
                .From = """" & m_SendFromName & """ <" & m_SendFromEmail & ">"
                If Html Then .HTMLBody = Body Else .TextBody = Body
            Else
                .From = m_SendFromEmail
                ' Codes 2 and 3 both reach this branch. BodyFormat is 0 for HTML content and 1
                ' otherwise.
                .BodyFormat = IIf(Html, 0, 1)
                .Body = Body
            End If
            .To = ToEmail
            .Subject = Subject
            .Send()
        End With
        ' This is reached only for codes 2, 3 and 4, and only when no exception was thrown.
        Send = True
    Catch
        ' Any exception while setting fields or sending leaves Send False and records code 4.
        ErrNumber = 4
    End Try
End Function
End Class
