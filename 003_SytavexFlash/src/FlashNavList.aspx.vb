' Renders an HTML table of the navigation items in SytaVex_FlashNav, nesting each item's children
' directly under it. Page_Load makes the page its own host object, builds three helper objects,
' then runs Flash_Page_Init, which writes the page, walks the item tree recursively through
' WriteNavItems and unloads the helpers at the end. Conn, ConnStr, the site-setting properties and
' the text and Base64 functions hold no state of their own. They forward to the
' ASPX_Include_ConnSiteData helper or to objects it owns, so they work only between
' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. The call order is therefore fixed: set the
' host object, initialise the helpers, then use the properties, then unload.
Imports System.Web
Imports System.Web.SessionState
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.HtmlControls
Imports System.Data.OleDb
Partial Public Class _System_FlashNavList
    Inherits System.Web.UI.Page

    '运行环境 需要的变量
    Public Flash_Host_Class_Object, Flash_Action, SysRootDir, Str_Soft_Version, SytavexConfig, IsDatabaseType, SiteDataAccess
    Public DEF_SQLserver, DEF_SQLdatabase, DEF_SQLusername, DEF_SQLpassword
    Public SystemVersionType
    Public CompanyAdminName, CompanyAdminPurview, CompanyLoginSystem, CompanyAdminLoginCode, CompanyAdminLoginIP
    Public EnableSiteManageCode, SiteManageCode

    '包含文件初始化
    Public sub Flash_InitIncludeFiles()
	    '调用包含文件 _Include_Const
	    ASPX_Include_Const = new _Include_Const
        ' The host is copied into the helper before the helper's own init runs, so that init
        ' already sees this page. This is why Page_Load must assign Flash_Host_Class_Object before
        ' calling this sub; otherwise the helper would receive Nothing.
        ASPX_Include_Const.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        Call ASPX_Include_Const.Flash_InitIncludeFiles()
	    
	    '调用包含文件 _Include_ConnSiteData
	    ASPX_Include_ConnSiteData = new _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ' This helper is the object behind Conn, ConnStr, every site-setting property and the
        ' Base64 functions. Until this line has run, any of them throws a NullReferenceException.
        Call ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
	    
	    '调用包含文件 _System_CheckAdmin
	    ASPX_System_CheckAdmin = new _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Me.Flash_Host_Class_Object
        ' This helper is created last here. Its Flash_Page_Init is also called after the Const
        ' helper's in Flash_Page_Init.
        Call ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
        
        
    End Sub
    
    '卸载包含文件
    Public Sub Flash_UnloadIncludeFiles()
        ' Each helper unloads first and then its handle is cleared. After this, every forwarding
        ' property and function fails, so nothing may use Conn or the site properties once
        ' Flash_Page_Init has called this sub.
        Call ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        Call ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        Call ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
	    

    End Sub

    ''' <summary>
    ''' The order is fixed: the host object is set, then the helpers are created, then the page is
    ''' rendered, which also unloads them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must come first because Flash_InitIncludeFiles copies this value into each helper.
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub

    '包含文件的句柄
    Public ASPX_Include_Const as _Include_Const
    Public ASPX_Include_ConnSiteData as _Include_ConnSiteData
    Public ASPX_System_CheckAdmin as _System_CheckAdmin
	''' <summary>
	''' This constant is separate from the sBASE_64_CHARACTERS property, which reads the Base64
	''' helper's value. Nothing in this class links the two.
	''' </summary>
	Public Const BASE_64_CHARACTERS = "sytavex"

    ''' <summary>
    ''' The property is declared without a type, so it yields Object. WriteNavItems passes it
    ''' straight to an ADO Command as its ActiveConnection.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property

    Public Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property

    ''' <summary>
    ''' From here down, each getter reads the function helper's current value on every call and each
    ''' setter writes to it. The page keeps no copy, so values change as soon as the helper's do.
    ''' </summary>
    Public Property SiteTitle()
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property

    Public Property SiteUrl()
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property

    Public Property ComName()
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property

    Public Property Address()
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property

    Public Property ZipCode()
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property

    Public Property Telephone()
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property

    Public Property Fax()
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property

    Public Property Email()
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property

    Public Property Keywords()
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property

    Public Property Descriptions()
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property

    Public Property IcpNumber()
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property

    Public Property SiteDetail()
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property

    Public Property SiteJs()
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property

    Public Property FlashMusic()
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property

    Public Property FlashSlideShow()
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property

    '网站Logo
    Public Property FlashLogo()
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    '网站动画的地址
    Public Property FlashVideoMain()
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property

    Public Property textBgColor()
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Property menuOverColor()
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Property menuOutColor()
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Property btnOverColor()
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Property btnOutColor()
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    '菜单条背景颜色
    Public Property menuBgColor()
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    '主菜单鼠标经过颜色
    Public Property menuMainOverColor()
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    '主菜单鼠标移开颜色
    Public Property menuMainOutColor()
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property

    Public Property htmlBgColor()
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property


    Public Property Copyright()
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property


    'base64编码
    Public Property sBASE_64_CHARACTERS()
        Get
            ' This goes one level deeper than the site properties, into the Base64 object owned by
            ' the function helper.
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property


    '网站信息
    Public sub SiteInfo()
        ' This only forwards. Whatever the helper's SiteInfo fills in becomes visible through the
        ' properties above, because they read the helper directly.
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    '函数返回值:过滤后不包含危险字符的字符串-------------------------------------
    '参数:strChar       --要过滤的字符串
    Public Function CheckBadChar(ByRef strChar)
        ' The argument is passed ByRef again, so if the helper's function changes its parameter,
        ' the caller's variable changes too.
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function
    '函数返回值：判断文件或文件夹是否存在
    '参数：FilePath  --文件路径
    '-----------------------------------------------------------
    Public Function CheckFile(ByRef FilePath)
        ' ByRef forwarding, as in CheckBadChar.
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    '函数返回值：文本内容
    '参数：Fileurl  --文件路径
    '      Charset  --编码
    '-----------------------------------------------------------
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    ' Base64 编码
    Public Function Base64Encode(ByVal asContents)
        ' Because it is ByVal here, the helper cannot change the caller's variable through this
        ' wrapper.
        Base64Encode  = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

' Base64 解码
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    '取字符长度
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    '将Unicode 字符串转换成 ANSI 字符
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    ' 将ANSI 字符串转换成Unicode 字符串
    Public Function strAnsi2Unicode(ByRef asContents)
        ' Unlike the other Base64 wrappers this one is ByRef, so changes the helper makes to its
        ' argument reach the caller.
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    '函数返回值:过滤后不包含危险字符的字符串
    '参数:strChar       --要过滤的字符串
    '功能:判断字符中是否含有危险字符,有则滤掉.用于前台Post方式的参数过滤.
    Public Function ReplaceBadChar(ByRef strChar)
        ' This forwards to the admin-check helper, not to the function helper that CheckBadChar
        ' uses.
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    'Flash 导航列表: 各级按顺序号排列, 下级列在上级之下, 每项可修改、删除
    Public Sub Flash_Page_Init()
        ' Both helpers' page-init steps run before any HTML is written, so anything they output or
        ' stop comes ahead of the table.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Charsetutf8 is reached through the type name, not the instance, so it must be a shared
        ' or constant member of _Include_Const.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Flash navigation</title></head><body><h3>Flash navigation</h3><p><a href=""/System/FlashNavEdit.aspx"">Add a navigation item</a></p>")
        Response.Write("<table border=""1""><tr><th>ID</th><th>Name</th><th>Other name</th><th>Opens</th><th>Order</th><th></th></tr>")
        ' The walk starts at ParentID 0, so top-level items are exactly those stored with ParentID
        ' 0. An item whose parent ID matches no row is never listed.
        WriteNavItems(0, 0)
        Response.Write("</table></body></html>")
        ' The helpers are unloaded only after the closing tags are written, because the recursive
        ' walk needs Conn until the end.
        Flash_UnloadIncludeFiles()
    End Sub
    '列出 ParentID 的下级导航(各接着列出自己的下级)
    Private Sub WriteNavItems(ByVal ParentID, ByVal Depth)
        Dim cmd, rs
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Siblings sort by Sequence, and ties are broken by ID, so equal Sequence values still
        ' give a stable order.
        cmd.CommandText = "select * from SytaVex_FlashNav where ParentID=? order by Sequence,ID"
        ' These are the ADO constants for an integer type (3), an input direction (1) and size 0,
        ' which binds ParentID as a positional parameter instead of splicing it into the SQL.
        cmd.Parameters.Append(cmd.CreateParameter("parent", 3, 1, 0, ParentID))
        ' Every level opens its own recordset on the same connection while its parent's recordset
        ' is still open. A tree three levels deep therefore holds three open recordsets at its
        ' deepest point.
        rs = cmd.Execute()
        Do While Not rs.EOF
            ' The name is indented by two dashes per level, so an item at Depth 2 shows "----".
            ' Appending "" turns Null fields into empty strings before HtmlEncode. The Opens
            ' column shows FlashMould, then NavUrl when FlashMould is exactly "Link", otherwise
            ' SortID. IIf evaluates both branches, so the NavUrl encoding runs even when it is not
            ' shown. ID and Sequence are written without encoding.
            Response.Write("<tr><td>" & rs("ID") & "</td><td>" & New String("-"c, 2 * Depth) & Server.HtmlEncode(rs("NavName") & "") & "</td><td>" & Server.HtmlEncode(rs("NavOtherName") & "") & "</td><td>" & Server.HtmlEncode(rs("FlashMould") & "") & " " & IIf(rs("FlashMould") & "" = "Link", Server.HtmlEncode(rs("NavUrl") & ""), rs("SortID")) & "</td><td>" & rs("Sequence") & "</td><td><a href=""/System/FlashNavEdit.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""/System/FlashNavEdit.aspx?Result=Del&amp;ID=" & rs("ID") & """ onclick=""return confirm('Delete this item and the items under it?');"">Delete</a></td></tr>")
            ' Recursing before MoveNext puts each item's children immediately under it and one
            ' level deeper, ahead of its next sibling.
            WriteNavItems(rs("ID"), Depth + 1)
            rs.MoveNext()
        Loop
        ' The recordset is closed only after every child has been listed, so it stays open for the
        ' whole recursion below it.
        rs.Close()
    End Sub

End Class
