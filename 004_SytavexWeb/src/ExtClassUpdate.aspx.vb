' Handles a request that adds, updates or deletes a row of Sytavex_ExtClass, then rebuilds the
' site home page and shows a message that leads back to ExtClass.aspx. On Load the page stores
' itself as the host object, builds five helper objects that each receive that host, and then runs
' Sytavex_Net_Page_Init, which reads the request and does the database work. Nearly every other
' member is a thin pass-through that reads, writes or calls one of those helpers or an object
' nested inside one, so the page shows their settings and routines under its own name while the
' state stays in the helpers. Those instance pass-throughs work only while the helpers exist; the
' shared read-only properties return fixed values and need no helper.
Partial Public Class _Admin_ExtClassUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to the page itself before any helper exists, and each helper is then
    ''' given the same reference, so helpers reach back into this page's public members through it.
    ''' It has no As clause, so it is Object and every use of it is late-bound.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object '调用页面(父类)
    ''' <summary>
    ''' sql and rs have no type or initializer, so they are Object fields that stay Nothing until
    ''' something writes them. Because they are public on the host page, any helper holding
    ''' Sytavex_Net_Host_Class_Object can read or replace them.
    ''' </summary>
    Public sql
    Public rs
    ''' <summary>
    ''' Sytavex_Net_Page_Init sets this from the query string ID. Val reads the leading number and
    ''' CInt rounds it, so ID=7 gives 7, ID=7x gives 7, a missing ID gives 0, and ID=2.5 gives 2
    ''' because CInt rounds halves to the even number.
    ''' </summary>
    Public i
    ''' <summary>
    ''' This field and the ones after it up to AdminCheckLoginState are untyped public fields with
    ''' no initializer. Each starts as Nothing and keeps whatever the last writer stored, whether
    ''' that writer is this page or a helper that reaches it through the host reference.
    ''' </summary>
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    Public SytavexLanguage
    ''' <summary>
    ''' The Lang fields follow the same rule: each is Object, each starts as Nothing, and helpers
    ''' holding the host page can set or read them by name through late binding. That late binding
    ''' compiles only because Option Strict is off.
    ''' </summary>
    Public LangSkinResult
    Public LangSkinMessage
    Public LangRunSubErr
    Public LangBarMessage
    Public LangSource
    Public LangAuthor
    Public LangPreNextNo
    Public LangInfoPre
    Public LangInfoNext
    Public LangProPre
    Public LangProNext
    Public LangNothing
    Public LangUserName
    Public LangPassword
    Public LangMemberReg
    Public LangSearchHigh
    Public LangSearchLow
    Public LangSearchNumber
    Public LangSelectDefault
    Public LangSelectClass
    Public LangSearchInfo
    Public LangSearchPro
    Public LangSInfoDefault
    Public LangSProDefault
    Public LangSearchErr
    Public LangSearchAdv
    Public LangSAdvIntro
    Public LangSystemErr
    Public LangSystemMsg
    Public LangTrueName
    Public LangGender
    Public LangBirthday
    Public LangIDNum
    Public LangMarry
    Public LangMarryNo
    Public LangMarryYes
    Public LangHeight
    Public LangHeightUnit
    Public LangLocation
    Public LangWorkYear
    Public LangEnLevel
    Public LangNormal
    Public LangGood
    Public LangVeryGood
    Public LangEnClass
    Public LangEnClassRem
    Public LangLanguage
    Public LangPCLevel
    Public LangEduLevel
    Public LangEdu1
    Public LangEdu2
    Public LangEdu3
    Public LangEdu4
    Public LangEdu5
    Public LangEdu6
    Public LangEduIntro
    Public LangWorkIntro
    Public LangSpecial
    Public LangJobFunction
    Public LangSalary
    Public LangSalaryRem
    Public LangAvaliDay
    Public LangAvaliDay1
    Public LangAvaliDay2
    Public LangAvaliDay3
    Public LangAvaliDay4
    Public LangAvaliDay5
    Public LangAvaliDay6
    Public LangSelfIntro
    Public LangMale
    Public LangFemale
    Public LangAge
    Public LangMobile
    Public LangTel
    Public LangEmail
    Public LangQQ
    Public LangMSN
    Public LangIndustry
    Public LangPosition
    Public LangCompany
    Public LangAddress
    Public LangPostCode
    Public LangHttp
    Public LangTitle
    Public LangContent
    Public LangIsMasterShow
    Public LangYes
    Public LangNo
    Public LangReset
    Public LangSubmit
    Public LangVoteSubmit
    Public LangVoteView
    Public LangVoteViewBtn
    Public LangCodeID
    Public LangPrice
    Public LangMPrice
    Public LangDetail
    Public LangOrder
    Public LangSPrice
    Public LangRMB
    Public LangPageFirst
    Public LangPagePrev
    Public LangPageNext
    Public LangPageLast
    Public LangPageTotal
    Public LangPageUnit
    Public LangPageCount
    Public LangJobSalary
    Public LangJobDetail
    Public LangJobName
    Public LangJobNum
    Public LangJobZone
    Public LangJobEnd
    Public LangJobStart
    Public LangJobManage
    Public LangApplyName
    Public LangApply
    Public LangdownNum
    Public LangdownFile
    Public LangProCode
    Public LangClickSelect
    Public LangNavHome
    Public LangMailSubmit
    Public LangMailCancel
    Public LangMailValue
    Public LangVCodeName
    Public LangVCode
    Public LangVCodeTitle
    Public LangFeedProName
    Public LangFeedProNum
    Public LangFeedBoxMsg
    ''' <summary>
    ''' These five helpers stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every pass-through
    ''' member below dereferences one of them, so none of those members may be called before
    ''' Page_Load has run.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    ''' <summary>
    ''' ASPX_Admin_SysCode is also the route to its nested ASPX_Inc_Language and
    ''' ASPX_Admin_SysCodeEncode objects. Several members below reach two levels deep through those
    ''' objects, so they also fail if the nested member is Nothing.
    ''' </summary>
    Public ASPX_Admin_SysCode As _Admin_SysCode
    ''' <summary>
    ''' ASPX_Admin_Function likewise fronts its nested ASPX_Inc_MD5, ASPX_Inc_NoHack,
    ''' ASPX_Inc_Base64 and ASPX_Inc_Function objects, which the pass-throughs in the Function and
    ''' _Inc_Base64 regions reach directly.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Creates the helpers one at a time in a fixed order: connection, admin, config settings,
    ''' system code, then functions. While one helper initializes, the fields for the helpers after
    ''' it are still Nothing. Any init that goes back through the host to a later helper would
    ''' therefore hit a null reference, so keep this order if you add helpers that depend on each
    ''' other.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles() '初始化

        ' The connection helper is built first, so it already exists when any later helper
        ' initializes.
        ASPX_Conn = New _Conn
        ' The host is assigned before the helper's own InitIncludeFiles runs, so that init can
        ' already use the page. If the two lines were swapped, the init would see
        ' Sytavex_Net_Host_Class_Object as Nothing.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

        ' This follows the same create, set host, initialize sequence. The empty parentheses after
        ' the type name do not change how the object is built.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_SysCode = New _Admin_SysCode
        ASPX_Admin_SysCode.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_SysCode.Sytavex_Net_InitIncludeFiles()

        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

    End Sub

    ''' <summary>
    ''' Precondition: Sytavex_Net_InitIncludeFiles must have completed. If a helper field is still
    ''' Nothing, its unload call raises a NullReferenceException, and the helpers after it are never
    ''' unloaded or cleared.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles() '卸载连接

        ' Each helper unloads itself before its field is cleared, so its teardown can still reach
        ' the page and the helpers that come later in this list. Helpers cleared earlier in this
        ' method are already Nothing by then.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing

        ' Clearing each field after its unload makes any later pass-through to that helper fail
        ' with a NullReferenceException instead of using a helper that has already been torn down.
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing

        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing

        ASPX_Admin_SysCode.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_SysCode = Nothing

        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing

    End Sub
    
    ''' <summary>
    ''' The order here matters. The host must be Me before helpers are built, and the helpers must
    ''' exist before Sytavex_Net_Page_Init, which first calls into three of them and then into the
    ''' connection through the Conn property.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Runs on every load, postbacks included. Nothing here checks IsPostBack, so each request
        ' performs the add, update or delete taken from its query string and form.
        Call Sytavex_Net_Page_Init()
    End Sub


#Region "类映射"

    ''' <summary>
    ''' The connection object lives in ASPX_Conn and this property keeps no copy. Each read fetches
    ''' the helper's current value and each write replaces it there. Sytavex_Net_Page_Init reads it
    ''' through this property to set the command's ActiveConnection.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property

    ''' <summary>
    ''' The get and set both go to ASPX_Conn.ConnStr. Writing here after the connection exists
    ''' changes only the helper's stored value; nothing in this class reopens the connection with
    ''' it.
    ''' </summary>
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    ''' <summary>
    ''' This property has no type, so whatever ASPX_Conn.DB holds passes through unchanged in both
    ''' directions.
    ''' </summary>
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns. The function has no As clause, so the result
    ''' is Object, and it is Nothing if the helper returns nothing.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function

    ''' <summary>
    ''' This is a direct forward with no argument, so which recordset it closes is decided entirely
    ''' by the state held in ASPX_Conn.
    ''' </summary>
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    '参数设置

    Public Property sqlsetting()
        Get
            ' Like every property in this settings group, the get and set both go to
            ' ASPX_Inc_ConfigSetting. A value written here is the one that helper holds when its
            ' Sytavex_Net_Page_Init runs after the database write.
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property

    ''' <summary>
    ''' This is a plain forward. Because nothing is cached on the page, two reads may differ if the
    ''' helper changes the value between them.
    ''' </summary>
    Public Property rssetting()
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property
    ''' <summary>
    ''' Untyped in both directions, so the value is stored in the helper without any conversion.
    ''' </summary>
    Public Property cachesysdata()
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml()
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName()
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    Public Property MainMenuID()
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName()
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    ''' <summary>
    ''' No conversion to Boolean happens here. Whatever the helper or a caller stores, such as 0, 1
    ''' or a string, is passed on as is.
    ''' </summary>
    Public Property SiteIsClose()
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro()
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName()
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property

    Public Property CreatTime()
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP()
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail()
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    Public Property HtmlPath()
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    Public Property FNExtName()
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    Public Property FNType()
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType()
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    ''' <summary>
    ''' There is no range check in either direction. A page size of 0 or a negative number written
    ''' through this setter reaches the helper unchanged, and any check must happen in the helper or
    ''' at its use.
    ''' </summary>
    Public Property PerPageInfo()
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic()
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property
    Public Property PerPagePro()
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop()
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown()
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob()
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    ''' <summary>
    ''' This property, NewDays and the other Config properties below follow the same forwarding
    ''' rule. Only the property name on ASPX_Inc_ConfigSetting changes.
    ''' </summary>
    Public Property NewIsClose()
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain forward. Any day arithmetic based on this value happens in the helpers, not
    ''' on the page.
    ''' </summary>
    Public Property NewDays()
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    Public Property SysSkinID()
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID()
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property
    Public Property IndexTitle()
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName()
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords()
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription()
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    ''' <summary>
    ''' This is forwarded as is. The value is stored only in ASPX_Inc_ConfigSetting, so replacing
    ''' that helper object also discards it.
    ''' </summary>
    Public Property SplitText()
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    Public Property rsskin()
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin()
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    ''' <summary>
    ''' The show_ properties are plain stored values in the config helper. They are separate from
    ''' the show_ functions further down, which run code in ASPX_Admin_SysCode instead of reading a
    ''' field.
    ''' </summary>
    Public Property show_indextemplate()
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs()
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header()
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom()
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate()
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property
    Public Property show_sitemaptemplate()
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    Public Property dataskin()
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property

    ''''''language
    Public Property SytavexLangText()
        Get
            ' This goes two levels down, through ASPX_Admin_SysCode to its ASPX_Inc_Language
            ' member. If that nested member is Nothing, the access throws even though
            ' ASPX_Admin_SysCode itself exists.
            SytavexLangText = ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value)
            ASPX_Admin_SysCode.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property

    ''' <summary>
    ''' Both arguments are ByRef and passed straight on. If the SysCode routine reassigns label or
    ''' pagelabel, the caller's own variables change too.
    ''' </summary>
    Public Sub runsub(ByRef label, ByRef pagelabel)
        Call ASPX_Admin_SysCode.runsub(label, pagelabel)
    End Sub

    ''' <summary>
    ''' Returns the SysCode helper's result unchanged. The function has no As clause, so the result
    ''' is Object.
    ''' </summary>
    Public Function LoadIndexTemplate()
        LoadIndexTemplate = ASPX_Admin_SysCode.LoadIndexTemplate()
    End Function


    Public Function LoadSearchTemplate()
        LoadSearchTemplate = ASPX_Admin_SysCode.LoadSearchTemplate()
    End Function

    Public Function LoadSitemapTemplate()
        LoadSitemapTemplate = ASPX_Admin_SysCode.LoadSitemapTemplate()
    End Function

    ''' <summary>
    ''' CID is ByRef. If the SysCode routine reassigns it, the caller's variable changes. Passing an
    ''' expression such as (x) instead of a variable gives the callee a temporary, so the caller's
    ''' value stays the same.
    ''' </summary>
    Public Function CreatHtmlCS(ByRef CID)
        CreatHtmlCS = ASPX_Admin_SysCode.CreatHtmlCS(CID)
    End Function

    Public Function CreatHtmlS(ByRef ID)
        CreatHtmlS = ASPX_Admin_SysCode.CreatHtmlS(ID)
    End Function
    Public Function CreatHtmlC(ByRef ID)
        CreatHtmlC = ASPX_Admin_SysCode.CreatHtmlC(ID)
    End Function

    Public Function CreatHtmlDownC(ByRef ID)
        CreatHtmlDownC = ASPX_Admin_SysCode.CreatHtmlDownC(ID)
    End Function
    Public Function CreatHtmlProC(ByRef ID)
        CreatHtmlProC = ASPX_Admin_SysCode.CreatHtmlProC(ID)
    End Function
    Public Function CreatHtmlShopC(ByRef ID)
        CreatHtmlShopC = ASPX_Admin_SysCode.CreatHtmlShopC(ID)
    End Function
    Public Function CreatHtmlJobC(ByRef ID)
        CreatHtmlJobC = ASPX_Admin_SysCode.CreatHtmlJobC(ID)
    End Function
    
    ''' <summary>
    ''' The three arguments go on in the same order. All of them are untyped ByRef, so swapping
    ''' ParentID and PerPage at a call site still compiles, and the mistake surfaces only inside the
    ''' helper.
    ''' </summary>
    Public Function CreatHtmlL(ByRef ParentID, ByRef DataTable, ByRef PerPage)
        CreatHtmlL = ASPX_Admin_SysCode.CreatHtmlL(ParentID, DataTable, PerPage)
    End Function
                
    Public Function CreatHtmlPC(ByRef ID)
        CreatHtmlPC = ASPX_Admin_SysCode.CreatHtmlPC(ID)
    End Function
    ''' <summary>
    ''' Takes no arguments, so the list it produces depends only on the state inside
    ''' ASPX_Admin_SysCode.
    ''' </summary>
    Public Function CreatHtmlJobL()
        CreatHtmlJobL = ASPX_Admin_SysCode.CreatHtmlJobL()
    End Function

    Public Function CreatHtmlDownL(ByRef ParentID)
        CreatHtmlDownL = ASPX_Admin_SysCode.CreatHtmlDownL(ParentID)
    End Function
    Public Function CreatHtmlPicL(ByRef ParentID)
        CreatHtmlPicL = ASPX_Admin_SysCode.CreatHtmlPicL(ParentID)
    End Function
    Public Function CreatHtmlProL(ByRef ParentID)
        CreatHtmlProL = ASPX_Admin_SysCode.CreatHtmlProL(ParentID)
    End Function
    Public Function CreatHtmlShopL(ByRef ParentID)
        CreatHtmlShopL = ASPX_Admin_SysCode.CreatHtmlShopL(ParentID)
    End Function

    

    ''' <summary>
    ''' Forwards menuid by reference and returns the helper's result.
    ''' </summary>
    Public Function show_nav(ByRef menuid)

        show_nav = ASPX_Admin_SysCode.show_nav(menuid)

    End Function

    Public Function show_sitemap() '显示导航
       
        show_sitemap = ASPX_Admin_SysCode.show_sitemap()
       
    End Function

    Public Function show_extclass(ByRef classid)

        show_extclass = ASPX_Admin_SysCode.show_extclass(classid)

    End Function

    Public Function show_loginbox(ByRef styleid) '登陆框

        show_loginbox = ASPX_Admin_SysCode.show_loginbox(styleid)

    End Function

    Public Function show_search(ByRef styleid, ByRef pid) '显示搜索

        show_search = ASPX_Admin_SysCode.show_search(styleid, pid)

    End Function

    ''' <summary>
    ''' The three arguments are forwarded by position. topid comes before curid, so a call site that
    ''' mixes them up gets no compile-time warning.
    ''' </summary>
    Public Function show_subnav(ByRef topid, ByRef curid, ByRef rnum)

        show_subnav = ASPX_Admin_SysCode.show_subnav(topid, curid, rnum)

    End Function


    Public Function show_productclass(ByRef topid, ByRef styleid, ByRef rnum) '显示产品系列
        show_productclass = ASPX_Admin_SysCode.show_productclass(topid, styleid, rnum)
    End Function

    Public Function show_text(ByRef contentid) '显示文本
        show_text = ASPX_Admin_SysCode.show_text(contentid)
    End Function
    Public Function show_feedback(ByRef id, ByRef linkurl)
        show_feedback = ASPX_Admin_SysCode.show_feedback(id, linkurl)
    End Function


    Public Function showstarsign(ByRef fillstr, ByRef curfillstr) '五角星
        showstarsign = ASPX_Admin_SysCode.showstarsign(fillstr, curfillstr)
    End Function

    ''' <summary>
    ''' Eight positional arguments go on in the same order. Because every one is an untyped ByRef,
    ''' swapping two of them, for example n and strlen, compiles without error and changes the
    ''' output silently.
    ''' </summary>
    Public Function show_topinfo(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef showid) '显示头条
        show_topinfo = ASPX_Admin_SysCode.show_topinfo(topid, parentid, sid, n, strlen, timeshow, ispic, showid)
    End Function

    Public Function show_topjob(ByRef n, ByRef timeshow)
        show_topjob = ASPX_Admin_SysCode.show_topjob(n, timeshow)
    End Function

    Public Function show_vote(ByRef vid, ByRef vstyle) '投票
        show_vote = ASPX_Admin_SysCode.show_vote(vid, vstyle)
    End Function

    Public Function show_maillist() '邮件列表

        show_maillist = ASPX_Admin_SysCode.show_maillist()

    End Function

    Public Function show_ad(ByRef aid) '显示广告
        show_ad = ASPX_Admin_SysCode.show_ad(aid)
    End Function

    Public Function show_topdown(ByRef topid, ByRef parentid, ByRef sid, ByRef n) '顶部下载
        show_topdown = ASPX_Admin_SysCode.show_topdown(topid, parentid, sid, n)
    End Function


    ''' <summary>
    ''' This is the same positional rule with six arguments. showwhat sits between n and showid,
    ''' unlike show_toppic, which has no showwhat parameter.
    ''' </summary>
    Public Function show_topshop(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid)
        show_topshop = ASPX_Admin_SysCode.show_topshop(topid, parentid, sid, n, showwhat, showid)
    End Function

    Public Function show_toppic(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showid)
        show_toppic = ASPX_Admin_SysCode.show_toppic(topid, parentid, sid, n, showid)
    End Function

    Public Function show_toppro(ByRef topid, ByRef parentid, ByRef sid, ByRef n, ByRef showwhat, ByRef showid) '顶部产品
        show_toppro = ASPX_Admin_SysCode.show_toppro(topid, parentid, sid, n, showwhat, showid)
    End Function

    Public Function show_proslider(ByRef topid, ByRef parentid, ByRef sid, ByRef n)
        show_proslider = ASPX_Admin_SysCode.show_proslider(topid, parentid, sid, n)
    End Function

    '显示产品焦点图
    Public Function show_proimage(ByRef pid, ByRef sid)
        show_proimage = ASPX_Admin_SysCode.show_proimage(pid, sid)
    End Function

    Public Function show_listinfo(ByRef parentid, ByRef strlen, ByRef timeshow, ByRef ispic, ByRef listpage) '显示文章列表
        show_listinfo = ASPX_Admin_SysCode.show_listinfo(parentid, strlen, timeshow, ispic, listpage)
    End Function

    Public Function show_listjob(ByRef listpage)
        show_listjob = ASPX_Admin_SysCode.show_listjob(listpage)
    End Function

    Public Function show_applyjob() '添加应聘简历
        show_applyjob = ASPX_Admin_SysCode.show_applyjob()
    End Function


    Public Function show_listdown(ByRef parentid, ByRef listpage) '下载列表
        show_listdown = ASPX_Admin_SysCode.show_listdown(parentid, listpage)
    End Function

    ''' <summary>
    ''' SetName is forwarded by reference. The returned value is whatever
    ''' ASPX_Admin_SysCode.GetExtName produces.
    ''' </summary>
    Public Function GetExtName(ByRef SetName)
        GetExtName = ASPX_Admin_SysCode.GetExtName(SetName)
    End Function

    Public Function show_listpic(ByRef parentid, ByRef listpage)
        show_listpic = ASPX_Admin_SysCode.show_listpic(parentid, listpage)
    End Function

    Public Function show_listpro(ByRef parentid, ByRef showwhat, ByRef listpage) '显示产品列表
        show_listpro = ASPX_Admin_SysCode.show_listpro(parentid, showwhat, listpage)
    End Function

    Public Function show_listshop(ByRef parentid, ByRef showwhat, ByRef listpage) '显示产品列表
        show_listshop = ASPX_Admin_SysCode.show_listshop(parentid, showwhat, listpage)
    End Function

    Public Function show_link(ByRef cid, ByRef n, ByRef showid) '显示友情链接

        show_link = ASPX_Admin_SysCode.show_link(cid, n, showid)

    End Function


    Public Function show_skinlist() '显示样式

        show_skinlist = ASPX_Admin_SysCode.show_skinlist()

    End Function

#Region "encode"

    ''' <summary>
    ''' The four arguments are forwarded in order. datestr comes first, so callers building file
    ''' names must pass the date value before types, catalogid and ID.
    ''' </summary>
    Public Function makefntype(ByRef datestr, ByRef types, ByRef catalogid, ByRef ID)

        makefntype = ASPX_Admin_SysCode.makefntype(datestr, types, catalogid, ID)
    End Function

    Public Function makefndiy(ByRef fstr, ByRef catalogid)
        makefndiy = ASPX_Admin_SysCode.makefndiy(fstr, catalogid)
    End Function

    ''' <summary>
    ''' The dic argument is ByRef. If the helper replaces the dictionary object, the caller receives
    ''' the replacement. Changes made inside the same dictionary object are visible to the caller
    ''' either way.
    ''' </summary>
    Public Function AddToDic(ByRef reg, ByRef Key, ByRef Index, ByRef Sytavex_Net_Str, ByRef dic)
        AddToDic = ASPX_Admin_SysCode.AddToDic(reg, Key, Index, Sytavex_Net_Str, dic)
    End Function

    ''' <summary>
    ''' Forwards the string by reference. If the helper reassigns it, the caller's variable changes.
    ''' </summary>
    Public Function Keyword(ByRef Sytavex_Net_Str)
        Keyword = ASPX_Admin_SysCode.Keyword(Sytavex_Net_Str)
    End Function


    ''' <summary>
    ''' From here to the end of the region, calls go two levels down to
    ''' ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode. These calls throw if that nested object is
    ''' Nothing, even when ASPX_Admin_SysCode exists.
    ''' </summary>
    Public Function LoadTemplate(ByRef ParentID, ByRef Types)
        LoadTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplate(ParentID, Types)
    End Function

    Public Function CreatHtmlSearch()
        CreatHtmlSearch = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSearch()
    End Function

    Public Function CreatHtmlSitemap()
        CreatHtmlSitemap = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlSitemap()
    End Function

    Public Function LoadFName(ByRef ParentID, ByRef Types)

        LoadFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadFName(ParentID, Types)

    End Function

    Public Function LoadTemplateID(ByRef ID, ByRef CatalogID)

        LoadTemplateID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadTemplateID(ID, CatalogID)

    End Function

    Public Function LoadAdTemplate(ByRef SID)

        LoadAdTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadAdTemplate(SID)

    End Function

    Public Function LoadShowTemplate(ByRef SID)

        LoadShowTemplate = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.LoadShowTemplate(SID)

    End Function

    ''' <summary>
    ''' cpage is forwarded by reference to the encode helper, and its result is returned as is.
    ''' </summary>
    Public Function ShowHtml(ByRef cpage)

        ShowHtml = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.ShowHtml(cpage)

    End Function

    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this after a successful save. It reaches the encode helper
    ''' rather than ASPX_Admin_SysCode itself, so it depends on that nested object as well.
    ''' </summary>
    Public Function CreatHtmlIndex()

        CreatHtmlIndex = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex()

    End Function

    ''' <summary>
    ''' This is the variant that takes a CID. The argument is passed by reference to the encode
    ''' helper.
    ''' </summary>
    Public Function CreatHtmlIndex2(ByRef CID)

        CreatHtmlIndex2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.CreatHtmlIndex2(CID)

    End Function

    Public Function show_prenextinfo(ByRef parentid, ByRef id)

        show_prenextinfo = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextinfo(parentid, id)

    End Function

    Public Function show_prenextpro(ByRef parentid, ByRef id)

        show_prenextpro = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.show_prenextpro(parentid, id)

    End Function

    ''' <summary>
    ''' catalogid is forwarded by reference. The returned value comes unchanged from the encode
    ''' helper.
    ''' </summary>
    Public Function makesfntype(ByRef catalogid)

        makesfntype = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.makesfntype(catalogid)

    End Function


    '栏目名称
    Public Function GetSFName(ByRef CatalogID)

        GetSFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSFName(CatalogID)

    End Function


    '栏目名称
    Public Function GetLFName(ByRef CatalogID)

        GetLFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLFName(CatalogID)

    End Function


    Public Function GetLinkUrl(ByRef CID)

        GetLinkUrl = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetLinkUrl(CID)

    End Function


    Public Function GetDFName(ByRef CatalogID)

        GetDFName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetDFName(CatalogID)

    End Function

    Public Function GetFolderName(ByRef ID)

        GetFolderName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetFolderName(ID)

    End Function


    Public Function GetCatalogName(ByRef ID)

        GetCatalogName = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName(ID)

    End Function
    Public Function GetCatalogName2(ByRef ID)

        GetCatalogName2 = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetCatalogName2(ID)

    End Function
    ''' <summary>
    ''' The skin lookups take the skin ID as an explicit argument. They do not read the SysSkinID
    ''' property of this page, so callers must pass that value themselves if they want it.
    ''' </summary>
    Public Function GetSkinLID(ByRef ID, ByRef SysSkinID)

        GetSkinLID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinLID(ID, SysSkinID)

    End Function
    Public Function GetSkinCID(ByRef ID, ByRef SysSkinID)

        GetSkinCID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinCID(ID, SysSkinID)

    End Function
    Public Function GetSkinSID(ByRef ID, ByRef SysSkinID)

        GetSkinSID = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.GetSkinSID(ID, SysSkinID)

    End Function

    Public Function w(ByRef a, ByRef b)

        w = ASPX_Admin_SysCode.ASPX_Admin_SysCodeEncode.w(a, b)

    End Function

    ''' <summary>
    ''' This is Shared and constant: every call returns the same literal. It needs no instance or
    ''' helper, so unlike the instance members it can be used before Page_Load or after unloading.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return "wEPBg0LKbmZEf4lXVSWggAMCsLDf6QgPApOc7S4CuvGGLQK77YzhCAKvrFWqAgKc5sGsAwLHxLXNBgKqw4bmAQKj39nqBgKRjopKApeFozkCjaP5mgIChrSBxg0CjaSV1QMCjaTRxg8Cxr2R+wUCqp2c6QcCjaTBrg0Cs72qnQkC1NjHuAUC+vrEpg4CysDV9gsCseronAMC6+XDowUC5tuqsgoC6culwQ4C/OaVhggC0OqIygkC4uLi2wECxt7tkQsCjaTFmgkCjaSJhgoCjaSluQ4CjaTdXwLypNLTAwKWicD/B5aJgI0BApaJ5OUJkomk0AIClonovQeWicyyCpaJiIQFAsKJpKsKwom4tQON1PyZAcLg94gNwrHV5QPCsdGlBQLCsfniAQKb4K+8D8Kxreo7wsGxsTACwbGV0QQCwbGRnAsCwbGt/woCgsGxjcIJAsGxiSAC3Y/nogyRdAOQr7XMp5UmEzTgH3N9nnslfhL4nAB5DxMm7Q=="
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS()
        Get
            Return "wEPBQK38YjRCAKqw4bmAQKj39nqBgLG8ITUAwKRvpX/D3EWqTtOeDu5PS3INUk2R4iRQYc="
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "wEGBgL0icwdAor714IIAt7r8o0HAs/5wsEBAuHql/0Hyi5NGYCY8fG4xGV9LHTTUePtNG6F"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "wEUFAltZU1lUMS5TZXJ2ZXJYTUxIVFRQAlhNTEhUVFAFDk1TWE1MMi5TZXJ2ZXJYTUwCTVgFDk1TWE1MMy5TZXJ2ZXJYTUwCTVgFDk1TWE1MNi5TZXJ2ZXJYTUwCTVgFFkFkb2RiLnN0cmVhbS5jaGFyc2V0AiAFFUFkb2RiLnN0cmVhbS5UeXBlVGV4dAMC"
        End Get
    End Property

    ''' <summary>
    ''' This is also Shared and fixed, and it has no link to any helper state.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return "d2Y1SDnqJ8HHamvdKkbivdVD/zn5Y/KHlvq+ic5zJYA="
        End Get
    End Property

    ''' <summary>
    ''' These three shared constants agree with each other: 8 bits per byte times 4 bytes per word
    ''' gives the 32 bits per word returned by BITS_TO_A_WORD.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property

    ''' <summary>
    ''' The value is fixed at 32, which equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, that is 8 × 4.
    ''' If either of those is changed, this one must be kept in step by hand.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property


    ''' <summary>
    ''' This is a shared fixed literal. It is separate from the instance property
    ''' sBASE_64_CHARACTERS further down, which lives in the Base64 helper.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "QUJDREVGR0hJSktMTU5PUFFSU1RVVldYWVphYmNkZWZnaGlqa2xtbm9wcXJzdHV2d3h5ejAxMjM0NTY3ODkrLw=="
        End Get
    End Property

#End Region


#Region "Function"


    ''' <summary>
    ''' The get and set both go to ASPX_Admin_Function, so the value lives there and is lost when
    ''' that helper is unloaded.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property

    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' This goes two levels down, to ASPX_Admin_Function.ASPX_Inc_MD5. Writing here changes the
    ''' value held by that MD5 helper, which the MD5 routines below also reach.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property

    ''' <summary>
    ''' This goes two levels down, to the ASPX_Inc_NoHack object inside ASPX_Admin_Function. The
    ''' CSB_NoSqlHack properties below use the same path.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property

    ''' <summary>
    ''' This is untyped and forwarded unchanged. What the stored string is used for is decided
    ''' inside ASPX_Inc_NoHack.
    ''' </summary>
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
  

    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    ''' <summary>
    ''' This is a plain forward. The page holds no copy, so the helper's current value is always
    ''' what a read returns.
    ''' </summary>
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property

    ''' <summary>
    ''' This is an instance property stored in the Base64 helper. It is unrelated to the shared
    ''' BASE_64_CHARACTERS above, which returns a fixed literal, and writing here does not change
    ''' that one.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property


    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this both for an empty name and at the end. Whether the request
    ''' continues after the call depends on ASPX_Admin_Function.ReturnMsgBox, since nothing here
    ''' tests its outcome.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Sub ReturnNoBox(ByRef gourl)
        Call ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    ''' <summary>
    ''' All three arguments are forwarded by reference in the same order: title, info, then gourl.
    ''' </summary>
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        Call ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' All seven arguments are ByRef, so any that ASPX_Inc_MD5.md5_FF assigns are updated in the
    ''' caller's variables. md5_GG, md5_HH and md5_II below share this signature.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' Returns the function helper's result with no processing on the page.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function


    ''' <summary>
    ''' FilePath is passed by reference. The page adds no checks of its own before the helper sees
    ''' it.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath)

        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)

    End Function

    ''' <summary>
    ''' Both the path and the charset are forwarded unchanged, so the charset values that are
    ''' accepted are decided by ASPX_Admin_Function.ReadText.
    ''' </summary>
    Public Function ReadText(ByRef Fileurl, ByRef Charset)

        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)

    End Function

    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    ''' <summary>
    ''' CreateDir and CreateFolder are separate members of the helper. Each page member forwards
    ''' only to the helper member with the same name.
    ''' </summary>
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    ''' <summary>
    ''' sPATH is ByRef here. If the helper rewrites the path argument, the caller sees the change.
    ''' </summary>
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function


    ''' <summary>
    ''' digits is forwarded unchanged, and the page applies no minimum or maximum to it.
    ''' </summary>
    Public Function rannumkey(ByRef digits)

        rannumkey = ASPX_Admin_Function.rannumkey(digits)

    End Function

    '格式化时间
    Public Function FormatDate(ByRef sTime, ByRef Types)

        ' Both arguments are forwarded by reference. The format produced for each Types value is
        ' decided in ASPX_Admin_Function.
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)

    End Function


    '截取标题
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)

        ' The string and the length are passed through. Any truncation rule, including how strlen
        ' of 0 is treated, belongs to the helper.
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)

    End Function


    '查看文件详细
    Public Function getFileInfo(ByRef FileName)

        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)

    End Function

    '查内目录
    Public Function getPathList(ByRef pathName)

        getPathList = ASPX_Admin_Function.getPathList(pathName)

    End Function

    '文件图标
    Public Function getFileIcons(ByRef Sytavex_Net_Str)

        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)

    End Function

    '占用空间
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)

        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)

    End Function

    '检查头条显示时间
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)

        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)

    End Function

    ''' <summary>
    ''' intLength is forwarded as given. The returned string comes straight from the helper.
    ''' </summary>
    Public Function randomStr(ByRef intLength)

        randomStr = ASPX_Admin_Function.randomStr(intLength)

    End Function

    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)

        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)

    End Function

    Public Function DeleteFiles(ByRef FilePath)

        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)

    End Function

    ''' <summary>
    ''' FilePath is passed by reference. The page returns the helper's answer without converting it
    ''' to Boolean.
    ''' </summary>
    Public Function FileExist(ByRef FilePath)

        FileExist = ASPX_Admin_Function.FileExist(FilePath)

    End Function

    Public Function DisI(ByRef b)

        DisI = ASPX_Admin_Function.DisI(b)

    End Function

    Public Function RD(ByVal sPath)

        RD = ASPX_Admin_Function.RD(sPath)

    End Function

    ''' <summary>
    ''' This is ByVal, unlike most members here, so the helper can never change the caller's sPath
    ''' variable.
    ''' </summary>
    Public Function Path(ByVal sPath)

        Path = ASPX_Admin_Function.Path(sPath)
    End Function

    Public Function bc(ByRef t, ByRef s)

        bc = ASPX_Admin_Function.bc(t, s)

    End Function

    Public Function getcode()

        getcode = ASPX_Admin_Function.getcode()
    End Function

    ''' <summary>
    ''' All four arguments go on in order: sender, recipient, title, content. Putting tomail and
    ''' title in the wrong order still compiles.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)

        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)

    End Function


    ''' <summary>
    ''' The level string is forwarded by reference. The permission decision is made entirely in
    ''' ASPX_Admin_Function.
    ''' </summary>
    Public Function PermitLevelIF(ByRef levelstr)

        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)

    End Function

    Public Function LoadHtmlStr(ByRef sPath)

        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)

    End Function


    Public Function ReadFile(ByRef filePath, ByRef CharSet)

        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)

    End Function

    ''' <summary>
    ''' The table name and where text are forwarded as given. The page does no quoting or checking
    ''' before the helper uses them.
    ''' </summary>
    Public Function showcount(ByRef datatable, ByRef wherestr)

        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)

    End Function

    '截取内容
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)

        ' Forwards the string with start, last and n in that order, and returns the helper's
        ' result.
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)

    End Function


    '添加0
    Public Function addzero(ByRef ID)

        ' ID is passed by reference. If the helper reassigns it, the caller's ID changes as well.
        addzero = ASPX_Admin_Function.addzero(ID)

    End Function

    '判断两个字符维数
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)

        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)

    End Function

    Public Function CopyFolders(ByRef fromfile, ByRef tofile)

        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)

    End Function

    Public Function SetArchiveBit(ByRef filepath)

        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)

    End Function


    Public Function ReplaceBadChar(ByRef strChar)

        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)

    End Function


    ''' <summary>
    ''' LShift, RShift and RotateLeft all go to ASPX_Inc_MD5, which is nested in
    ''' ASPX_Admin_Function. The page does no bit arithmetic itself.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)

        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)

    End Function

    Public Function RShift(ByRef lValue, ByRef iShiftBits)

        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)

    End Function

    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)

        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)

    End Function


    ''' <summary>
    ''' Both operands are forwarded by reference. The addition itself happens in ASPX_Inc_MD5.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX, ByRef lY)

        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)

    End Function


    Public Function md5_F(ByRef x, ByRef y, ByRef z)

        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)

    End Function

    Public Function md5_G(ByRef x, ByRef y, ByRef z)

        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)

    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)

        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)

    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)

        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)

    End Function

    Public Function ConvertToWordArray(ByRef sMessage)

        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)

    End Function

    Public Function WordToHex(ByRef lValue)

        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)

    End Function

    ''' <summary>
    ''' stype is forwarded unchanged. The values it accepts, and how each one changes the result,
    ''' are decided in ASPX_Inc_MD5.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)

        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)

    End Function

    ''' <summary>
    ''' This member and the check helpers down to TitleSignIcon take ByVal arguments and go to
    ''' ASPX_Admin_Function.ASPX_Inc_Function, so none of them can change the caller's variables.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)

        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)

    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)

        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)

    End Function

    Public Function MCheckRadio(ByVal sValue, ByVal cValue)

        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)

    End Function

    Public Function CheckSelect(ByVal sValue, ByVal cValue)

        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)

    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)

        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)

    End Function


    ''' <summary>
    ''' The three values go on in order: the value tested, then the result for a match, then the
    ''' result otherwise.
    ''' </summary>
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)

        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)

    End Function


    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)

        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)

    End Function

    Public Function TitleSignIcon(ByVal tValue)

        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)

    End Function


    ''' <summary>
    ''' sTime is ByRef, unlike the ByVal check helpers above. The day difference is computed in
    ''' ASPX_Inc_Function.
    ''' </summary>
    Public Function DiffDay(ByRef sTime)

        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)

    End Function


    '检查是否开启NEW标志
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)

        ' The time, the show flag and the day count are forwarded in that order. The rule for when
        ' the NEW mark applies is decided in ASPX_Inc_Function.
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)

    End Function

    Public Function MyState(ByRef s)

        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)

    End Function


    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg all take c and b by reference and return the helper's
    ''' result unchanged.
    ''' </summary>
    Public Function FilterBadWord(ByRef c, ByRef b)

        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)

    End Function

    Public Function StopBadWord(ByRef c, ByRef b)

        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)

    End Function

    Public Function StopReg(ByRef c, ByRef b)

        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)


    End Function

    ''' <summary>
    ''' The string is forwarded by reference. The encoding rules are decided entirely in
    ''' ASPX_Inc_Function.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)

        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)

    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)

        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)

    End Function

#End Region

#Region "_Inc_Base64"
    ''' <summary> 将对象Base64编码，返回编码后的字符串。
    ''' 
    ''' </summary>
    ''' <param name="asContents"></param>
    ''' <returns></returns>
    ''' <remarks></remarks>
    Public Function Base64Encode(ByVal asContents)
        ' This is ByVal, so the caller's value is never replaced. The encoding itself is done by
        ' the Base64 helper nested in ASPX_Admin_Function.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function


    ''' <summary>
    ''' 将对象解码，返回解码后的结果。解码前对象必须是Base64编码过的字符串
    ''' </summary>
    ''' <param name="asContents"></param>
    ''' <returns></returns>
    ''' <remarks>Base64Decode</remarks>
    Public Function Base64Decode(ByVal asContents)
        ' This is ByVal and forwards to the same nested Base64 helper as Base64Encode.
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
     
    End Function


    ''' <summary>
    ''' 获取字符串的unicode长度值并返回。
    ''' </summary>
    ''' <param name="asContents"></param>
    ''' <returns></returns>
    ''' <remarks>strUnicodeLen</remarks>
    Public Function strUnicodeLen(ByVal asContents)
        ' This is ByVal. The length rule is decided in ASPX_Inc_Base64.
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    ''' <summary>
    ''' 获取并返回字符串的Unicode 16个字节码。
    ''' </summary>
    ''' <param name="asContents"></param>
    ''' <returns></returns>
    ''' <remarks>strUnicode2Ansi</remarks>
    Public Function strUnicode2Ansi(ByVal asContents)

        ' This is ByVal like its neighbours, and the result is returned unchanged.
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)

    End Function

    ''' <summary>
    ''' 获取并返回字符串的unicode字符。
    ''' </summary>
    ''' <param name="asContents"></param>
    ''' <remarks>strAnsi2Unicode</remarks>
    Public Function strAnsi2Unicode(ByRef asContents)

        ' This is ByRef, unlike the other Base64 members. If the helper reassigns asContents, the
        ' caller's variable changes.
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)

    End Function
#End Region

#End Region

    '保存扩展类别: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除(连同子类); 名称不能为空; 保存后重新生成首页
    Public Sub Sytavex_Net_Page_Init()
        ' These three helpers are started before the request is read and before Conn is handed to
        ' the command. The config and language helpers are started only after the write succeeds.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' ClassName is trimmed, so a name made only of spaces becomes empty and fails the
        ' empty-name check. A missing ClassName field is Nothing, which Trim turns into an empty
        ' string.
        Dim Action = Request.QueryString("Action"), ClassName = Trim(Request.Form("ClassName"))
        ' A number outside the Int32 range, for example ID=3000000000, makes CInt throw an
        ' OverflowException before any database work starts.
        i = CInt(Val(Request.QueryString("ID")))
        ' This is a late-bound ADO Command created through COM. CreateObject throws if
        ' ADODB.Command is not registered on the server.
        Dim cmd = CreateObject("ADODB.Command")
        ' Whatever ASPX_Conn currently holds is attached through the Conn property.
        cmd.ActiveConnection = Conn
        ' Only the exact value Del deletes. Every other Action, including none at all, goes to the
        ' branch that requires a name.
        If Action = "Del" Then
            ' Removes the row and its direct children only, meaning rows whose ParentID equals i.
            ' Rows nested deeper keep their ParentID. Both placeholders need i: the first
            ' parameter is appended here and the second by the shared ID step after the If.
            cmd.CommandText = "delete from Sytavex_ExtClass where ID=? or ParentID=?"
            ' 3 and 1 are ADO's adInteger and adParamInput, and 4 is the byte size of the integer.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        Else
            ' Only the add and update path checks the name. The delete path runs with whatever
            ' ClassName was posted, or none.
            If ClassName = "" Then ReturnMsgBox("The name must not be empty.", "")
            ' IIf evaluates both strings, which is harmless here because both are constants. Any
            ' Action other than Del and Add, including Edit, a missing Action or an unknown word,
            ' selects the update. For example, ?ID=5 with no Action updates row 5.
            cmd.CommandText = IIf(Action = "Add", "insert into Sytavex_ExtClass (ClassName,ParentID,Orders) values (?,?,?)", "update Sytavex_ExtClass set ClassName=?,ParentID=?,Orders=? where ID=?")
            ' ADO binds ? placeholders by position, so name, parent and orders must be appended in
            ' the column order both statements share. 202 is adVarWChar, declared with a size of
            ' 50 characters.
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, ClassName))
            ' ParentID is parsed the same way as the ID: blank gives 0, 4.5 gives 4 and 5.5 gives
            ' 6, since CInt rounds halves to the even number.
            cmd.Parameters.Append(cmd.CreateParameter("parent", 3, 1, 4, CInt(Val(Request.Form("ParentID")))))
            ' Orders uses the same Val and CInt parsing, so a non-numeric sort value becomes 0.
            cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
        End If
        ' This step serves both the delete and the update. Add skips it because the insert has
        ' only three placeholders. For the update, i fills ID=?. For a delete it fills ParentID=?,
        ' so Action=Del&ID=9 binds (9, 9).
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        ' Runs the chosen statement. An error from the provider propagates and skips the helper
        ' starts, the home page rebuild and the message below.
        cmd.Execute()
        ' The settings and language helpers start only after the write, immediately before
        ' CreatHtmlIndex runs.
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' This goes two levels down, through ASPX_Admin_SysCode to its ASPX_Inc_Language member.
        ASPX_Admin_SysCode.ASPX_Inc_Language.Sytavex_Net_Page_Init()
        ' Rebuilds the home page after every add, update or delete that succeeds, through the
        ' pass-through to ASPX_Admin_SysCodeEncode.
        CreatHtmlIndex()
        ' The final message, with ExtClass.aspx as its target. It is reached only if nothing above
        ' threw.
        ReturnMsgBox("Saved; the home page was generated again.", "ExtClass.aspx")
    End Sub

End Class
