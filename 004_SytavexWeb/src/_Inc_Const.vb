''' <summary>
''' Holds the ProgID strings that other classes pass to CreateObject, such as CE_RS in
''' _Inc_ConfigSetting, along with a re-exported Base64 alphabet and a UTF-8 meta tag for output.
''' Like _Inc_ConfigSetting, it captures the current request objects when it is constructed.
''' </summary>
Public Class _Inc_Const
    Public Sytavex_Net_Host_Class_Object
    '组件定义
    Public Const CE_Conn = "Adodb.Connection"
    Public Const CE_RS = "Adodb.Recordset"
    Public Const CE_FSO = "Scripting.FileSystemObject"
    Public Const CE_HTTP = "Microsoft.XMLHTTP"
    ''' <summary>
    ''' Aliases _Inc_Base64's constant, so callers holding this class can reach the alphabet without
    ''' referencing _Inc_Base64.
    ''' </summary>
    Public Const BASE_64_CHARACTERS = _Inc_Base64.BASE_64_CHARACTERS

	''' <summary>
	''' Doubled quotes produce literal quotes in the emitted meta tag.
	''' </summary>
	Public Const Charsetutf8 = "<meta http-equiv=""Content-Type"" content=""text/html; charset=utf-8"" />"
	Dim Response As System.Web.HttpResponse
	Dim Request As System.Web.HttpRequest
	Dim Application As System.Web.HttpApplicationState
	Dim Server As System.Web.HttpServerUtility
	Dim Session As System.Web.SessionState.HttpSessionState
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
''' <summary>
''' Needs HttpContext.Current just as _Inc_ConfigSetting's constructor does.
''' </summary>
Public Sub New()
	Response = System.Web.HttpContext.Current().Response()
	Request = System.Web.HttpContext.Current().Request()
	Application = System.Web.HttpContext.Current().Application()
	Server = System.Web.HttpContext.Current().Server()
	Session = System.Web.HttpContext.Current().Session()
End Sub
End Class
