Public Class _Inc_Base64
Public Sytavex_Net_Host_Class_Object
''' <summary>
''' A character's index, 0 to 63, is its Base64 digit, so reordering breaks existing encoded text.
''' </summary>
Public Const BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
    Public sBASE_64_CHARACTERS
Dim workValue,jSession
Dim jResponse As System.Web.HttpResponse
Dim jRequest As System.Web.HttpRequest
Dim jApplication As System.Web.HttpApplicationState
Dim jServer As System.Web.HttpServerUtility
Dim Session As System.Web.SessionState.HttpSessionState
Sub Sytavex_Net_InitIncludeFiles()
End Sub
Sub Sytavex_Net_UnloadIncludeFiles()
End Sub

Public Sub New()
Sytavex_Net_InitIncludeFiles()
' This only works inside a request, because HttpContext.Current is Nothing elsewhere and this line
' would throw.
jResponse=System.Web.HttpContext.Current.Response
jRequest=System.Web.HttpContext.Current.Request
jApplication=System.Web.HttpContext.Current.Application
jServer=System.Web.HttpContext.Current.Server
Session=System.Web.HttpContext.Current.Session

End Sub
End Class
