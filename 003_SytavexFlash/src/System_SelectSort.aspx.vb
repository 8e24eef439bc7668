''' <summary>
''' PageName: System_SelectSort
''' </summary>
Partial Public Class _System_SelectSort
Inherits System.Web.UI.Page
''' <summary>
''' Set to the page by Page_Load and passed to every helper, so it must be assigned before
''' Flash_InitIncludeFiles runs.
''' </summary>
Public Flash_Host_Class_Object As Object
''' <summary>
''' Holds the HTML list items that SortPicks builds from the recordset. An empty value adds the "no
''' sorts yet" message to the page.
''' </summary>
Public Result As Object
''' <summary>
''' Comes from the request. Once the check in Flash_Page_Init passes, it is News, Image or Video,
''' and it is spliced into the table name.
''' </summary>
Public Datafrom As Object
Public SysRootDir As Object
Public Str_Soft_Version As Object
Public SytavexConfig As Object
Public IsDatabaseType As Object
Public SiteDataAccess As Object
Public DEF_SQLserver As Object
Public DEF_SQLdatabase As Object
Public DEF_SQLusername As Object
Public DEF_SQLpassword As Object
Public SystemVersionType As Object
Public CompanyAdminName As Object
Public CompanyAdminPurview As Object
Public CompanyLoginSystem As Object
Public CompanyAdminLoginCode As Object
Public CompanyAdminLoginIP As Object
Public EnableSiteManageCode As Object
Public SiteManageCode As Object
''' <summary>
''' The helper objects exist only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. Every
''' forwarding property and function below reads through them, so none of them can be used outside
''' that window.
''' </summary>
Public ASPX_Include_Const As Sytavex.Flash._Include_Const
Public ASPX_Include_ConnSiteData As Sytavex.Flash._Include_ConnSiteData
Public ASPX_System_CheckAdmin As Sytavex.Flash._System_CheckAdmin

    ''' <summary>
    ''' Creates each helper, passes it the host reference, and then runs that helper's own
    ''' initialization. The order is constants, then site data, then admin check.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
    ASPX_Include_Const = New Sytavex.Flash._Include_Const()
    ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_Const.Flash_InitIncludeFiles()
    ASPX_Include_ConnSiteData = New Sytavex.Flash._Include_ConnSiteData()
    ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
    ASPX_System_CheckAdmin = New Sytavex.Flash._System_CheckAdmin()
    ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Each helper runs its own unload before its field is cleared. All three must still be set, so
    ''' this pairs with exactly one earlier Flash_InitIncludeFiles.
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
        ''' Page_Load does not unload the helpers itself. Flash_Page_Init does that, both before the
        ''' message box on a bad Datafrom and at the end of the normal path.
        ''' </summary>
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        If True Then
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
        End If
    End Sub

    ''' <summary>
    ''' Shared, so it needs no page instance. Each read returns the same 65-character string: the 64
    ''' Base64 symbols followed by the padding character "=".
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
        End Get
    End Property

    ''' <summary>
    ''' Conn and ConnStr read and write the site-data helper's own properties. Setting a value here
    ''' changes the connection that helper, and the recordset opened in Flash_Page_Init, will use.
    ''' </summary>
    Public Property Conn As Object
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property

    Public Property ConnStr As Object
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property

    ''' <summary>
    ''' This property and the site settings that follow reach the function helper owned by the
    ''' site-data helper. Each get or set goes through two levels of objects, so
    ''' ASPX_Include_ConnSiteData and its ASPX_Include_Function must both be loaded.
    ''' </summary>
    Public Property SiteTitle As Object
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
        End Set
    End Property

    Public Property SiteUrl As Object
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
        End Set
    End Property

    Public Property ComName As Object
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
        End Set
    End Property

    Public Property Address As Object
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
        End Set
    End Property

    Public Property ZipCode As Object
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
        End Set
    End Property

    Public Property Telephone As Object
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
        End Set
    End Property

    Public Property Fax As Object
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
        End Set
    End Property

    Public Property Email As Object
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
        End Set
    End Property

    Public Property Keywords As Object
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
        End Set
    End Property

    Public Property Descriptions As Object
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
        End Set
    End Property

    Public Property IcpNumber As Object
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
        End Set
    End Property

    Public Property SiteDetail As Object
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
        End Set
    End Property

    Public Property SiteJs As Object
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
        End Set
    End Property

    Public Property FlashMusic As Object
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
        End Set
    End Property

    Public Property FlashSlideShow As Object
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
        End Set
    End Property

    Public Property FlashLogo As Object
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
        End Set
    End Property

    Public Property FlashVideoMain As Object
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
        End Set
    End Property

    ''' <summary>
    ''' The colour settings follow the same two-level forwarding as the site text settings above,
    ''' with one property per stored value.
    ''' </summary>
    Public Property textBgColor As Object
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
        End Set
    End Property

    Public Property menuOverColor As Object
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
        End Set
    End Property

    Public Property menuOutColor As Object
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
        End Set
    End Property

    Public Property btnOverColor As Object
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
        End Set
    End Property

    Public Property btnOutColor As Object
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
        End Set
    End Property

    Public Property menuBgColor As Object
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
        End Set
    End Property

    Public Property menuMainOverColor As Object
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
        End Set
    End Property

    Public Property menuMainOutColor As Object
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
        End Set
    End Property

    Public Property htmlBgColor As Object
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
        End Set
    End Property

    Public Property Copyright As Object
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
        End Set
    End Property

    ''' <summary>
    ''' Goes one level deeper than the other properties, to the Base64 helper inside the function
    ''' helper, so three objects must be present for it to work.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    ''' <summary>
    ''' Forwards to the function helper, as do the three checks and ReadText that follow. Arguments
    ''' declared ByRef here are passed on as ByRef, so any change the helper makes to them reaches
    ''' this method's caller.
    ''' </summary>
    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    Public Function CheckBadChar(ByRef strChar As Object) As Object
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain() As Object
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath As Object) As Object
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl As Object, ByRef Charset As Object) As Object
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' The Base64 and string-conversion functions forward to the Base64 helper. Base64Encode,
    ''' Base64Decode, strUnicodeLen and strUnicode2Ansi take their argument ByVal, while
    ''' strAnsi2Unicode takes it ByRef.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents As Object) As Object
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents As Object) As Object
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents As Object) As Object
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents As Object) As Object
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents As Object) As Object
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' The only forwarding member that goes to the admin-check helper rather than through the
    ''' site-data chain.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '选择分类(新开窗口): Datafrom 为 News、Image 或 Video, 列出该类的分类树; 点一个分类即把编号和名称填回打开它的表单的 SortID、SortName
    Public Sub Flash_Page_Init()
        Dim rs
        ASPX_Include_Const.Flash_Page_Init()
        ' The admin check runs before the request is read or the database is queried.
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending "" turns a missing parameter into an empty string, which then fails the check
        ' below.
        Datafrom = Request("Datafrom") & ""
        ' Only these three values pass, because Datafrom becomes part of a table name in the query
        ' below.
        If Datafrom <> "News" And Datafrom <> "Image" And Datafrom <> "Video" Then
            Flash_UnloadIncludeFiles()
            Call New Sytavex.Web._Function().ReturnMsgBox("There are no such sorts.", "")
        End If
        rs = CreateObject(_Include_Const.CE_RS)
        ' Builds the table name from Datafrom; for example, Image gives SytaVex_ImageSort. The
        ' rows reach SortPicks ordered by SortPath and carry ID, SortName and SortPath.
        rs.Open("select ID,SortName,SortPath from SytaVex_" & Datafrom & "Sort order by SortPath", Conn, 1, 1)
        Result = ASPX_System_CheckAdmin.SortPicks(rs)
        ' LCase sets the heading, so Video gives "Pick a video sort". When Result is empty, the
        ' list is left empty and the "no sorts yet" paragraph is added after it.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Pick a sort</title></head><body><h3>Pick a " & LCase(Datafrom) & " sort</h3><ul>" & Result & "</ul>" & IIf(Result = "", "<p>There are no sorts yet.</p>", "") & "</body></html>")
        ' Unloading comes after the write because Result is already built and Conn is no longer
        ' needed.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
