' An administration page that, on load, builds three helper objects that all point back to this
' page as their host and initialises them in a fixed order. It then writes an HTML report with the
' database file's size, its last write time and the row count of each of fourteen named tables,
' and finally unloads the helpers. Most of the remaining members hold no state of their own. They
' forward reads, writes and calls to the helpers, mostly to the function helper nested inside the
' connection helper, so they work only while the helpers are loaded.
Partial Public Class _System_Admin_Data
Inherits System.Web.UI.Page

    ''' <summary>
    ''' Set to Me in Page_Load before any helper is created, then copied into each helper so every
    ''' helper refers to this page instance.
    ''' </summary>
    Public Flash_Host_Class_Object
    Public Flash_Action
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
    ''' These three references are Nothing until Flash_InitIncludeFiles runs and become Nothing
    ''' again after Flash_UnloadIncludeFiles, so every forwarding member below works only between
    ''' those two calls.
    ''' </summary>
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' Each helper receives the host before its own init is called, so the host is already set
    ''' while that helper initialises. The order is constants, then connection data, then the admin
    ''' helper.
    ''' </summary>
    Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New _Include_Const
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_Const.Flash_InitIncludeFiles()

        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        Call ASPX_System_CheckAdmin.Flash_InitIncludeFiles()

    End Sub
    '*************************************************
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing

        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

    ''' <summary>
    ''' Holds 65 characters: the 64-symbol Base64 alphabet followed by the padding '='. Nothing in
    ''' this class reads it; sBASE_64_CHARACTERS below returns the Base64 helper's own value
    ''' instead.
    ''' </summary>
    Public Const BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="

    ''' <summary>
    ''' The order matters: the host must be Me before init copies it into the helpers, and
    ''' Flash_Page_Init needs the loaded helpers because it both writes the page and unloads them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()
    End Sub

    ''' <summary>
    ''' Forwards to the connection helper. Flash_Page_Init calls Execute on the object this returns,
    ''' so the helper's init must already have set it.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.Conn = value
        End Set
    End Property

    Public Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ConnStr = value
        End Set
    End Property
    '********* Include_Function Class *********
    Public Property SiteTitle()
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = (value)
        End Set
    End Property

    Public Property SiteUrl()
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = (value)
        End Set
    End Property

    Public Property ComName()
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = (value)
        End Set
    End Property

    Public Property Address()
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = (value)
        End Set
    End Property

    Public Property ZipCode()
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = (value)
        End Set
    End Property

    Public Property Telephone()
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = (value)
        End Set
    End Property

    Public Property Fax()
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = (value)
        End Set
    End Property

    Public Property Email()
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = (value)
        End Set
    End Property

    Public Property Keywords()
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = (value)
        End Set
    End Property

    Public Property Descriptions()
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = (value)
        End Set
    End Property

    Public Property IcpNumber()
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = (value)
        End Set
    End Property

    Public Property SiteDetail()
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = (value)
        End Set
    End Property

    Public Property SiteJs()
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = (value)
        End Set
    End Property

    Public Property FlashMusic()
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = (value)
        End Set
    End Property

    Public Property FlashSlideShow()
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = (value)
        End Set
    End Property

    Public Property FlashLogo()
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = (value)
        End Set
    End Property

    Public Property FlashVideoMain()
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = (value)
        End Set
    End Property

    ''' <summary>
    ''' The colour properties follow the same two-level pass-through as the site properties above.
    ''' </summary>
    Public Property textBgColor()
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = (value)
        End Set
    End Property

    Public Property menuOverColor()
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = (value)
        End Set
    End Property

    Public Property menuOutColor()
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = (value)
        End Set
    End Property

    Public Property btnOverColor()
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = (value)
        End Set
    End Property

    Public Property btnOutColor()
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = (value)
        End Set
    End Property

    Public Property menuBgColor()
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = (value)
        End Set
    End Property

    Public Property menuMainOverColor()
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = (value)
        End Set
    End Property

    Public Property menuMainOutColor()
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = (value)
        End Set
    End Property

    Public Property htmlBgColor()
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = (value)
        End Set
    End Property

    Public Property Copyright()
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = (value)
        End Set
    End Property

    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    ''' <summary>
    ''' strChar is passed on ByRef, so whether the caller's variable changes depends on how the
    ''' function helper declares its parameter.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ''' <summary>
    ''' The Base64 and Unicode helpers sit three levels deep (connection helper, function helper,
    ''' Base64 helper), and every link must be loaded.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)

    End Function

    Public Function Base64Decode(asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' Reads and writes the Base64 helper's alphabet, not the constant declared in this class, so
    ''' setting it leaves BASE_64_CHARACTERS unchanged.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike CheckBadChar, which goes to the function helper, this call goes to the admin helper.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '数据页: 数据库文件及其大小, 各表的记录数
    Public Sub Flash_Page_Init()
        ' Declared without types, so rs, Table and FileName are Object and their members resolve
        ' late-bound at run time.
        Dim rs, Table, FileName
        ' Both helper page inits run before the first Response.Write, so any output or redirect
        ' they produce comes ahead of the report.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' DB and Charsetutf8 are accessed through the type name rather than an instance, so they
        ' are shared or constant members. "~/" makes MapPath resolve the file from the application
        ' root.
        FileName = Server.MapPath("~/" & _Include_ConnSiteData.DB)
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Data</title></head><body><h3>Data</h3>")
        ' Bytes are divided by 1024 and formatted to one decimal place, with grouping by the
        ' current culture. For example, 1,536,000 bytes gives 1500 and is shown as "1,500.0" in an
        ' English culture. FileInfo.Length throws FileNotFoundException if the file is absent.
        ' GetLastWriteTime returns local time, which is then converted to text with the default
        ' format.
        Response.Write("<p>Database: " & _Include_ConnSiteData.DB & ", " & FormatNumber(New System.IO.FileInfo(FileName).Length / 1024, 1) & " KB, changed " & System.IO.File.GetLastWriteTime(FileName) & "</p>")
        Response.Write("<table border=""1""><tr><th>Table</th><th>Rows</th></tr>")
        ' The table list is a fixed array of string literals, so each table name concatenated into
        ' the SQL comes only from this array. Adding a table to the report means adding its name
        ' here.
        For Each Table In New String() {"FlashCompanyAdmin", "SytaVex_ManageLog", "SytaVex_Config", "SytaVex_Message", "SytaVex_About", "SytaVex_News", "SytaVex_NewsSort", "SytaVex_Image", "SytaVex_ImageSort", "SytaVex_Video", "SytaVex_VideoSort", "SytaVex_Block", "SytaVex_FlashNav", "SytaVex_Rotation"}
            ' count(*) with the alias Rows always returns exactly one row, even for an empty table
            ' (value 0), so rs("Rows") can be read without checking for end of file.
            rs = Conn.Execute("select count(*) as Rows from " & Table)
            ' Each count cell gets an id equal to its table name, so each table's cell can be
            ' located by that name in the generated page.
            Response.Write("<tr><td>" & Table & "</td><td id=""" & Table & """>" & rs("Rows") & "</td></tr>")
            ' Closing the recordset on every pass releases it before the next Execute reuses rs
            ' for the following table.
            rs.Close()
        Next
        Response.Write("</table></body></html>")
        ' This runs only if every step above succeeds; an exception in the loop leaves the helpers
        ' loaded because there is no Try/Finally. After this call, Conn and all the forwarding
        ' members throw.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
