' Adds a host-object field, init and unload hooks and cached ASP.NET request objects to a class
' derived from Sytavex.Web._Inc_Base64. Init only forwards to the base class's init routine.
Imports System.Web

Partial Public Class _Include_Base64
Inherits Sytavex.Web._Inc_Base64

Public Flash_Host_Class_Object As Object

Public Sub Flash_InitIncludeFiles()
Sytavex_Net_InitIncludeFiles()
End Sub

Public Sub Flash_UnloadIncludeFiles()

End Sub

Private m_HostObject As Object

Private m_HostValue As Object

''' <summary>
''' These initializers run at construction, so an instance must be created while HttpContext.Current
''' is set; otherwise reading .Response throws a NullReferenceException.
''' </summary>
Private Response As System.Web.HttpResponse = HttpContext.Current.Response
Private Request As System.Web.HttpRequest = HttpContext.Current.Request
Private Application As System.Web.HttpApplicationState = HttpContext.Current.Application
Private Server As System.Web.HttpServerUtility = HttpContext.Current.Server
Private Session As System.Web.SessionState.HttpSessionState = HttpContext.Current.Session


''''# BEGIN INCLUDE CODE ############################################

Public Const BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"

''Base64Encode, Base64Decode, strUnicodeLen, strUnicode2Ansi, strAnsi2Unicode 及 sBASE_64_CHARACTERS 即 part 4 的 _Inc_Base64

''''# END INCLUDE CODE ##############################################


End Class
