' An administration page lists every row of the SytaVex_Block table as an HTML table with edit and
' delete links. On load, the page stores itself as the host object, creates three helper objects
' and hands each that host reference. It then runs the page routine, which writes the HTML
' straight to the response and releases the helpers at the end. Most members only forward to the
' connection helper or to the function and Base64 objects nested inside it. Those members
' therefore work only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls
Partial Public Class _System_BlockList
    Inherits System.Web.UI.Page
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host reference must be set before Flash_InitIncludeFiles, because that method copies
        ' it into each helper; if the two lines were swapped, every helper would receive Nothing.
        Me.Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        ' Flash_Page_Init produces the whole response and unloads the helpers itself, so nothing
        ' after this call may use the forwarding properties.
        Flash_Page_Init()
    End Sub

    ''' <summary>
    ''' These fields are declared without As, so each is an Object that stays Nothing until
    ''' assigned; within this page only Flash_Host_Class_Object is given a value.
    ''' </summary>
    Public Flash_Host_Class_Object '父对象
    Public SysRootDir '定义根路径
    Public Str_Soft_Version '定义版本号
    Public SytavexConfig '定义属性赋值的变量
    Public IsDatabaseType '定义属性赋值的变量
    Public SiteDataAccess  '定义数据库连接字符串
    Public DEF_SQLserver '定义数据库地址
    Public DEF_SQLdatabase '定义数据库名
    Public DEF_SQLusername '定义数据库用户名
    Public DEF_SQLpassword '定义数据库密码
    Public SystemVersionType  '系统版本（0未开通，1开通）
    Public CompanyAdminName  '定义属性赋值的变量
    Public CompanyAdminPurview  '定义属性赋值的变量
    Public CompanyLoginSystem  '定义属性赋值的变量
    Public CompanyAdminLoginCode  '定义属性赋值的变量
    Public CompanyAdminLoginIP  '定义属性赋值的变量
    Public EnableSiteManageCode '定义启用后台关键字验证的变量
    Public SiteManageCode  '定义属性赋值的变量

    ''' <summary>
    ''' The three helper references are Nothing until Flash_InitIncludeFiles runs and become Nothing
    ''' again after Flash_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Include_Const As [_Include_Const]
    Public ASPX_Include_ConnSiteData As [_Include_ConnSiteData]
    Public ASPX_System_CheckAdmin As [_System_CheckAdmin]

    ''' <summary>
    ''' Each helper is created, given the host reference and only then initialised, so its own
    ''' initialisation can already reach this page; the order is Const, then ConnSiteData, then
    ''' CheckAdmin.
    ''' </summary>
    Public Sub Flash_InitIncludeFiles()
        ASPX_Include_Const = New [_Include_Const]()
        ASPX_Include_Const.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()
        ASPX_Include_ConnSiteData = New [_Include_ConnSiteData]()
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
        ASPX_System_CheckAdmin = New [_System_CheckAdmin]()
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Unloading follows the same order as loading and clears each reference after its unload call.
    ''' Calling this twice, or before initialisation, therefore dereferences Nothing and throws.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub



    '定义属性赋值的变量-begin
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            ' This is a Shared constant holding the standard 64-character Base64 alphabet, where
            ' index 0 is A and index 63 is /. It is independent of the instance property
            ' sBASE_64_CHARACTERS, which reads the Base64 helper's own copy.
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    ''' <summary>
    ''' The getter and setter both go straight to the connection helper, so the page keeps no copy
    ''' of its own; the recordset query in Flash_Page_Init receives its connection through this
    ''' getter.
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
    ''' This reaches three levels down to the Base64 helper; assigning here changes that helper's
    ''' alphabet and leaves the Shared BASE_64_CHARACTERS constant untouched.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    '定义属性赋值的变量-end
    Public Sub SiteInfo()
        ' This passes the call through to the function object; any site values it loads can then
        ' be read through the forwarding properties above.
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
    ''' <summary>
    ''' The argument is passed ByRef and handed straight on, so if the helper's parameter is also
    ''' ByRef, changes it makes reach the caller's variable.
    ''' </summary>
    Public Function CheckBadChar(ByRef strChar) '过滤SQL危险字符
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    ''' <summary>
    ''' This returns exactly what the function object's domain check returns, with no handling added
    ''' here.
    ''' </summary>
    Public Function CheckFlashDomain() '检测域名是否允许使用该程序
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    Public Function CheckFile(ByRef FilePath)   '检测文件是否存在
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)  '读取文本文件
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' The five Base64 and Unicode forwarders have no access modifier, which makes them Public
    ''' class members in VB, and all of them call the Base64 helper nested in the function object.
    ''' </summary>
    Function Base64Encode(ByVal asContents) '进行 Base64 编码
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents) '进行 Base64 解码
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents) '获取Unicode字符串长度
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents) '将 Unicode 字符串转为 Ansi 字符串
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    Function strAnsi2Unicode(ByRef asContents) ' 将 Ansi 字符串转为 Unicode 字符串
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' Unlike CheckBadChar, this forwards to the admin-check helper rather than the function
    ''' object, so the two filters can behave differently.
    ''' </summary>
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
    '区块列表: 每个区块可修改、删除
    Public Sub Flash_Page_Init()
        Dim rs
        ' Both helpers' page routines run before anything is written, so any check they perform
        ' happens ahead of the HTML output.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' The charset markup comes from a shared constant on the constants class, so it is read
        ' without going through the instance helper.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Blocks</title></head><body><h3>Blocks</h3><p><a href=""/System/BlockEdit.aspx"">Add a block</a></p>")
        Response.Write("<table border=""1""><tr><th>ID</th><th>Name</th><th>Text</th><th></th></tr>")
        ' The recordset is created late-bound from the program identifier held in CE_RS, so its
        ' members are resolved only at run time.
        rs = CreateObject(_Include_Const.CE_RS)
        ' Ordering by ID makes the table list blocks in ascending ID order, and the page only
        ' reads the rows forward once.
        rs.Open("select * from SytaVex_Block order by ID", Conn, 1, 1)
        Do While Not rs.EOF
            ' Adding an empty string turns a Null BlockName or Content into empty text before
            ' HtmlEncode. Content is cut to 80 characters before encoding, so a 200-character text
            ' shows its first 80 and no encoded entity is split. The href uses &amp;, which the
            ' browser reads as a plain &. The delete link only navigates when the confirm box
            ' returns true.
            Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("BlockName") & "") & "</td><td>" & Server.HtmlEncode(Left(rs("Content") & "", 80)) & "</td><td><a href=""/System/BlockEdit.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""/System/BlockEdit.aspx?Result=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this block?');"">Delete</a></td></tr>")
            ' Without MoveNext the loop would never reach EOF and would write the first row
            ' forever.
            rs.MoveNext()
        Loop
        rs.Close()
        Response.Write("</table></body></html>")
        ' The helpers are released here at the end of the page routine, so after this returns
        ' every forwarding member dereferences Nothing.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
