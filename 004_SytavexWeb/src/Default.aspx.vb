Option Strict Off
Option Explicit On

Partial Class _Admin_Default
    Inherits System.Web.UI.Page
    Public Sytavex_Net_Host_Class_Object

    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub

    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub

    ''' <summary>
    ''' The host object is assigned first, so it is already set when include-file setup and page
    ''' initialisation run.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If True Then
            Sytavex_Net_Host_Class_Object = Me
        End If

        Sytavex_Net_InitIncludeFiles()

        Sytavex_Net_Page_Init()
    End Sub
End Class
