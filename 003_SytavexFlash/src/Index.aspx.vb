' Renders the site's home page, which embeds a Flash movie chosen in the database. Page_Load
' records the page as the host object, builds the two include objects that receive it, and then
' runs Flash_Page_Init. Most public properties and functions here only forward to
' ASPX_Include_ConnSiteData or to objects reached through it, so they work only between
' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. Flash_Page_Init either sends the visitor to
' the installer when the database file is absent, or loads the site settings, reads the movie name
' and writes the whole HTML response itself before releasing the include objects.
Imports System
Imports ADODB
Imports System.Web.HttpContext
Imports System.text
Imports Scripting
Partial Public Class _Index
	Inherits System.Web.UI.Page
#Region "Flash Include Constdocument"
    ''' <summary>
    ''' Holds the page itself once Page_Load runs, and is handed to each include object before that
    ''' object's own Flash_InitIncludeFiles is called.
    ''' </summary>
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' Each include object gets the host reference before its own initialisation runs, and the
    ''' Const include is set up before the ConnSiteData one.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = new _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = new _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Unloads each include and then drops it. After this, Conn, the settings properties and the
    ''' Base64 helpers fail because ASPX_Include_ConnSiteData is Nothing. A second call would also
    ''' fail on the Nothing reference, which is why each path through Flash_Page_Init calls it
    ''' exactly once.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
    End Sub

    ''' <summary>
    ''' Flash_Host_Class_Object must be set before Flash_InitIncludeFiles, which copies it into the
    ''' include objects. If Flash_Page_Init throws, the unload at its end is skipped.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()

    End Sub
#End Region
    '定义支持Qianbo_Code_Class变量------------------------------------------------------------------------Start
    Public tempDomain
    ''' <summary>
    ''' Created in Flash_Page_Init from the CE_FSO name and used there only to test whether the
    ''' database file exists.
    ''' </summary>
    Public fso As Scripting.FileSystemObject
    Public SysRootDir
    Public Str_Soft_Version,SytavexConfig,IsDatabaseType,SiteDataAccess,DEF_SQLserver,DEF_SQLdatabase,DEF_SQLusername,DEF_SQLpassword
    Public SystemVersionType
    ''' <summary>
    ''' Both include objects are created in Flash_InitIncludeFiles and set to Nothing in
    ''' Flash_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Conn and ConnStr pass straight through to the ConnSiteData include. Flash_Page_Init uses
    ''' Conn as the connection for its recordset.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            Return ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property
    Public Property SiteTitle() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property
    Public Property SiteUrl() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property
    Public Property ComName() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property
    Public Property Address() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property
    Public Property ZipCode() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property
    Public Property Telephone() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property
    Public Property Fax() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property
    Public Property Email() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property
    Public Property Keywords() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property
    Public Property Descriptions() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property
    Public Property IcpNumber() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property
    Public Property SiteDetail() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property
    Public Property SiteJs() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property
    Public Property FlashMusic() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property
    Public Property FlashSlideShow() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property
    Public Property FlashLogo() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    Public Property FlashVideoMain() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property
    Public Property textBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Property menuOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Property menuOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Property btnOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Property btnOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    Public Property menuBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    Public Property menuMainOverColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    Public Property menuMainOutColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property
    Public Property htmlBgColor() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property
    Public Property Copyright() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property
        ''' <summary>
        ''' Flash_Page_Init calls this once per request, after the domain check and before any
        ''' settings property is read.
        ''' </summary>
        Public Sub SiteInfo()
         ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
     ''' <summary>
     ''' CheckBadChar, ReplaceBadChar, CheckFile and ReadText pass their arguments on as received
     ''' and return the function object's result. Of the forwarding functions here, this page itself
     ''' calls only CheckFlashDomain.
     ''' </summary>
     Public Function CheckBadChar(byRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
     Public Function ReplaceBadChar(byRef strChar)
        ReplaceBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReplaceBadChar(strChar)
    End Function
	''' <summary>
	''' Its result is stored in tempDomain. Flash_Page_Init treats any non-empty result as an
	''' unlicensed domain and prints it at the foot of the page.
	''' </summary>
	Public Function CheckFlashDomain()
		CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
	End Function
     Public Function CheckFile(byRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
     Public Function ReadText(byRef Fileurl, byRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    'Base64编码
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            Return ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
    ''' <summary>
    ''' The Base64 and Unicode/ANSI helpers reach the Base64 object two levels below the
    ''' ConnSiteData include, so they also need the includes to be loaded.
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
    Public Function strAnsi2Unicode(byRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    '网站首页: 数据库尚未建立时转到安装向导; 否则按网站设置嵌入 Flash 动画(文件名取自设置 FlashMovie, 动画的数据由
    'GoXML.aspx 提供), 标题、关键字、描述与颜色取自网站设置; 域名未授权时在页面底部注明
    Public Sub Flash_Page_Init()
        ' FlashMovie stays unassigned when the config table has no row. The later & "" turns that
        ' into an empty string, so the object tag gets an empty data attribute instead of failing.
        Dim rs, FlashMovie, FlashVars
        fso = CreateObject(_Include_Const.CE_FSO)
        ' The database path is resolved from the application root, and a missing file means the
        ' site is not installed yet. The includes are unloaded here because Exit Sub skips the
        ' unload at the end.
        If Not fso.FileExists(Server.MapPath("~/" & _Include_ConnSiteData.DB)) Then
            Flash_UnloadIncludeFiles()
            ' Passing False stops ASP.NET from ending the response with an abort. That is why Exit
            ' Sub is needed: without it the page would also write its HTML after the redirect.
            Response.Redirect("/Install.aspx", False)
            Exit Sub
        End If
        ' The domain check runs before SiteInfo, and its result is used only at the foot of the
        ' page.
        tempDomain = CheckFlashDomain()
        SiteInfo()
        rs = CreateObject(_Include_Const.CE_RS)
        ' Cursor type 1 and lock type 1 are ADO's adOpenKeyset and adLockReadOnly. Only the first
        ' row's FlashMovie value is read.
        rs.Open("select FlashMovie from SytaVex_Config", Conn, 1, 1)
        If Not rs.EOF Then FlashMovie = rs("FlashMovie") & ""
        ' The recordset is closed as soon as the single value has been copied out, before any
        ' output is written.
        rs.Close()
        ' Each value is URL-encoded on its own, so an ampersand inside a setting cannot start a
        ' new pair. For example, a title of "A&B" becomes title=A%26B. An unset setting still
        ' yields its key with an empty value, as in "music=". The xml entry points the movie at
        ' GoXML.aspx for its data.
        FlashVars = "xml=" & HttpUtility.UrlEncode("/GoXML.aspx") & "&title=" & HttpUtility.UrlEncode(SiteTitle & "") & "&logo=" & HttpUtility.UrlEncode(FlashLogo & "") & "&music=" & HttpUtility.UrlEncode(FlashMusic & "") & "&video=" & HttpUtility.UrlEncode(FlashVideoMain & "") _
            & "&textBgColor=" & HttpUtility.UrlEncode(textBgColor & "") & "&menuOverColor=" & HttpUtility.UrlEncode(menuOverColor & "") & "&menuOutColor=" & HttpUtility.UrlEncode(menuOutColor & "") & "&btnOverColor=" & HttpUtility.UrlEncode(btnOverColor & "") _
            & "&btnOutColor=" & HttpUtility.UrlEncode(btnOutColor & "") & "&menuBgColor=" & HttpUtility.UrlEncode(menuBgColor & "") & "&menuMainOverColor=" & HttpUtility.UrlEncode(menuMainOverColor & "") & "&menuMainOutColor=" & HttpUtility.UrlEncode(menuMainOutColor & "")
        ' Charsetutf8 is written into the head as it stands. The title, and every setting below,
        ' is HTML-encoded before it reaches the markup.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>" & Server.HtmlEncode(SiteTitle & "") & "</title>")
        Response.Write("<meta name=""keywords"" content=""" & Server.HtmlEncode(Keywords & "") & """ /><meta name=""description"" content=""" & Server.HtmlEncode(Descriptions & "") & """ /></head>")
        Response.Write("<body style=""margin:0;background-color:" & Server.HtmlEncode(htmlBgColor & "") & """>")
        ' The same movie name is used for the object's data attribute and its movie parameter, at
        ' full width and a fixed height of 600 pixels.
        Response.Write("<object id=""FlashMain"" type=""application/x-shockwave-flash"" data=""" & Server.HtmlEncode(FlashMovie & "") & """ width=""100%"" height=""600"">")
        ' FlashVars is HTML-encoded as a whole for the attribute. For example, "title=A%26B&logo="
        ' appears as "title=A%26B&amp;logo=" in the markup, and the browser decodes it back before
        ' the player reads it. A transparent wmode lets the body background colour show behind the
        ' movie.
        Response.Write("<param name=""movie"" value=""" & Server.HtmlEncode(FlashMovie & "") & """ /><param name=""FlashVars"" value=""" & Server.HtmlEncode(FlashVars) & """ /><param name=""wmode"" value=""transparent"" />")
        ' Content inside the object element is shown only when the browser cannot play the movie,
        ' so the title and SiteDetail act as the fallback text.
        Response.Write("<p>" & Server.HtmlEncode(SiteTitle & "") & ": this site needs the Flash player.</p><p>" & Server.HtmlEncode(SiteDetail & "") & "</p></object>")
        Response.Write("<div id=""copyright"">" & Server.HtmlEncode(Copyright & "") & " " & Server.HtmlEncode(IcpNumber & "") & "</div>")
        ' Adding & "" makes an unset tempDomain count as empty, so the notice appears only when
        ' the domain check returned text.
        If tempDomain & "" <> "" Then Response.Write("<div id=""licence"">" & Server.HtmlEncode(tempDomain & "") & ": this domain has no licence for this site.</div>")
        ' SiteJs is written as it stands, not HTML-encoded, so any markup or script it holds
        ' becomes part of the page before the closing tags.
        Response.Write(SiteJs & "</body></html>")
        ' The unload comes last because every settings property above reads through the include
        ' objects it releases.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
