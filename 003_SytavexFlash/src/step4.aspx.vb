''' <summary>
''' PageName: step4
''' </summary>
Partial Public Class _step4
Inherits System.Web.UI.Page
''' <summary>
''' Set to the page by Page_Load and handed to each helper in Flash_InitIncludeFiles.
''' </summary>
Dim Flash_Host_Class_Object
Public ASPX_Include_Const As _Include_Const
Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
Public ASPX_System_CheckAdmin As _System_CheckAdmin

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
        ''' The helpers are loaded around Flash_Page_Init. That method uses the site-data helper for
        ''' HasDataBase and Conn, plus the shared constants on _Include_Const.
        ''' </summary>
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        If True Then
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
        Call Flash_UnloadIncludeFiles()
        
        Exit Sub
        End If
    End Sub

    '安装向导的最后一步: 数据库与第一个管理员都已建立时显示完成, 否则回到安装向导
    Public Sub Flash_Page_Init()
        Dim rs
        ' With no database, the wizard starts over. Passing False to Redirect keeps the request
        ' running, so Exit Sub is what stops the query, and Page_Load still unloads the helpers.
        If Not ASPX_Include_ConnSiteData.HasDataBase() Then
            Response.Redirect("Install.aspx", False)
            Exit Sub
        End If
        rs = CreateObject(_Include_Const.CE_RS)
        ' Any row in FlashCompanyAdmin counts as the first administrator. Reading only ID is
        ' enough to test for EOF.
        rs.Open("select ID from FlashCompanyAdmin", ASPX_Include_ConnSiteData.Conn, 1, 1)
        If rs.EOF Then
            ' With no administrator yet, the visitor is sent back to step 3 of the wizard.
            Response.Redirect("Install.aspx?Steps=3", False)
        Else
            Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Install</title></head><body><h3>Step 4: done</h3>")
            Response.Write("<p>The site is installed. <a href=""/System/Admin_Login.aspx"">Sign in to the admin back end</a></p></body></html>")
        End If
        ' Reached on both branches because a redirect with False does not end the request, so the
        ' recordset is closed either way.
        rs.Close()
    End Sub
End Class
