''' <summary>
''' PageName: System_ModifyTemplate
''' PageRole: Modify template files 修改模板文件
''' </summary>
Partial Public Class _System_ModifyTemplate
Inherits System.Web.UI.Page
''' <summary>
''' A class-level Dim is private and implicitly Object. Page_Load sets it to the page before the
''' includes are built.
''' </summary>
Dim Flash_Host_Class_Object

    ''' <summary>
    ''' All three objects are created before any receives the host. Only the site-data include runs
    ''' its own initialisation here.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
            ASPX_Include_Const = New Sytavex.Flash._Include_Const()    
    ASPX_Include_ConnSiteData = New Sytavex.Flash._Include_ConnSiteData()    
    ASPX_System_CheckAdmin = New Sytavex.Flash._System_CheckAdmin()
    ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
    ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
    End Sub

    Public Sub Flash_UnloadIncludeFiles()
    ASPX_Include_Const = Nothing
    ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin = Nothing
    ASPX_Include_ConnSiteData = Nothing
    End Sub

        ''' <summary>
        ''' There is no Handles clause, so this runs only when AutoEventWireup binds it by name.
        ''' </summary>
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If True Then
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
        ' The includes are released straight after Flash_Page_Init, so later page events cannot
        ' use them.
        Call Flash_UnloadIncludeFiles()
        
        Exit Sub
        End If
    End Sub

    
End Class
