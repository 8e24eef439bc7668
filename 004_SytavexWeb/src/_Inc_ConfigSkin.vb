' Reads the skin chosen by SysSkinID and keeps its cssjs, header and bottom values in public
' fields. Page_Load first points the host object at this page, then runs the init routines, whose
' query uses that host's connection.
Imports System
Partial Public Class _Inc_ConfigSkin 
	Inherits System.Web.UI.Page
	Public Sytavex_Net_Host_Class_Object
	Public rsskin, sqlskin, show_cssjs, show_header, show_bottom, dataskin
Public Sub Sytavex_Net_InitIncludeFiles()
End Sub
Public Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
'读取当前模板(网站设置中的 SysSkinID),经主页面已打开的连接
Public Sub Sytavex_Net_Page_Init()
	sqlskin = "select * from Sytavex_Skin where ID in (select SysSkinID from Sytavex_Setting)"
	rsskin = CreateObject(_Inc_Const.CE_RS)
	rsskin.Open(sqlskin, Sytavex_Net_Host_Class_Object.Conn, 1, 1)
	' With no matching skin row, the three show_ fields stay unset.
	If Not rsskin.EOF Then
		show_cssjs = rsskin("cssjs") : show_header = rsskin("header") : show_bottom = rsskin("bottom")
	End If
	rsskin.Close()
End Sub
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
		Sytavex_Net_Host_Class_Object = Me
		Me.Sytavex_Net_InitIncludeFiles()
		Me.Sytavex_Net_Page_Init()
    End Sub
End Class
