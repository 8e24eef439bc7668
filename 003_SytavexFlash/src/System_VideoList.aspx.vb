' Builds an admin list of videos from the database, filtered by a keyword and a sort category.
' Page_Load makes the page its own host object. Flash_InitIncludeFiles then creates three helper
' objects and hands each that host before it initialises. Flash_Page_Init reads the request,
' writes the search form and result table straight to the response, and finally tears the helpers
' down. Every instance property and wrapper function keeps no state of its own and passes through
' to one of those helpers, so they work only between initialisation and unloading.
Option Explicit On
Option Strict On
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class _System_VideoList
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Shared, so it can be read without a page instance or any helper; each read returns the same
    ''' 64-character string. Nothing shown links it to sBASE_64_CHARACTERS further down.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property

    ''' <summary>
    ''' These fields are typed Object, so under Option Strict each use as text needs an explicit
    ''' conversion, as Flash_Page_Init does with Keyword and SortPath. Page_Load sets
    ''' Flash_Host_Class_Object to the page, and Flash_InitIncludeFiles copies it into each helper.
    ''' </summary>
    Public Flash_Host_Class_Object As Object, Result As Object, Keyword As Object, SortID As Object, SortPath As Object
    Public SysRootDir As Object, Str_Soft_Version As Object, SytavexConfig As Object, IsDatabaseType As Object, SiteDataAccess As Object
    Public DEF_SQLserver As Object, DEF_SQLdatabase As Object, DEF_SQLusername As Object, DEF_SQLpassword As Object
    Public SystemVersionType As Object, CompanyAdminName As Object, CompanyAdminPurview As Object, CompanyLoginSystem As Object
    Public CompanyAdminLoginCode As Object, CompanyAdminLoginIP As Object, EnableSiteManageCode As Object, SiteManageCode As Object
    ''' <summary>
    ''' The three helpers are Nothing until Flash_InitIncludeFiles runs and again after
    ''' Flash_UnloadIncludeFiles. Any forwarding member used outside that window raises a
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const                   'Model
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData           'Model
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Conn and ConnStr live on the ConnSiteData helper, and setting them here changes that helper
    ''' directly. Query below runs through the same helper.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property

    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property

    Public Property SiteTitle() As Object
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property

    Public Property SiteUrl() As Object
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property

    Public Property ComName() As Object
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property

    Public Property Address() As Object
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property

    Public Property ZipCode() As Object
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property

    Public Property Telephone() As Object
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property

    Public Property Fax() As Object
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property

    Public Property Email() As Object
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property

    Public Property Keywords() As Object
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property

    Public Property Descriptions() As Object
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property

    Public Property IcpNumber() As Object
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property

    Public Property SiteDetail() As Object
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property

    Public Property SiteJs() As Object
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property

    Public Property FlashMusic() As Object
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property

    Public Property FlashSlideShow() As Object
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property

    Public Property FlashLogo() As Object
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property

    Public Property FlashVideoMain() As Object
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property

    Public Property textBgColor() As Object
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property

    Public Property menuOverColor() As Object
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property

    Public Property menuOutColor() As Object
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property

    Public Property btnOverColor() As Object
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property

    Public Property btnOutColor() As Object
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property

    Public Property menuBgColor() As Object
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property

    Public Property menuMainOverColor() As Object
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property

    Public Property menuMainOutColor() As Object
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property

    Public Property htmlBgColor() As Object
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property

    Public Property Copyright() As Object
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property

    ''' <summary>
    ''' Goes one level deeper, to the Base64 helper inside the function object.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' The wrappers from here down pass their arguments on unchanged. ByRef parameters stay ByRef,
    ''' so a callee that also takes the argument ByRef and reassigns it changes the caller's
    ''' variable.
    ''' </summary>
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
    ''' Unlike the other wrappers, this one goes to the CheckAdmin helper rather than the function
    ''' helper.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar As Object) As Object
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' Each helper receives the host object before its own Flash_InitIncludeFiles runs, so the host
    ''' is already set while it initialises. The helpers are created in the order Const,
    ''' ConnSiteData, CheckAdmin.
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

    Public Sub Flash_UnloadIncludeFiles()
        ' Releases the helpers in the order they were created, calling each one's unload before
        ' dropping the reference. If initialisation stopped part-way, a helper is still Nothing
        ' here and the call throws.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must come before Flash_InitIncludeFiles, which copies this field into the helpers;
        ' setting it afterwards would leave them holding Nothing.
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()
    End Sub

    '视频列表: 按关键字(名称)及分类(含下级分类)筛选, 每条可修改、删除; 本文件为 Option Strict On, 记录集按 ADODB 的类型取用
    Public Sub Flash_Page_Init()
        ' Options receives the ready-made option tags for the sort dropdown.
        Dim rs As ADODB.Recordset, Options As String
        ' The Const and CheckAdmin helpers run their page steps before any request value is read
        ' or any output is written.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending "" turns a missing parameter (Nothing) into "". An absent or blank Keyword
        ' therefore yields "", which turns off the name filter in the query.
        Keyword = Trim(Request("Keyword") & "")
        ' Val reads the leading number and ignores the rest. For example, "12abc" gives 12, while
        ' "abc" or a missing value gives 0, which matches the value of the "(all)" option.
        SortID = Val(Request("SortID") & "")
        ' Reset before SortOptions. The query filters by sort only if SortPath is non-empty when
        ' it runs; left empty, every sort is listed.
        SortPath = ""
        ' SortOptions receives the sort table name, its name column, the chosen ID and SortPath.
        ' Its result goes into the select below without encoding, so it must already be markup.
        Options = CStr(ASPX_Include_ConnSiteData.SortOptions("SytaVex_VideoSort", "SortName", SortID, SortPath))
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Videos</title></head><body><h3>Videos</h3>")
        ' The form submits by GET to this same page, so Keyword and SortID come back in the query
        ' string, where Request finds them. The Keyword box is HTML-encoded, so quotes typed into
        ' it cannot end the value attribute.
        Response.Write("<form method=""get"" action=""/System/VideoList.aspx"">Word: <input type=""text"" name=""Keyword"" value=""" & Server.HtmlEncode(CStr(Keyword)) & """ /> Sort: <select name=""SortID""><option value=""0"">(all)</option>" & Options & "</select> <input type=""submit"" value=""Find"" /> <a href=""/System/VideoEdit.aspx"">Add a video</a></form>")
        Response.Write("<table border=""1""><tr><th>ID</th><th>Title</th><th>Sort</th><th>Added</th><th></th></tr>")
        ' The ? marks are filled in order with Keyword, "%"+Keyword+"%", SortPath and
        ' SortPath+"%". With Keyword "cat", a name must contain "cat"; with Keyword "", the first
        ' test is true and names are not filtered. A SortPath of "P" matches every video whose
        ' path begins with "P", which takes in its sub-sorts. The left join keeps videos that have
        ' no matching sort, and rows come highest ID first.
        rs = Query("select n.ID,n.VideoName,n.AddTime,s.SortName from SytaVex_Video n left join SytaVex_VideoSort s on n.SortID=s.ID where (?='' or n.VideoName like ?) and (?='' or n.SortPath like ?) order by n.ID desc", Keyword, "%" & CStr(Keyword) & "%", SortPath, CStr(SortPath) & "%")
        Do While Not CBool(rs.EOF)
            ' A video with no matching sort gives DBNull for SortName, which Convert.ToString
            ' turns into "", leaving the cell empty. Name and sort are HTML-encoded. The &amp; in
            ' the delete link decodes to & in the browser, and the confirm prompt cancels the
            ' navigation when it returns false.
            Response.Write("<tr><td>" & Convert.ToString(rs("ID")) & "</td><td>" & Server.HtmlEncode(Convert.ToString(rs("VideoName"))) & "</td><td>" & Server.HtmlEncode(Convert.ToString(rs("SortName"))) & "</td><td>" & Convert.ToString(rs("AddTime")) & "</td><td><a href=""/System/VideoEdit.aspx?ID=" & Convert.ToString(rs("ID")) & """>Edit</a> <a href=""/System/VideoEdit.aspx?Result=Del&amp;ID=" & Convert.ToString(rs("ID")) & """ onclick=""return confirm('Delete this video?');"">Delete</a></td></tr>")
            ' Without MoveNext the loop would never reach EOF.
            rs.MoveNext()
        Loop
        ' Closes the recordset before the helpers, including the one that holds the connection,
        ' are unloaded below.
        rs.Close()
        Response.Write("</table></body></html>")
        ' Tears down the helpers created in Page_Load once the whole page has been written.
        Flash_UnloadIncludeFiles()
    End Sub
    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Private Function Query(ByVal Text As String, ByVal ParamArray Values() As Object) As ADODB.Recordset
        ' ParamArray gathers the trailing arguments into Values, which is passed on as a single
        ' array. CType raises InvalidCastException if the helper returns anything other than an
        ' ADODB.Recordset.
        Return CType(ASPX_Include_ConnSiteData.Query(Text, Values), ADODB.Recordset)
    End Function

End Class
