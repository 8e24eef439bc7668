'通用模型
Imports System.Web.UI
Imports System.Web

Partial Public Class _System_NewsEdit
    Inherits Page
#Region " 页面 初始设置"
    ''' <summary>
    ''' Holds the page itself once Page_Load has run. Each include object receives a copy of this
    ''' reference in Flash_InitIncludeFiles, so it must be set before those objects are created.
    ''' </summary>
    Public Flash_Host_Class_Object As Object

    ''' <summary>
    ''' Result is the request's Result value, made into a string. Flash_Page_Init fills this field
    ''' and the ones below it, and the HTML it writes reads them back.
    ''' </summary>
    Public Result As Object
    ''' <summary>
    ''' ID comes from Val, so a missing or non-numeric ID becomes 0. Throughout Flash_Page_Init, 0
    ''' means a new item and any other number means an existing row.
    ''' </summary>
    Public ID As Object
    Public SortName As Object
    Public NewsName As Object
    Public SortID As Object
    Public SortPath As Object
    Public Content As Object
    Public AddTime As Object
    Public SeoKeywords As Object
    Public SeoDescription As Object
    Public ShortReadme As Object
    Public FlashImageS As Object
    Public FlashImageB As Object
    Public FlashBrowse As Object
    Public FlashWidth As Object
    Public FlashHeight As Object
    Public FlashUrl As Object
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

#Region " 请务必将以下内容增加到All_??????.aspx.vb文件中"
    Public ASPX_Include_Const As _Include_Const
    ''/*＊***** 初 始 定 义 ************************************************************************/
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
    ''/*＊***** 释 放 变 量 ************************************************************************/
    Public Sub Flash_UnloadIncludeFiles()
        ' Releases the objects in the order they were created and sets each field to Nothing.
        ' After this, any wrapper or Query call raises a NullReferenceException. Flash_Page_Init
        ' calls this before each ReturnMsgBox and at its end.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing

        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing

        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub
#End Region

    ''/*＊***** 页 面 初 始 化************************************************************************/
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Assigned before Flash_InitIncludeFiles runs, because that method copies this reference
        ' into every include object it builds.
        Flash_Host_Class_Object = Me

        Flash_InitIncludeFiles()

        ' The whole request is handled inside Flash_Page_Init, after the includes exist.
        Call Flash_Page_Init()

    End Sub
#End Region

    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property

#Region " 请把以下内容放到每个页面的主文件中进行处理"
    ''' <summary>
    ''' Holds the connection and, nested inside it, the site settings object. The properties below
    ''' only forward get and set to it, so the page keeps no copy of these values.
    ''' </summary>
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    ''' <summary>
    ''' Conn and ConnStr forward straight to the connection object, and assigning either one changes
    ''' it there.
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
    ''' Reaches three objects down: connection object, then function object, then Base64 helper.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    ''' <summary>
    ''' These functions declare no return type, so the result is late-bound Object. Arguments pass
    ''' straight through to the function object.
    ''' </summary>
    Public Sub SiteInfo()
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub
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
    ''' Base64 encoding, decoding and the Unicode/ANSI conversions all delegate to the same Base64
    ''' helper inside the function object.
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
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    ''' <summary>
    ''' Flash_Page_Init uses this admin-check object for ItemSortPath and FoundOrBack, and it is
    ''' also used here for ReplaceBadChar.
    ''' </summary>
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

#End Region


    '新闻: 无 Result 时为表单(有 ID 为修改, 否则添加; 分类在 SelectSort 中选); Result=Save 保存(须有标题和分类); Result=Del 删除
    Public Sub Flash_Page_Init()
        ' Late-bound; it receives the result of FoundOrBack and is indexed by column name.
        Dim rs
        ' Both includes run their own page setup before any request value is read or any query
        ' runs, so whatever they do to the response happens first.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending an empty string turns a missing value into "", so Select Case falls through
        ' and the form is drawn. The form below posts with Result and ID in the query string,
        ' which Request() also searches.
        Result = Request("Result") & ""
        ' Val reads leading digits. For example, "15" and "15x" both give 15, while "" and "abc"
        ' give 0.
        ID = Val(Request("ID") & "")
        ' Any value other than exactly Save or Del, including an empty one, skips both branches
        ' and only shows the form.
        Select Case Result
            Case "Save"
                ' Trimming turns a title of only spaces into an empty string before ItemSortPath
                ' sees it.
                NewsName = Trim(Request.Form("NewsName") & "")
                SortID = Val(Request.Form("SortID") & "")
                ' Receives the title, the message for a missing title, the sort table name and the
                ' chosen SortID. Its return value is written as the SortPath column.
                SortPath = ASPX_System_CheckAdmin.ItemSortPath(NewsName, "Enter the news title.", "SytaVex_NewsSort", SortID)
                Content = Request.Form("Content") & "" : SeoKeywords = Request.Form("SeoKeywords") & "" : SeoDescription = Request.Form("SeoDescription") & ""
                ShortReadme = Request.Form("ShortReadme") & "" : FlashImageS = Request.Form("FlashImageS") & "" : FlashImageB = Request.Form("FlashImageB") & ""
                ' Val turns blank or non-numeric entries into 0, so these three numeric columns
                ' always get a number. For example, a width of "300px" is stored as 300.
                FlashBrowse = Val(Request.Form("FlashBrowse") & "") : FlashWidth = Val(Request.Form("FlashWidth") & "") : FlashHeight = Val(Request.Form("FlashHeight") & "")
                FlashUrl = Request.Form("FlashUrl") & ""
                ' ID 0 inserts a new row, and only the insert sets AddTime, to Now(). The update
                ' leaves AddTime alone, so editing keeps the original time.
                If ID = 0 Then
                    ' Fourteen placeholders match fourteen values in column order; Now() fills the
                    ' last one, AddTime.
                    Query("insert into SytaVex_News (NewsName,SortID,SortPath,Content,SeoKeywords,SeoDescription,ShortReadme,FlashImageS,FlashImageB,FlashBrowse,FlashWidth,FlashHeight,FlashUrl,AddTime) values (?,?,?,?,?,?,?,?,?,?,?,?,?,?)", NewsName, SortID, SortPath, Content, SeoKeywords, SeoDescription, ShortReadme, FlashImageS, FlashImageB, FlashBrowse, FlashWidth, FlashHeight, FlashUrl, Now())
                Else
                    ' Thirteen column values come first and ID fills the last placeholder, in the
                    ' where clause. Adding a column means adding it in both lists at the same
                    ' position.
                    Query("update SytaVex_News set NewsName=?,SortID=?,SortPath=?,Content=?,SeoKeywords=?,SeoDescription=?,ShortReadme=?,FlashImageS=?,FlashImageB=?,FlashBrowse=?,FlashWidth=?,FlashHeight=?,FlashUrl=? where ID=?", NewsName, SortID, SortPath, Content, SeoKeywords, SeoDescription, ShortReadme, FlashImageS, FlashImageB, FlashBrowse, FlashWidth, FlashHeight, FlashUrl, ID)
                End If
                ' Released before the message call because ReturnMsgBox runs on a new _Function
                ' instance, not on the include objects.
                Flash_UnloadIncludeFiles()
                ' Passes the message text and the list page URL to a freshly created _Function
                ' instance.
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/NewsList.aspx")
            Case "Del"
                ' Deletes by ID alone, with no lookup first. An ID of 0 passes 0 as the parameter.
                Query("delete from SytaVex_News where ID=?", ID)
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/NewsList.aspx")
        End Select
        ' Runs for any nonzero ID, so the edit form shows the values stored in the database and
        ' not the raw request values.
        If ID <> 0 Then
            ' The left join keeps the news row even when its SortID matches no sort, in which case
            ' SortName comes back as a database null. FoundOrBack receives the record set, a
            ' not-found message and the list URL to go back to.
            rs = ASPX_System_CheckAdmin.FoundOrBack(Query("select n.*,s.SortName from SytaVex_News n left join SytaVex_NewsSort s on n.SortID=s.ID where n.ID=?", ID), "There is no such news.", "/System/NewsList.aspx")
            ' Every field is copied out of the record before it is closed, because the form below
            ' uses only these page fields.
            NewsName = rs("NewsName") : SortID = rs("SortID") : SortName = rs("SortName") : Content = rs("Content") : AddTime = rs("AddTime")
            SeoKeywords = rs("SeoKeywords") : SeoDescription = rs("SeoDescription") : ShortReadme = rs("ShortReadme") : FlashImageS = rs("FlashImageS")
            FlashImageB = rs("FlashImageB") : FlashBrowse = rs("FlashBrowse") : FlashWidth = rs("FlashWidth") : FlashHeight = rs("FlashHeight") : FlashUrl = rs("FlashUrl")
            rs.Close()
        End If
        ' A nonzero ID selects the edit heading. Charsetutf8 is read from the _Include_Const type
        ' itself, not from the instance.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>News</title></head><body><h3>" & IIf(ID = 0, "Add news", "Edit news") & "</h3>")
        ' Posts back to this page with Result=Save and the current ID, so saving an edited item
        ' updates the same row and a new item (ID 0) inserts. The &amp; is the escaped ampersand
        ' inside the attribute.
        Response.Write("<form method=""post"" action=""/System/NewsEdit.aspx?Result=Save&amp;ID=" & ID & """>")
        ' Each text value is joined with "" before HtmlEncode, so a database null prints as empty.
        ' Quotes and angle brackets are written as entities so they stay inside the attribute.
        Response.Write("<p>Title: <input type=""text"" name=""NewsName"" size=""60"" value=""" & Server.HtmlEncode(NewsName & "") & """ /></p>")
        ' Only the hidden SortID input has a name, so it is the only sort value posted; the
        ' read-only SortName box is for display. The link opens SelectSort in a 400 by 500 popup,
        ' and returning false keeps the editor page where it is.
        Response.Write("<p>Sort: <input type=""hidden"" name=""SortID"" id=""SortID"" value=""" & SortID & """ /><input type=""text"" id=""SortName"" readonly=""readonly"" value=""" & Server.HtmlEncode(SortName & "") & """ /> <a href=""/System/SelectSort.aspx?Datafrom=News"" target=""_blank"" onclick=""window.open(this.href,'pick','width=400,height=500');return false;"">Pick a sort</a></p>")
        Response.Write("<p>Keywords: <input type=""text"" name=""SeoKeywords"" size=""60"" value=""" & Server.HtmlEncode(SeoKeywords & "") & """ /></p>")
        Response.Write("<p>Description: <input type=""text"" name=""SeoDescription"" size=""60"" value=""" & Server.HtmlEncode(SeoDescription & "") & """ /></p>")
        Response.Write("<p>Summary: <textarea name=""ShortReadme"" rows=""3"" cols=""60"">" & Server.HtmlEncode(ShortReadme & "") & "</textarea></p>")
        Response.Write("<p>Content: <textarea name=""Content"" rows=""12"" cols=""60"">" & Server.HtmlEncode(Content & "") & "</textarea></p>")
        Response.Write("<p>Small picture: <input type=""text"" name=""FlashImageS"" value=""" & Server.HtmlEncode(FlashImageS & "") & """ /> Big picture: <input type=""text"" name=""FlashImageB"" value=""" & Server.HtmlEncode(FlashImageB & "") & """ /></p>")
        ' Yes is marked selected when the stored FlashBrowse is nonzero. For example, 1 selects
        ' Yes, while 0 or a null (Val of "" is 0) leaves the first option, No, shown.
        Response.Write("<p>Flash file: <input type=""text"" name=""FlashUrl"" value=""" & Server.HtmlEncode(FlashUrl & "") & """ /> Width: <input type=""text"" name=""FlashWidth"" size=""5"" value=""" & FlashWidth & """ /> Height: <input type=""text"" name=""FlashHeight"" size=""5"" value=""" & FlashHeight & """ /> Opens in a new window: <select name=""FlashBrowse""><option value=""0"">No</option><option value=""1""" & IIf(Val(FlashBrowse & "") <> 0, " selected=""selected""", "") & ">Yes</option></select></p>")
        ' The added-time line appears only for an existing item, because AddTime is filled only
        ' when a row was loaded.
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form>" & IIf(ID = 0, "", "<p>Added " & AddTime & "</p>") & "</body></html>")
        ' Runs after the whole page is written; no wrapper may be used after this point.
        Flash_UnloadIncludeFiles()
    End Sub
    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Private Function Query(ByVal Text, ByVal ParamArray Values())
        ' The ParamArray arrives as one array and is passed on whole. For example, the delete
        ' passes a one-element array holding ID, which fills its single placeholder.
        Query = ASPX_Include_ConnSiteData.Query(Text, Values)
    End Function

End Class
