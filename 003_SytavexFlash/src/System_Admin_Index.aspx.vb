' Builds the admin entry page as a two-column frameset. Page_Load makes the page the shared host
' object and creates the two helper objects, giving each that host. It then runs the helpers'
' setup before writing any markup, and releases them at the end. ReplaceBadChar forwards to the
' admin-check helper, so it works only while the helpers are loaded.
Imports System.Web
Imports System.Web.Mail
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports Microsoft.VisualBasic
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class _System_Admin_Index
    Inherits System.Web.UI.Page
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Set to the page in Page_Load and copied into each helper by Flash_InitIncludeFiles, so it
    ''' must be assigned before that call.
    ''' </summary>
    Public Flash_Host_Class_Object 

Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
End Sub

Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin = Nothing
End Sub


'公用变量
Public SysRootDir,Str_Soft_Version,SytavexConfig,IsDatabaseType,SiteDataAccess
Public DEF_SQLserver,DEF_SQLdatabase,DEF_SQLusername,DEF_SQLpassword,SystemVersionType
Public CompanyAdminName, CompanyAdminPurview, CompanyLoginSystem, CompanyAdminLoginCode, CompanyAdminLoginIP, EnableSiteManageCode, SiteManageCode

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        '检查内嵌文件
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()
	    
	End Sub

    Public Function ReplaceBadChar(ByRef strChar)
		Return ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
	End Function

    '后台框架: 左边菜单 Admin_Index_Left.aspx, 右边 main 为欢迎页 SysCome.aspx; 未登录时由 _System_CheckAdmin 转到登录页
    Public Sub Flash_Page_Init()
        ' Both helpers' setup runs before any markup is written.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Admin</title></head>")
        ' The left frame is fixed at 180 pixels, and the main frame takes the remaining width.
        Response.Write("<frameset cols=""180,*""><frame name=""left"" src=""/System/Admin_Index_Left.aspx"" /><frame name=""main"" src=""/System/SysCome.aspx"" /></frameset></html>")
        ' Releases both helpers and sets their fields to Nothing, so calls that go through them
        ' fail after this.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
