' Renders the back-office login log as an HTML table, listing every row of SytaVex_ManageLog with
' the highest ID first. On page load the page stores itself in Flash_Host_Class_Object and builds
' three helper objects. Each helper receives that reference and then runs its own initialization.
' Flash_Page_Init then writes the page and releases the helpers. Most other members forward to
' those helpers, chiefly to the function object inside ASPX_Include_ConnSiteData, so they work
' only while the helpers exist, between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
Imports System
Imports System.web.HttpContext
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb

Partial Public Class _System_ManageLog : Inherits System.Web.UI.Page
    ''' <summary>
    ''' Late-bound reference to the hosting page. Page_Load sets it to Me, and it must be set before
    ''' Flash_InitIncludeFiles, which copies it into each helper.
    ''' </summary>
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' Nothing in this file's code reads or assigns these untyped public fields. As Object members
    ''' they hold Nothing until something else sets them.
    ''' </summary>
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
    ''' The helpers exist only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. Outside
    ''' that window they are Nothing, and every forwarding member below throws a
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Creates each helper in a fixed order: constants, then site data and connection, then admin
    ''' check. The host reference is assigned before each helper's own init call, so it is already
    ''' in place when that init runs.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Releases the helpers in the order they were created, calling each one's unload before
    ''' dropping the reference. Calling this twice, or before init, fails at the first reference
    ''' that is Nothing.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

	''' <summary>
	''' Order matters here: host reference first, then helpers, then rendering. Flash_Page_Init
	''' unloads the helpers itself, so no later page event can use the forwarding members.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
		Flash_Host_Class_Object = Me
		Flash_InitIncludeFiles()
		Call Flash_Page_Init()
	End Sub

    ''' <summary>
    ''' Because it is Shared, it returns the same fixed string without needing any helper. It is
    ''' separate from sBASE_64_CHARACTERS, which reads and writes the value held by the Base64
    ''' helper.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return "234567ZV8WXY9ABCDabcth0Fdefgh1i2jklYZmnRSZ3opqr45DsEFGuvswxHIJKLMzNPQTUOy"
        End Get
    End Property

    ''' <summary>
    ''' The getter uses the VB idiom of assigning to the property name as the return value.
    ''' Flash_Page_Init opens its recordset on this connection.
    ''' </summary>
    Public Property Conn
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property
    Public Property ConnStr
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' This and the site settings after it are pass-throughs to the function helper inside
    ''' ASPX_Include_ConnSiteData. The page keeps no copy, so setting one here changes the value
    ''' that helper holds.
    ''' </summary>
    Public Property SiteTitle
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property
    Public Property SiteUrl
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property
    Public Property ComName
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property
    Public Property Address
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property
    Public Property ZipCode
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property
    Public Property Telephone
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property
    Public Property Fax
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property
    Public Property Email
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property
    Public Property Keywords
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property
    Public Property Descriptions
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property
    Public Property IcpNumber
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property
	Public Property SiteDetail
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property
    Public Property SiteJs
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property
    Public Property FlashMusic
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property
    Public Property FlashSlideShow
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property
    Public Property FlashLogo
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property
    Public Property FlashVideoMain
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property
    Public Property textBgColor
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property
    Public Property menuOverColor
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property
    Public Property menuOutColor
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property
    Public Property btnOverColor
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property
    Public Property btnOutColor
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property
    Public Property menuBgColor
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property
    Public Property menuMainOverColor
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property
    Public Property menuMainOutColor
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property
    Public Property htmlBgColor
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property
    Public Property Copyright
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property

	''' <summary>
	''' Reaches two levels down to the Base64 helper. Setting it replaces the value stored on that
	''' helper rather than on this page.
	''' </summary>
	Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' Runs the function helper's SiteInfo; nothing in this file calls it.
    ''' </summary>
    Public Sub SiteInfo()
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' The ByRef argument is passed straight to the helper. If the helper's parameter is also ByRef
    ''' and it reassigns the argument, the caller's variable changes too.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    ''' <summary>
    ''' Same ByRef pass-through as CheckBadChar, so the caller's FilePath variable can be changed by
    ''' the helper.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' The Base64 and Unicode/ANSI wrappers go through
    ''' ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64, so every link of that
    ''' chain must be set.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

	Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

	Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    ''' <summary>
    ''' Unlike its ByVal neighbours, this one takes its argument ByRef and hands it on as a
    ''' variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' Unlike the other wrappers, this one forwards to the admin-check helper, not to the function
    ''' helper.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '登录日志: 每次后台登录的时间、管理员、IP 与浏览器, 新的在前
    Public Sub Flash_Page_Init()
        Dim rs
        ' Both helpers' page-init steps run before the query and before any HTML is written to the
        ' response.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' CreateObject late-binds a COM object by the name held in _Include_Const.CE_RS. Its
        ' members are resolved at run time, so a misspelled member fails only when that line is
        ' reached.
        rs = CreateObject(_Include_Const.CE_RS)
        ' ORDER BY ID DESC puts the highest ID first. In the ADO Recordset.Open signature, the two
        ' 1 arguments are cursor type and lock type, meaning keyset and read-only, and the loop
        ' below only reads.
        rs.Open("select * from SytaVex_ManageLog order by ID desc", Conn, 1, 1)
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Login log</title></head><body><h3>Login log</h3>")
        Response.Write("<table border=""1""><tr><th>Time</th><th>Name</th><th>IP</th><th>Browser</th></tr>")
        ' On an empty table EOF is true at once, so only the header row and the closing tags are
        ' written.
        Do While Not rs.EOF
            ' Appending an empty string turns each encoded field into a string for
            ' Server.HtmlEncode. LoginTime is written as the field converts to text when
            ' concatenated.
            Response.Write("<tr><td>" & rs("LoginTime") & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & Server.HtmlEncode(rs("LoginIP") & "") & "</td><td>" & Server.HtmlEncode(rs("LoginSoft") & "") & "</td></tr>")
            ' MoveNext must stay inside the loop; without it EOF never changes and the loop never
            ' ends.
            rs.MoveNext()
        Loop
        ' The recordset is closed before the helpers are unloaded, while the connection it was
        ' opened on is still held by ASPX_Include_ConnSiteData.
        rs.Close()
        Response.Write("</table></body></html>")
        ' Unloading here rather than in a later page event releases the helpers right after
        ' rendering. As a result, Conn and every forwarding member are unusable from this point
        ' on.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
