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

    ''' <summary>
    ''' Construct only during a request: outside one HttpContext.Current is Nothing and this throws.
    ''' The captured objects belong to that one request and should not be reused.
    ''' </summary>
    Public Sub New()
        Me.Response = HttpContext.Current.Response
        Me.Request = HttpContext.Current.Request
        Me.Application = HttpContext.Current.Application
        Me.Server = HttpContext.Current.Server
        Me.Session = HttpContext.Current.Session
    End Sub
End Class
