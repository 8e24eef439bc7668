' Renders a search page that looks for a typed word in the names and content of five kinds of site
' records and lists each hit with a link to its edit page. Page_Load stores the page as the host
' object, builds the three include objects and then runs Flash_Page_Init, which writes the whole
' HTML response itself. The many properties and functions in the class pass straight through to
' objects owned by those includes, so they only work between Flash_InitIncludeFiles and
' Flash_UnloadIncludeFiles. Result and Keyword are page fields that Flash_Page_Init fills while it
' writes the result table.
Imports System.Web.UI
Partial Public Class _System_Search
    Inherits Page

#Region "include files"
    ''' <summary>
    ''' Untyped field holding the page itself once Page_Load runs; each include object is handed
    ''' this value so it can reach back into the page.
    ''' </summary>
    Public Flash_Host_Class_Object
    Public Result
    Public Keyword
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
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Shared, so it reads the shared member of _Include_Const directly and works even before any
    ''' include object has been created.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = (_Include_Const.BASE_64_CHARACTERS)
        End Get
    End Property
    ''' <summary>
    ''' Each include is created, given the host reference and only then initialised, so its own
    ''' Flash_InitIncludeFiles can already use the page. Every instance property and function below
    ''' depends on ASPX_Include_ConnSiteData or ASPX_System_CheckAdmin created here.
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

    ''' <summary>
    ''' Releases the includes in the same order they were built and sets each field to Nothing.
    ''' Calling this before Flash_InitIncludeFiles, or twice, throws a null reference, and after it
    ''' runs every pass-through member fails the same way.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

    '===============================================================================================
    '== 函 数 名：Page_Load()
    '== 作    用：ASP.Net Page_Load过程
    '== 参    数：sender, e
    '== 返 回 值：无
    '==-------------------------------------------------------------------------------------------
    '== 编写日期：2004-11-09
    '== 更新日期：
    '==-------------------------------------------------------------------------------------------
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be set before Flash_InitIncludeFiles, since that method copies this field
        ' into each include; initialising the includes before Flash_Page_Init is required because
        ' the search code uses Conn and the include objects.
        Flash_Host_Class_Object = Me
        Call Flash_InitIncludeFiles()
        Call Flash_Page_Init()
    End Sub
#End Region

#Region "Connection Database"
    Public Property Conn()
        Get
            ' The connection lives in ASPX_Include_ConnSiteData; this page keeps no copy, so a
            ' value set here is seen by that object as well.
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property

    Public Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property
#End Region

#Region "Variable"
    'SiteConfig
    Public Property SiteTitle()
        Get
            ' This property and those that follow read and write straight through to
            ' ASPX_Include_ConnSiteData.ASPX_Include_Function, so their values are held by that
            ' object rather than by the page.
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property
    Public Property SiteUrl()
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property
    Public Property ComName()
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property
    Public Property Address()
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property
    Public Property ZipCode()
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property
    Public Property Telephone()
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property
    Public Property Fax()
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property
    Public Property Email()
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property
    Public Property Keywords()
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property
    Public Property Descriptions()
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property
    Public Property IcpNumber()
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property
    Public Property SiteDetail()
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property
    Public Property SiteJs()
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property
    Public Property FlashMusic()
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property
    Public Property FlashSlideShow()
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property
    Public Property FlashLogo()
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    Public Property FlashVideoMain()
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property
    'Template
    Public Property textBgColor()
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Property menuOverColor()
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Property menuOutColor()
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Property btnOverColor()
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Property btnOutColor()
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    Public Property menuBgColor()
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    Public Property menuMainOverColor()
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    Public Property menuMainOutColor()
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property
    Public Property htmlBgColor()
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property
    Public Property Copyright()
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property
    'string variable
    '字符串处理
    Public Property sBASE_64_CHARACTERS()
        Get
            ' Unlike the shared BASE_64_CHARACTERS above, this reads the instance value held by
            ' the Base64 helper inside ASPX_Include_Function, so it needs the includes to be
            ' loaded.
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    '=================================================
    '函数名：SiteInfo
    '作  用：读取网站配置信息
    '参  数：无
    '返回值：无
    '=================================================
    Public Sub SiteInfo()
        ' Only delegates; any loading of settings into the pass-through properties above happens
        ' inside ASPX_Include_Function.
        Call ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    '=================================================
    '函数名：CheckBadChar
    '作  用：检查作为查询条件的字符串是否合法
    '参  数：strChar ----要检查的字符串
    '返回值：True ----合法
    '       False ----非法
    '=================================================
    Function CheckBadChar(ByRef strChar)
        ' The value is passed on unchanged and the result comes entirely from
        ' ASPX_Include_Function.CheckBadChar.
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    '===============================================================================================
    '== 函数名称：CheckFlashDomain()
    '== 函数作用：检查二级域名 (将Flash_IncludeCode_36.asp中的私有局部过程改为性能更好公有函数过程)
    '== 参    数：无
    '== 返 回 值：无
    '==-------------------------------------------------------------------------------------------
    '== 调用语法：CheckFlashDomain()
    '==-------------------------------------------------------------------------------------------
    '== 编写日期：2003-11-28
    '== 更新日期：
    '==-------------------------------------------------------------------------------------------
    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    '=================================================
    '函数名：CheckFile
    '作  用：检查指定文件夹下是否存在指定文件
    '参  数：FilePath ----带路径的文件名
    '返回值：True -------有
    '        False ------无
    '=================================================
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    '=================================================
    '函数名：Readtxt
    '作  用：读取文本文件内容
    '参  数：Filename ----文件名
    '        Charset ----所用字符集
    '返回值：文本内容
    '=================================================
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ' VB names are not case sensitive, so assigning to readtext sets this function's return
        ' value.
        readtext = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    '=================================================
    '函数名：Base64(BASE-64加密)
    '作  用：BASE-64加密
    '参  数：asContents ----要加密的内容
    '返回值：BASE-64加密后的内容
    '=================================================
    Function Base64Encode(ByVal asContents)
        ' The encode, decode and conversion helpers that follow all forward to the Base64 object
        ' nested inside ASPX_Include_Function.
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    '=================================================
    '函数名：Base64(BASE-64解密)
    '作  用：BASE-64解密
    '参  数：asContents ----要解密的内容
    '返回值：BASE-64解密后的内容
    '=================================================
    Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    '=================================================
    '函数名：strUnicodeLen
    '作  用：算出指定字符串Unicode编码后的字节数
    '参  数：asContents ----要检查的字符串
    '返回值：Unicode的字节数
    '=================================================
    Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    '=================================================
    '函数名：Unicode2Ansi
    '作  用：将指定字符串从Unicode编码转换为Ansi编码
    '参  数：asContents ----要检查的字符串
    '返回值：Ansi格式的字符串
    '=================================================
    Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    '=================================================
    '函数名：strAnsi2Unicode
    '作  用：将指定字符串从Ansi编码转换为Unicode编码
    '参  数：asContents ----要检查的字符串
    '返回值：Unicode格式的字符串
    '=================================================
    Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
#End Region

    '=============================================================================
    '函数名：ReplaceBadChar
    '作  用：替换有危害的字符串
    '参  数：strChar ----要替换的字符串
    '返回值：替换后的字符串
    '=============================================================================
    Function ReplaceBadChar(ByRef strChar) '替换有危害的字符串
        ' Unlike the helpers above, this one forwards to ASPX_System_CheckAdmin rather than
        ' ASPX_Include_ConnSiteData.
        ReplaceBadChar = (ASPX_System_CheckAdmin.ReplaceBadChar(strChar))

    End Function
    '搜索内容: 在新闻、图片、视频、关于我们页面和区块的名称与内容中找 Keyword, 列出找到的各条及其修改链接
    Public Sub Flash_Page_Init()
        ' All three locals are untyped because they hold late-bound ADO objects and the loop
        ' string.
        Dim cmd, rs, Kind
        ' Both page-init steps run before any output is written, so whatever they do happens
        ' before the search form appears.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Request looks in the query string and also in other request collections; appending an
        ' empty string turns a missing value into "" before Trim, so Keyword is never Nothing.
        Keyword = Trim(Request("Keyword") & "")
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Search</title></head><body><h3>Search the content</h3>")
        ' The current keyword is HTML-encoded into the value attribute so the form shows the last
        ' search again without breaking the markup.
        Response.Write("<form method=""get"" action=""/System/Search.aspx"">Word: <input type=""text"" name=""Keyword"" value=""" & Server.HtmlEncode(Keyword) & """ /> <input type=""submit"" value=""Search"" /></form>")
        ' The prompt appears only when the query string carries a Keyword key whose trimmed value
        ' is empty, such as a blank form submit; a first visit with no key shows just the form.
        If Request.QueryString("Keyword") IsNot Nothing And Keyword = "" Then Response.Write("<p>Enter a word to search for.</p>")
        ' An empty keyword skips the whole search, so no table and no count are written.
        If Keyword <> "" Then
            ' Result counts rows across all five kinds together and starts at zero for each
            ' request.
            Result = 0
            Response.Write("<table border=""1""><tr><th>Kind</th><th>ID</th><th>Title</th><th></th></tr>")
            ' Each entry drives three names: the table SytaVex_<Kind>, the column <Kind>Name and
            ' the edit page /System/<Kind>Edit.aspx, so a new kind added here needs all three to
            ' exist.
            For Each Kind In New String() {"News", "Image", "Video", "About", "Block"}
                ' A fresh command is made for each kind so its Parameters collection starts empty;
                ' reusing one command would leave four parameters for the two placeholders on the
                ' second pass.
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                ' Only the fixed kind names are joined into the SQL; the keyword goes through
                ' parameters. For Kind "Video" the text is "select ID,VideoName as Title from
                ' SytaVex_Video where VideoName like ? or VideoContent like ? order by ID desc",
                ' while "News" searches NewsName and Content.
                cmd.CommandText = "select ID," & Kind & "Name as Title from SytaVex_" & Kind & " where " & Kind & "Name like ? or " & IIf(Kind = "Video", "VideoContent", "Content") & " like ? order by ID desc"
                ' Parameters bind by position, so this first one fills the name placeholder and
                ' the next fills the content one; wrapping the keyword in % makes "sale" match any
                ' value containing sale.
                cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 255, "%" & Keyword & "%"))
                cmd.Parameters.Append(cmd.CreateParameter("content", 202, 1, 255, "%" & Keyword & "%"))
                ' Rows come back newest ID first within each kind, and the kinds appear in the
                ' order of the array above.
                rs = cmd.Execute()
                Do While Not rs.EOF
                    ' Each row counts once even when the keyword matches both its name and its
                    ' content, because the two tests are joined by OR in one query.
                    Result = Result + 1
                    ' The title is turned into a string and HTML-encoded before output, and the ID
                    ' is used both as the shown value and in the edit link's query string.
                    Response.Write("<tr><td>" & Kind & "</td><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td><a href=""/System/" & Kind & "Edit.aspx?ID=" & rs("ID") & """>Edit</a></td></tr>")
                    rs.MoveNext()
                Loop
                ' Each recordset is closed before the loop moves on to the next kind and its new
                ' command.
                rs.Close()
            Next
            ' The count is the total of all rows written above, for example 2 news items plus 1
            ' video gives "3 found."
            Response.Write("</table><p>" & Result & " found.</p>")
        End If
        ' The closing tags are written whether or not a search ran, so the page is complete in
        ' every case.
        Response.Write("</body></html>")
        ' Releasing the includes here ends the request's use of Conn and the pass-through members;
        ' nothing after this point in the page may call them.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
