Imports System
Partial Public Class _Inc_ConfigSkin 
	Inherits System.Web.UI.Page
	Public Sytavex_Net_Host_Class_Object
	Public rsskin, sqlskin, show_cssjs, show_header, show_bottom, dataskin
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
    ''' <summary>
    ''' The host is set to this page before either setup call, so both calls find it already set.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
		Sytavex_Net_Host_Class_Object = Me
		Me.Sytavex_Net_InitIncludeFiles()
		Me.Sytavex_Net_Page_Init()
    End Sub
End Class
