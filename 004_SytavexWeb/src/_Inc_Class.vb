' Two classes each read one settings row, one for mail and one for members, and expose its columns
' as public late-bound fields. A host page must first assign Sytavex_Net_Host_Class_Object and
' then call Sytavex_Net_Page_Init. That method opens a recordset on the host's Conn, copies the
' first row's columns into the fields and closes the recordset. Each constructor stores the
' current request's Response, Request, Application, Server and Session.
Option Explicit On

Imports Microsoft.VisualBasic
Imports System.Web
Imports System.Web.HttpContext
Imports System.Web.HttpResponse
Imports System.Web.HttpRequest
Imports System.Web.HttpApplicationState
Imports System.Web.HttpServerUtility
Imports System.Web.SessionState.HttpSessionState

Public Class _Inc_ConfigMail

	''' <summary>
	''' Must be set before Sytavex_Net_Page_Init runs, since that method reads its Conn property and
	''' does not open a connection itself.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object

	Public sqlcmail, rscmail, cachemaildata
	Public MailObject, MailServer, MailName, MailPassword, MailAddress

	Private mailSetting1, mailSetting2, mailSetting3, mailSetting4, mailSetting5, mailSetting6, mailSetting7, mailSetting8, mailSetting9

	Private Response As System.Web.HttpResponse
	Private Request As System.Web.HttpRequest
	Private Application As System.Web.HttpApplicationState
	Private Server As System.Web.HttpServerUtility
	Private Session As System.Web.SessionState.HttpSessionState

	''' <summary>
	''' HttpContext.Current must be non-null, so the class has to be created during a request.
	''' </summary>
	Sub New()
		Response = HttpContext.Current.Response
		Request = HttpContext.Current.Request
		Application = HttpContext.Current.Application
		Server = HttpContext.Current.Server
		Session = HttpContext.Current.Session
	End Sub

	Public Sub Sytavex_Net_InitIncludeFiles()

	End Sub

	Public Sub Sytavex_Net_UnloadIncludeFiles()

	End Sub

	'读取邮件设置(MailObject 1..4 选择邮件组件),经主页面已打开的连接
	Public Sub Sytavex_Net_Page_Init()
		sqlcmail = "select * from Sytavex_MailConfig"
		rscmail = Interaction.CreateObject(_Inc_Const.CE_RS)
		rscmail.Open(sqlcmail, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
		' Only the first row is read. With an empty table the mail fields are left as they were,
		' which is Empty on a new instance.
		If Not rscmail.EOF Then
			MailObject = rscmail("MailObject") : MailServer = rscmail("MailServer") : MailName = rscmail("MailName")
			MailPassword = rscmail("MailPassword") : MailAddress = rscmail("MailAddress")
		End If
		rscmail.Close()
	End Sub

End Class

Public Class _Inc_ConfigMember

	''' <summary>
	''' As in the mail class, this host must be assigned before Sytavex_Net_Page_Init.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object

	Public sqlmember, rsmember, cachememberdata

	Public TermTitle, WelcomeInfo, TermContent, IsReg, RegMail, IsLock, IsLogin

	Private memberSetting1, memberSetting2, memberSetting3, memberSetting4, memberSetting5, memberSetting6, memberSetting7, memberSetting8, memberSetting9, memberSetting10, memberSetting11

	Private Response As System.Web.HttpResponse
	Private Request As System.Web.HttpRequest
	Private Application As System.Web.HttpApplicationState
	Private Server As System.Web.HttpServerUtility
	Private Session As System.Web.SessionState.HttpSessionState

	Sub New()
		Response = HttpContext.Current.Response
		Request = HttpContext.Current.Request
		Application = HttpContext.Current.Application
		Server = HttpContext.Current.Server
		Session = HttpContext.Current.Session
	End Sub

	Public Sub Sytavex_Net_InitIncludeFiles()

	End Sub

	Public Sub Sytavex_Net_UnloadIncludeFiles()

	End Sub

	'读取会员设置,经主页面已打开的连接
	Public Sub Sytavex_Net_Page_Init()
		sqlmember = "select * from Sytavex_MemberConfig"
		rsmember = Interaction.CreateObject(_Inc_Const.CE_RS)
		rsmember.Open(sqlmember, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
		' As with the mail settings, only the first row counts, and an empty table leaves every
		' member field unset.
		If Not rsmember.EOF Then
			TermTitle = rsmember("TermTitle") : WelcomeInfo = rsmember("WelcomeInfo") : TermContent = rsmember("TermContent")
			IsReg = rsmember("IsReg") : RegMail = rsmember("RegMail") : IsLock = rsmember("IsLock") : IsLogin = rsmember("IsLogin")
		End If
		rsmember.Close()
	End Sub

End Class
