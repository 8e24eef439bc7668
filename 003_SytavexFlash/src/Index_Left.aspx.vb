Imports System
Imports System.Web.UI

Partial Public Class _System_Admin_Index_Left
    Inherits Page

    ''' <summary>
    ''' Left-hand admin menu page. Flash_Host_Class_Object holds this page once Page_Load has run,
    ''' and each include object is given the same reference. Fields declared without As are Object
    ''' and late-bound.
    ''' </summary>
    Public Flash_Host_Class_Object
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType
    Public SiteDataAccess
    Public DEF_SQLserver
    Public DEF_SQLdatabase
    Public DEF_SQLusername
    Public DEF_SQLpassword
    Public SystemVersionType
    Public CompanyAdminName
    Public CompanyAdminPurview
    Public CompanyLoginSystem
    Public CompanyAdminLoginCode
    Public CompanyAdminLoginIP
    Public EnableSiteManageCode
    Public SiteManageCode

    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Each include gets the host reference before its own Flash_InitIncludeFiles call, so the host
    ''' is already set while that call runs. Calling this again replaces all three objects, and the
    ''' old ones are not unloaded.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const()
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New _System_CheckAdmin()
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' This must follow Flash_InitIncludeFiles. Each field is Nothing before init and after the
    ''' first unload, so a second call throws NullReferenceException at the first Call.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

    ''' <summary>
    ''' No connection is stored on this page. Reads and writes go straight to
    ''' ASPX_Include_ConnSiteData, so other holders of that object see the same value.
    ''' </summary>
    Public Property Conn As Object
        Get
            Return ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.Conn = vNewValue
        End Set
    End Property

    Public Property ConnStr As Object
        Get
            Return ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ConnStr = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' This and the site-detail and colour properties after it forward to
    ''' ASPX_Include_ConnSiteData.ASPX_Include_Function without copying. A set here changes that
    ''' shared object. Any get or set before Flash_InitIncludeFiles throws NullReferenceException.
    ''' </summary>
    Public Property SiteTitle As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = vNewValue
        End Set
    End Property

    Public Property SiteUrl As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = vNewValue
        End Set
    End Property

    Public Property ComName As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = vNewValue
        End Set
    End Property

    Public Property Address As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = vNewValue
        End Set
    End Property

    Public Property ZipCode As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = vNewValue
        End Set
    End Property

    Public Property Telephone As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = vNewValue
        End Set
    End Property

    Public Property Fax As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = vNewValue
        End Set
    End Property

    Public Property Email As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = vNewValue
        End Set
    End Property

    Public Property Keywords As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = vNewValue
        End Set
    End Property

    Public Property Descriptions As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = vNewValue
        End Set
    End Property

    Public Property IcpNumber As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = vNewValue
        End Set
    End Property

    Public Property SiteDetail As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = vNewValue
        End Set
    End Property

    Public Property SiteJs As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = vNewValue
        End Set
    End Property

    Public Property FlashMusic As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = vNewValue
        End Set
    End Property

    Public Property FlashSlideShow As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = vNewValue
        End Set
    End Property

    Public Property FlashLogo As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = vNewValue
        End Set
    End Property

    Public Property FlashVideoMain As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = vNewValue
        End Set
    End Property

    Public Property textBgColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = vNewValue
        End Set
    End Property

    Public Property menuOverColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = vNewValue
        End Set
    End Property

    Public Property menuOutColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = vNewValue
        End Set
    End Property

    Public Property btnOverColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = vNewValue
        End Set
    End Property

    Public Property btnOutColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = vNewValue
        End Set
    End Property

    Public Property menuBgColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = vNewValue
        End Set
    End Property

    Public Property menuMainOverColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = vNewValue
        End Set
    End Property

    Public Property menuMainOutColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = vNewValue
        End Set
    End Property

    Public Property htmlBgColor As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = vNewValue
        End Set
    End Property

    Public Property Copyright As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' Acts on the same ASPX_Include_Function object that the forwarding properties above read from
    ''' and write to.
    ''' </summary>
    Public Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' Shared constant holding the standard 64-character Base64 alphabet, where position is the
    ''' 6-bit value. For example, 0 is "A", 26 is "a", 52 is "0", 62 is "+" and 63 is "/". It is
    ''' separate from sBASE_64_CHARACTERS, so changing that property leaves this one unchanged.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property

    ''' <summary>
    ''' Instance alphabet held by ASPX_Include_Base64, which Base64Encode and Base64Decode reach
    ''' through the same object.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = vNewValue
        End Set
    End Property

    ''' <summary>
    ''' strChar is ByRef and is passed straight on. If the callee reassigns its parameter, the
    ''' caller's variable changes too. The same holds for CheckFile, ReadText and strAnsi2Unicode.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain() As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' asContents is ByVal here, so a reassignment inside the Base64 helper does not reach the
    ''' caller's variable. This differs from strAnsi2Unicode, which passes its argument ByRef.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents As Object) As Object
        Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' Unlike CheckBadChar, this goes through ASPX_System_CheckAdmin rather than
    ''' ASPX_Include_Function, so the two can treat the same input differently. strChar is passed
    ''' ByRef.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        Return ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' Flash_Host_Class_Object must be set before Flash_InitIncludeFiles, because each include
    ''' copies it before its own init runs. Flash_Page_Init comes last because every forwarding
    ''' member below needs the include objects to exist.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub
    '后台菜单: 每个后台页面一项, 在右边框架 main 中打开
    Public Sub Flash_Page_Init()
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Menu</title></head><body>")
        Response.Write("<p>Signed in as " & Server.HtmlEncode(CompanyAdminName & "") & "</p><ul>")
        Response.Write("<li><a href=""/System/SysCome.aspx"" target=""main"">Welcome</a></li>")
        Response.Write("<li><a href=""/System/AdminList.aspx"" target=""main"">Administrators</a></li>")
        Response.Write("<li><a href=""/System/AdminEdit.aspx"" target=""main"">Add an administrator</a></li>")
        Response.Write("<li><a href=""/System/ManageLog.aspx"" target=""main"">Login log</a></li>")
        ' Content admin
        Response.Write("<li><a href=""/System/NewsList.aspx"" target=""main"">News</a></li>")
        Response.Write("<li><a href=""/System/NewsEdit.aspx"" target=""main"">Add news</a></li>")
        Response.Write("<li><a href=""/System/NewsSort.aspx"" target=""main"">News sorts</a></li>")
        Response.Write("<li><a href=""/System/ImageList.aspx"" target=""main"">Images</a></li>")
        Response.Write("<li><a href=""/System/ImageEdit.aspx"" target=""main"">Add an image</a></li>")
        Response.Write("<li><a href=""/System/ImageSort.aspx"" target=""main"">Image sorts</a></li>")
        Response.Write("<li><a href=""/System/VideoList.aspx"" target=""main"">Videos</a></li>")
        Response.Write("<li><a href=""/System/VideoEdit.aspx"" target=""main"">Add a video</a></li>")
        Response.Write("<li><a href=""/System/VideoSort.aspx"" target=""main"">Video sorts</a></li>")
        Response.Write("<li><a href=""/System/AboutList.aspx"" target=""main"">About pages</a></li>")
        Response.Write("<li><a href=""/System/AboutEdit.aspx"" target=""main"">Add an about page</a></li>")
        Response.Write("<li><a href=""/System/BlockList.aspx"" target=""main"">Blocks</a></li>")
        Response.Write("<li><a href=""/System/BlockEdit.aspx"" target=""main"">Add a block</a></li>")
        Response.Write("<li><a href=""/Index.aspx"" target=""_blank"">View the site</a></li>")
        Response.Write("<li><a href=""/System/Admin_Login.aspx"" target=""_top"">Sign out</a></li>")
        Response.Write("</ul></body></html>")
        Flash_UnloadIncludeFiles()
    End Sub

End Class
