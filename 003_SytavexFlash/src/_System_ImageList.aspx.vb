' A web page that builds an image list by running three helper objects in a fixed sequence during
' a single Load event. Page_Load stores the page itself as the host reference, and
' Flash_InitIncludeFiles then creates the constants, connection/site-data and admin-check helpers,
' handing each that reference before calling its init. Flash_Page_Init runs the helpers' page
' setup, asks the admin helper for the content list, then unloads every helper. Almost all
' properties and functions here hold no state of their own and only forward to those helpers, so
' they work only between init and unload.
Partial Public Class _System_ImageList
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set to Me at the start of Page_Load, and copied into each helper before that helper's init
    ''' runs, so helpers can reach this page's public members through it.
    ''' </summary>
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' This and the following fields are declared without a type, so they hold Object; being
    ''' public, they are reachable by any helper that holds the host reference.
    ''' </summary>
    Public Result
    Public Keyword
    Public SortID
    Public SortPath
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
    
    ''' <summary>
    ''' Shared and read-only, so it returns the same literal on every call. It is separate from
    ''' sBASE_64_CHARACTERS, which reads and writes the Base64 helper's value instead.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            BASE_64_CHARACTERS = "51o12nF1Q1F1q5QJHE0F2M4J0JDI9bKazuqOAf0L7u5Z65ztxY8afrHhpsc0w39yxYoxw4zA5puUDczwx7vZ1r4zq341o1s55512GE3ga2j809N5qemzxw409f181251zc0D2k4d00J501zANq8da63f93kY3i9I2s7EMCzu3k5585ra7lhgxgQ;"
        End Get
    End Property

    ''' <summary>
    ''' Forwards to the connection helper rather than keeping a field. Reading or assigning it
    ''' before Flash_InitIncludeFiles or after Flash_UnloadIncludeFiles dereferences Nothing and
    ''' throws.
    ''' </summary>
    Public Property Conn
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property
    Public Property ConnStr
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property
    Public Property SiteTitle
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property
    Public Property SiteUrl
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property
    Public Property ComName
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property
    Public Property Address
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property
    Public Property ZipCode
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property
    Public Property Telephone
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property
    Public Property Fax
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property
    Public Property Email
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property
    Public Property Keywords
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property
    Public Property Descriptions
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property
    Public Property IcpNumber
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property
    Public Property SiteDetail
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property
    Public Property SiteJs
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property
    Public Property FlashMusic
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property
    Public Property FlashSlideShow
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property
    Public Property FlashLogo
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    Public Property FlashVideoMain
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property
    Public Property textBgColor
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Property menuOverColor
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Property menuOutColor
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Property btnOverColor
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Property btnOutColor
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    Public Property menuBgColor
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    Public Property menuMainOverColor
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    Public Property menuMainOutColor
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property
    Public Property htmlBgColor
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property
    Public Property Copyright
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property
    ''' <summary>
    ''' Reaches three levels down, to the Base64 object inside the function object, so all three
    ''' helpers must already exist for either accessor to work.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    ''' <summary>
    ''' Runs the function helper's SiteInfo. Anything it loads ends up in that helper, where the
    ''' forwarding properties above read it.
    ''' </summary>
    Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    ''' <summary>
    ''' The result is whatever the function helper returns for the same argument. Calls
    ''' ReplaceBadChar further down for the admin helper's variant.
    ''' </summary>
    Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' This wrapper and the three below pass their argument ByVal, so the caller's variable is
    ''' never reassigned by these wrappers.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' These three helper references are filled in Flash_InitIncludeFiles and set back to Nothing
    ''' in Flash_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Each helper is created, given the host reference, and only then initialised, so its init
    ''' already sees the page. The helpers are set up in the order constants, connection/site data,
    ''' admin check, and unloaded in that same order.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ' Must precede the init call below. Flash_Host_Class_Object is assigned in Page_Load, so
        ' calling this method from elsewhere first would pass Nothing.
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each helper gets its own unload call before its reference is dropped. After this, every
    ''' forwarding member in the class throws until Flash_InitIncludeFiles runs again.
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
    ''' The condition is the literal True, so the body runs on every load, including postbacks.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        If True Then
            ' Has to come first: Flash_InitIncludeFiles copies this value into the helpers, and an
            ' unset Object field would hand them Nothing.
            Flash_Host_Class_Object = Me
            Flash_InitIncludeFiles()
            Flash_Page_Init()
        End If
    End Sub
    ''' <summary>
    ''' Unlike the other Base64 wrappers, this one takes its argument ByRef.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Goes to the admin-check helper, while CheckBadChar above goes to the connection helper's
    ''' function object.
    ''' </summary>
    Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
    '图片列表: 按关键字(名称)及分类(含下级分类)筛选, 每条可修改、删除, 见 _System_CheckAdmin.ContentList
    Public Sub Flash_Page_Init()
        ' The constants helper and the admin helper each run their page setup before the list is
        ' requested, so ContentList is called only after both have finished.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' All page output for the list comes from this one call. The three string arguments are
        ' the only values this page supplies to it.
        ASPX_System_CheckAdmin.ContentList("Image", "Images", "Add an image")
        ' Unloading within Load means the helpers live only for this call sequence. Any later use
        ' of Conn, SiteTitle or a wrapper function in the same request, such as during rendering,
        ' would find the helper references set to Nothing.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
