' Builds the news-category admin page, which on each load stores itself as the host object and
' creates three helper objects in a fixed order: constants, site data connection, then admin
' check. It then runs the page setup of the constants and admin helpers, and hands all
' category-tree work to the admin helper's SortPage. Finally it unloads all three helpers. Nearly
' every property and function here forwards to one of those helpers, mostly the site data helper's
' nested function object, so they only work between Flash_InitIncludeFiles and
' Flash_UnloadIncludeFiles. The page object passed through Flash_Host_Class_Object is the only
' state handed to the helpers.
Imports Microsoft.VisualBasic
Partial Public Class _System_NewsSort
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Flash_Host_Class_Object is set to the page itself in Page_Load and is copied into each
    ''' helper before that helper initializes; Flash_Action is never assigned in this class.
    ''' </summary>
    Public Flash_Host_Class_Object, Flash_Action
    ''' <summary>
    ''' These public fields are declared without a type, so they are Object under late binding; no
    ''' code in this class assigns or reads any of them.
    ''' </summary>
    Public rs, sql
    Public SortPath
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType
    Public SiteDataAccess, DEF_SQLserver, DEF_SQLdatabase, DEF_SQLusername, DEF_SQLpassword
    Public SystemVersionType
    Public CompanyAdminName, CompanyAdminPurview, CompanyLoginSystem, CompanyAdminLoginCode, CompanyAdminLoginIP
    Public EnableSiteManageCode, SiteManageCode

    ''' <summary>
    ''' All three references stay Nothing until Flash_InitIncludeFiles runs, and are Nothing again
    ''' after Flash_UnloadIncludeFiles. Every forwarding member below dereferences one of them, so
    ''' calling one outside that window raises a NullReferenceException.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin


    '加载时调用包含文件初始化
    Public Sub Flash_InitIncludeFiles()
        ' Each helper gets the host object before its own Flash_InitIncludeFiles is called, so
        ' Flash_Host_Class_Object must already be set when this sub runs; Page_Load does that
        ' first.
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object '提供页面对象
        '初始化包含文件
        ASPX_Include_Const.Flash_InitIncludeFiles()

        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object '提供页面对象
        '初始化包含文件
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object '提供页面对象
        '初始化包含文件，作下面的操作之前必须初始化包含文件
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()

    End Sub 'InitIncludeFiles()

    '卸载时调用包含文件初始化
    Public Sub Flash_UnloadIncludeFiles()

        ' Each helper's own unload runs before its reference is cleared. There is no Nothing
        ' check, so calling this twice, or before Flash_InitIncludeFiles, throws on the first
        ' helper.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing

        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing

        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing

    End Sub 'UnloadIncludeFiles()

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must come first, because Flash_InitIncludeFiles copies this field into every
        ' helper; if the order is swapped, the helpers receive an empty host.
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        ' Flash_Page_Init ends by unloading the helpers, so any code added after this line can no
        ' longer use the forwarding properties or functions.
        Flash_Page_Init()
    End Sub

    ''' <summary>
    ''' The property is shared and rebuilds the standard 64-character base64 alphabet on every read,
    ''' from A-Z, a-z, 0-9, '+' and '/'. It needs no instance or helper, so it works even before
    ''' Flash_InitIncludeFiles.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() 'base64
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property

    ''' <summary>
    ''' Conn and ConnStr go straight to the site data helper, while the site settings below go one
    ''' level deeper to its ASPX_Include_Function object. A Set writes through, so the helper sees
    ''' the new value on its next read.
    ''' </summary>
    Property Conn() '装载数据库
        Get
            conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property
    Property ConnStr() '数据库存放路径
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    Property SiteTitle() '站点名称
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property
    Property SiteUrl() '网站地址
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property
    Property ComName() '公司名称
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property
    Property Address() '公司地址
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property
    Property ZipCode() '邮编
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property
    Property Telephone() '电话
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property
    Property Fax() '传真
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property
    Property Email() 'Email
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property
    Property Keywords() '关键字
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property
    Property Descriptions() '描述
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property
    Property IcpNumber() '备案号
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property
    Property SiteDetail() '公司简介
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property
    Property SiteJs() '站点JS代码
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property
    Property FlashMusic() 'flash背景音乐
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property
    Property FlashSlideShow() 'URL幻灯片文本
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property
    Property FlashLogo() '网站LOGO的Flash
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property
    Property FlashVideoMain() '网站Flash插件径
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property
    Property textBgColor() '表格边眶
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property
    Property menuOverColor() '导航文字
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property
    Property menuOutColor() '导航文字
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property
    Property btnOverColor() '内导航文字 (标题文字)
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property
    Property btnOutColor() '内导航文字(标题文字)
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property
    Property menuBgColor() '内容边眶
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property
    Property menuMainOverColor() '导航边眶
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property
    Property menuMainOutColor() '导航边眶
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property
    Property htmlBgColor() '背景颜色
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property

    Property Copyright() '版权信息
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the shared BASE_64_CHARACTERS, this reads and writes the alphabet stored in the
    ''' base64 helper, so the two can differ once this one is set.
    ''' </summary>
    Property sBASE_64_CHARACTERS() 'base64
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' This runs SiteInfo on the same function object that the site setting properties above read
    ''' from.
    ''' </summary>
    Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    ''' <summary>
    ''' The arguments are declared ByRef and passed on as variables, so any change the helper makes
    ''' to strChar, FilePath, Fileurl or Charset reaches the caller's variable.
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
    ''' The encode and decode helpers receive a ByVal copy of the contents, so the caller's variable
    ''' is never replaced; strAnsi2Unicode below is the exception, since it passes ByRef.
    ''' </summary>
    Function Base64Encode(ByVal asContents) '将文本数据编码成 Base64 格式
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents) '将 Base64 格式的数据解码成文本数据
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents) '获取utf-8字符串长度
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents) '将utf-8字符串长度转换成ANSI
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' Because asContents is ByRef here and at the helper, a reassignment inside the helper is
    ''' visible to the caller.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents) 'VBS实现Unicode转Ansi(UTF-8)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' This is the only text function routed to the admin check helper rather than to the function
    ''' object under the site data helper.
    ''' </summary>
    Function ReplaceBadChar(ByRef strChar) '替换HTML危险代码函数
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '新闻分类: 分类树的列表、添加、改名与删除, 见 _System_CheckAdmin.SortPage
    Public Sub Flash_Page_Init()
        ' Page setup runs for the constants helper and then for the admin helper, before any sort
        ' work. The site data helper gets no Flash_Page_Init call from this page.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' All listing, adding, renaming and deleting of categories happens inside SortPage; this
        ' page supplies only the three string literals.
        ASPX_System_CheckAdmin.SortPage("SytaVex_NewsSort", "/System/NewsSort.aspx", "news")
        ' This unload runs only if the calls above return normally. If any of them throws, the
        ' helpers are left referenced until the page object is dropped.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
