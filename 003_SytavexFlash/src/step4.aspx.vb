''' <summary>
''' PageName: step4
''' </summary>
Partial Public Class _step4
Inherits System.Web.UI.Page
Dim Flash_Host_Class_Object

    ''' <summary>
    ''' All three objects exist before the host is handed out. Only the site-data include is
    ''' initialised further.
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
        ''' Without a Handles clause, this runs only through AutoEventWireup binding by method name.
        ''' </summary>
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If True Then
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
        ' Unloading here leaves the includes Nothing for any later page event.
        Call Flash_UnloadIncludeFiles()
        
        Exit Sub
        End If
    End Sub

    
End Class
