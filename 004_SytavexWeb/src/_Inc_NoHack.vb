Imports System.Web.HttpContext


Public Class _Inc_NoHack
    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Private p_Response As System.Web.HttpResponse
    Private p_Request As System.Web.HttpRequest
    Private p_Application As System.Web.HttpApplicationState
    Private P_Server As System.Web.HttpServerUtility
    Private P_Session As System.Web.SessionState.HttpSessionState
    Private p_Value1, p_Value2, p_Value3, p_Value4, p_Value5, p_Value6, p_Value7, p_Value8, p_Value9


    ''' <summary>
    ''' Create only while a request is running. HttpContext.Current is Nothing outside one, so these
    ''' reads would throw.
    ''' </summary>
    Sub New()
        Me.Sytavex_Net_InitIncludeFiles()
        p_Response = System.Web.HttpContext.Current.Response
        p_Request = System.Web.HttpContext.Current.Request
        Me.p_Application = System.Web.HttpContext.Current.Application
        Me.P_Server = System.Web.HttpContext.Current.Server
        ' Session is Nothing when the handler has no session state, so check it before use.
        Me.P_Session = System.Web.HttpContext.Current.Session
    End Sub
    Public Sytavex_Net_Host_Class_Object
    Public server_v1, server_v2
    ''' <summary>
    ''' Set Sytavex_Net_Host_Class_Object before calling this. The field is untyped, so server_method
    ''' is only resolved at run time.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Sytavex_Net_Host_Class_Object.server_method(message, gourl)
    End Sub


    Public CYMEREL_NoSqlHack_AllStr, CYMEREL_NoSqlHack_Str, CYMEREL_NoSqlHack_ComeUrlGet, CYMEREL_NoSqlHack_ComeUrlPost, CYMEREL_NoSqlHack_Get, CYMEREL_NoSqlHack_Post, CYMEREL_NoSqlHack_i
End Class
