' Holds a page's site-wide settings and some helper functions. The constructor captures the
' current request's ASP.NET objects. SiteInfo copies the first row of SytaVex_Config into the
' public fields, using the host object's Conn. The file, text, character and domain helpers each
' hand off to a new _Admin_Function. Base64Decode goes through ASPX_Include_Base64, which exists
' only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. Flash_Host_Class_Object must
' therefore be set before either of those two calls.
Imports System.Web

Public Class _Include_Function
    ''' <summary>
    ''' Host object of the page: SiteInfo reads its Conn, and Flash_InitIncludeFiles passes it on,
    ''' so assign it before calling either.
    ''' </summary>
    Public Flash_Host_Class_Object
    Public SiteTitle
    Public SiteUrl
    Public ComName
    Public Address
    Public ZipCode
    Public Telephone
    Public Fax
    Public Email
    Public Keywords
    Public Descriptions
    Public IcpNumber
    Public SiteDetail
    Public SiteJs
    Public FlashMusic
    Public FlashSlideShow
    Public FlashLogo
    Public FlashVideoMain
    Public textBgColor
    Public menuOverColor
    Public menuOutColor
    Public btnOverColor
    Public btnOutColor
    Public menuBgColor
    Public menuMainOverColor
    Public menuMainOutColor
    Public htmlBgColor
    Public Copyright
    Dim Base64Temp
    Dim SiteOpenState
    Dim SiteCloseReasons
    Dim IsStaticPage
    Dim StopJs
    Dim StopCopy
    Dim StopMouse
    Dim StopF5
    Dim FlashColumnName
    Dim FlashSubClassName
    Dim TempPageConent
    Dim TempPageHeader
    Dim TempPageBottom
    Dim ColumnNameUrl
    Dim LoginUpdateUserOnLine
    Dim ConnectionCodeString
    Dim UseASPX_Include_Base64
    Dim UsePlatform_Coder_CNCode
    Dim UseASPX_Include_Inject
    Dim UseASPX_Include_Custom_Coder
    Dim UseASPX_Include_Security
    Dim NeedClearUp
    Dim EnableSessionState
    Dim SiteLanguage
    Dim SiteSkin
    Dim PageSize
    Dim UploadPath
    Dim UploadFileType
    Dim UploadFileSize
    Dim CacheTime
    Dim CookiesName
    Dim AdminPath
    Dim DataBasePath
    Dim DataBaseType
    ''' <summary>
    ''' Stays Nothing until Flash_InitIncludeFiles runs; Base64Decode needs it set.
    ''' </summary>
    Public ASPX_Include_Base64 As _Include_Base64
    '=====================================================================================
    '类默认初始化包含文件
    '=====================================================================================
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Base64 = New _Include_Base64()
        ' The host is handed over before the helper's own init call, so that init can already see
        ' it.
        ASPX_Include_Base64.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Base64.Flash_InitIncludeFiles()
    End Sub
    '=====================================================================================
    '类默认卸载包含文件
    '=====================================================================================
    Public Sub Flash_UnloadIncludeFiles()
        ' Calling this a second time, or before Flash_InitIncludeFiles, would hit a Nothing
        ' reference.
        ASPX_Include_Base64.Flash_UnloadIncludeFiles()
        ASPX_Include_Base64 = Nothing
    End Sub
    Private Response As System.Web.HttpResponse
    Private Request As System.Web.HttpRequest
    Private Application As System.Web.HttpApplicationState
    Private Server As System.Web.HttpServerUtility
    Private Session As System.Web.SessionState.HttpSessionState
    ''' <summary>
    ''' Must be constructed during a request, because HttpContext.Current is read here; Session may
    ''' be Nothing when the page has no session state.
    ''' </summary>
    Public Sub New()
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Application = HttpContext.Current.Application
        Server = HttpContext.Current.Server
        Session = HttpContext.Current.Session
    End Sub
    '读取网站设置(表 SytaVex_Config 的一行)到上面的公共变量, 经主页面的数据库连接 Conn
    Public Sub SiteInfo()
        Dim rs
        rs = CreateObject(Sytavex.Web._Inc_Const.CE_RS)
        ' ADO cursor and lock type 1 open the recordset read-only.
        rs.Open("select * from SytaVex_Config", Flash_Host_Class_Object.Conn, 1, 1)
        ' Only the first row is used; if the table is empty, every field keeps its earlier value,
        ' which is Nothing on a new object.
        If Not rs.EOF Then
            ' Appending "" turns a DBNull column into an empty string, so a null Fax gives "".
            SiteTitle = rs("SiteTitle") & "" : SiteUrl = rs("SiteUrl") & "" : ComName = rs("ComName") & ""
            Address = rs("Address") & "" : ZipCode = rs("ZipCode") & "" : Telephone = rs("Telephone") & ""
            Fax = rs("Fax") & "" : Email = rs("Email") & "" : Keywords = rs("Keywords") & ""
            Descriptions = rs("Descriptions") & "" : IcpNumber = rs("IcpNumber") & "" : SiteDetail = rs("SiteDetail") & ""
            SiteJs = rs("SiteJs") & "" : FlashMusic = rs("FlashMusic") & "" : FlashSlideShow = rs("FlashSlideShow") & ""
            FlashLogo = rs("FlashLogo") & "" : FlashVideoMain = rs("FlashVideoMain") & "" : textBgColor = rs("textBgColor") & ""
            menuOverColor = rs("menuOverColor") & "" : menuOutColor = rs("menuOutColor") & "" : btnOverColor = rs("btnOverColor") & ""
            btnOutColor = rs("btnOutColor") & "" : menuBgColor = rs("menuBgColor") & "" : menuMainOverColor = rs("menuMainOverColor") & ""
            menuMainOutColor = rs("menuMainOutColor") & "" : htmlBgColor = rs("htmlBgColor") & "" : Copyright = rs("Copyright") & ""
        End If
        rs.Close()
        rs = Nothing
    End Sub
    '字符串中是否有 ReplaceBadChar 要去掉的字符
    Public Function CheckBadChar(ByRef strChar)
        ' True only when ReplaceBadChar changes the text; comparing with strChar & "" makes a
        ' Nothing input compare as "".
        CheckBadChar = ReplaceBadChar(strChar) <> strChar & ""
    End Function
    '去掉可用于注入或脚本的字符(即 part 4 的 _Admin_Function.ReplaceBadChar)
    Public Function ReplaceBadChar(ByRef strChar)
        ' A new _Admin_Function is created on each call, so no state carries between helper calls.
        ReplaceBadChar = New Sytavex.Web._Admin_Function().ReplaceBadChar(strChar)
    End Function
    '文件存在返回 1, 否则 0 (路径相对站点)
    Public Function CheckFile(ByRef FilePath)
        CheckFile = New Sytavex.Web._Admin_Function().CheckFile(FilePath)
    End Function
    '读取文本文件(Charset 为空按 utf-8), 不存在时为空
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = New Sytavex.Web._Admin_Function().ReadText(Fileurl, Charset)
    End Function
    '域名授权验证(即 part 4 的 CheckSytavexDomain): 本站域名未授权时返回 "Unlicensed" 供页面显示, 已授权时为空
    Public Function CheckFlashDomain()
        CheckFlashDomain = New Sytavex.Web._Admin_Function().CheckSytavexDomain()
    End Function
    'Base64编码解码函数
    Public Function Base64Decode(ByVal asContents)
        ' Fails unless Flash_InitIncludeFiles has run and Flash_UnloadIncludeFiles has not.
        Base64Decode = ASPX_Include_Base64.Base64Decode(asContents)
    End Function
End Class
