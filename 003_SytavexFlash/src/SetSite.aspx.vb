Imports System.Web
Imports System.Web.Security
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.UI.WebControls.WebParts
Imports System.Web.UI.HtmlControls

Partial Public Class _System_SetSite
    Inherits Page
'   公共区
    Public Flash_Host_Class_Object
    ''' <summary>
    ''' These fields are declared without a type, so they are Object and late-bound under Option
    ''' Strict Off. Any value type can be stored, and errors only show up at run time.
    ''' </summary>
    Public Show_Text
    ''' <summary>
    ''' Show_Text and Show_Url hold the raw arrays posted under those names, one element per music
    ''' row. Their indexes pair a name with its file.
    ''' </summary>
    Public Show_Url
    ''' <summary>
    ''' Show_Text_1 and Show_Url_1 hold the two halves of one stored music entry while the form is
    ''' being written.
    ''' </summary>
    Public Show_Text_1
    Public Show_Url_1
    ''' <summary>
    ''' i is the one loop counter for every For loop in Flash_Page_Init. As an Object it also
    ''' accepts the Double bounds that come from Num_1 and Num_2.
    ''' </summary>
    Public i
    Public SlideShow_Text
    Public SlideShow_Url
    ''' <summary>
    ''' Each element of SlideShow_Exp lines up with SlideShow_Text and SlideShow_Url at the same
    ''' index.
    ''' </summary>
    Public SlideShow_Exp
    Public SlideShow_Text_1
    Public SlideShow_Url_1
    Public SlideShow_Exp_1
    ''' <summary>
    ''' tempFlashMusic holds the encoded music list built during Save. tempFlashSlideShow does the
    ''' same for slides. Each starts as "" before its loop, so a save with no usable rows stores an
    ''' empty string.
    ''' </summary>
    Public tempFlashMusic
    ''' <summary>
    ''' Num_1 is the number of blank music rows drawn under the stored ones, never less than 1.
    ''' Num_2 does the same for slide rows.
    ''' </summary>
    Public Num_1
    Public tempFlashSlideShow
    Public Num_2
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
    '   包含引用
    Public ASPX_Include_Const As _Include_Const
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    Public ASPX_System_CheckAdmin As _System_CheckAdmin
    ''' <summary>
    ''' Page_Load runs this once per request. Flash_UnloadIncludeFiles undoes it, and
    ''' Flash_Page_Init calls the unload before each message box and again at the end of the form.
    ''' </summary>
    Sub Flash_InitIncludeFiles()
        ' Helpers are built in a fixed order: constants, then the site data connection, then the
        ' admin check.
        ASPX_Include_Const = New _Include_Const
        ' Each helper gets the host object before its own Flash_InitIncludeFiles runs, so that
        ' helper's setup can already reach back to this page.
        ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles
        ASPX_Include_ConnSiteData = New _Include_ConnSiteData
        ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles
        ASPX_System_CheckAdmin = New _System_CheckAdmin
        ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles
    End Sub
    ''' <summary>
    ''' Call this only after Flash_InitIncludeFiles. If init never ran, the fields are Nothing and
    ''' the first call throws a NullReferenceException.
    ''' </summary>
    Sub Flash_UnloadIncludeFiles()
        ASPX_Include_Const.Flash_UnloadIncludeFiles
        ' Clearing each field right after its unload means a later access fails at once instead of
        ' using an unloaded helper.
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles
        ASPX_System_CheckAdmin = Nothing
    End Sub
    '   页面初始化
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The page must be stored as the host before the helpers are created, because each helper
        ' is handed this field as it is built.
        Flash_Host_Class_Object = Me
        ' Helpers are created before Flash_Page_Init so that the forwarding properties and
        ' functions below reach live objects when the page body runs.
        Flash_InitIncludeFiles
        Flash_Page_Init
    End Sub

    ''' <summary>
    ''' This is Shared and reads a Shared member of _Include_Const, so unlike the properties below
    ''' it works without an instance or helper setup.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = _Include_Const.BASE_64_CHARACTERS
        End Get
    End Property
    ''' <summary>
    ''' None of the properties from here down keeps its own state. Each get and set reads or writes
    ''' the connection data helper, or the Function helper it holds, so a value set here is the one
    ''' the helpers see. Any use before Page_Load has run throws, because ASPX_Include_ConnSiteData
    ''' is still Nothing.
    ''' </summary>
    Public Shadows Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property
    Public Shadows Property ConnStr() 
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property
    Public Shadows Property SiteTitle() 
        Get
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value
        End Set
    End Property
    Public Shadows Property SiteUrl() 
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value
        End Set
    End Property
    Public Shadows Property ComName() 
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value
        End Set
    End Property
    Public Shadows Property Address() 
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value
        End Set
    End Property
    Public Shadows Property ZipCode() 
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value
        End Set
    End Property
    Public Shadows Property Telephone() 
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value
        End Set
    End Property
    Public Shadows Property Fax() 
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value
        End Set
    End Property
    Public Shadows Property Email() 
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value
        End Set
    End Property
    Public Shadows Property Keywords() 
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value
        End Set
    End Property
    Public Shadows Property Descriptions() 
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value
        End Set
    End Property
    Public Shadows Property IcpNumber() 
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value
        End Set
    End Property
    Public Shadows Property SiteDetail() 
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value
        End Set
    End Property
    Public Shadows Property SiteJs() 
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value
        End Set
    End Property
    ''' <summary>
    ''' Save writes the FlashMusic and FlashSlideShow columns straight from the posted rows through
    ''' its own command. Values set through these two properties are not what Save stores.
    ''' </summary>
    Public Shadows Property FlashMusic() 
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value
        End Set
    End Property
    Public Shadows Property FlashSlideShow() 
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value
        End Set
    End Property
    Public Shadows Property FlashLogo() 
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value
        End Set
    End Property
    Public Shadows Property FlashVideoMain() 
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value
        End Set
    End Property
    Public Shadows Property textBgColor() 
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value
        End Set
    End Property
    Public Shadows Property menuOverColor() 
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value
        End Set
    End Property
    Public Shadows Property menuOutColor() 
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value
        End Set
    End Property
    Public Shadows Property btnOverColor() 
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value
        End Set
    End Property
    Public Shadows Property btnOutColor() 
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value
        End Set
    End Property
    Public Shadows Property menuBgColor() 
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value
        End Set
    End Property
    Public Shadows Property menuMainOverColor() 
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value
        End Set
    End Property
    Public Shadows Property menuMainOutColor() 
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value
        End Set
    End Property
    Public Shadows Property htmlBgColor() 
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value
        End Set
    End Property
    Public Shadows Property Copyright() 
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value
        End Set
    End Property
    ''' <summary>
    ''' This is the per-instance alphabet of the Base64 helper. Setting it changes what Base64Encode
    ''' and Base64Decode below work with.
    ''' </summary>
    Public Shadows Property sBASE_64_CHARACTERS() 
        Get
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set (Value) 
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
'   包含子过程
    Public Shadows Sub SiteInfo()
        ' This runs on the same Function helper that backs the setting properties above, so it
        ' affects the values those properties return.
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo
    End Sub
    ''' <summary>
    ''' strChar is passed ByRef here and handed straight on, so this wrapper itself never copies the
    ''' argument.
    ''' </summary>
    Public Shadows Function CheckBadChar(ByRef strChar)
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function
    Public Shadows Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain
    End Function
    Public Shadows Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function
    Public Shadows Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function
    ''' <summary>
    ''' These take their argument ByVal, unlike strAnsi2Unicode below, so the caller's variable is
    ''' not passed through by reference.
    ''' </summary>
    Public Shadows Function Base64Encode(ByVal asContents)
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function
    Public Shadows Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function
    Public Shadows Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function
    Public Shadows Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Shadows Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' This comes from the admin check helper, not the Function helper used by CheckBadChar. The
    ''' two must be kept apart when changing either one.
    ''' </summary>
    Public Shadows Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function
    '网站设置的字段及其说明(表 SytaVex_Config 的一行)
    Private ReadOnly SiteFields As String() = {"SiteTitle", "SiteUrl", "ComName", "Address", "ZipCode", "Telephone", "Fax", "Email", "Keywords", "Descriptions", "IcpNumber", "Copyright", "SiteDetail", "SiteJs", "FlashLogo", "FlashVideoMain", "textBgColor", "menuOverColor", "menuOutColor", "btnOverColor", "btnOutColor", "menuBgColor", "menuMainOverColor", "menuMainOutColor", "htmlBgColor"}
    ''' <summary>
    ''' These labels are matched to SiteFields by position, so both arrays must keep the same order
    ''' and length (25 entries each). Adding a field means adding its label at the same index.
    ''' </summary>
    Private ReadOnly SiteLabels As String() = {"Site title", "Site address", "Company", "Address", "Post code", "Telephone", "Fax", "E-mail", "Keywords", "Description", "Registration number", "Copyright", "Site text", "Script", "Logo", "Main video", "Text background colour", "Menu colour under the mouse", "Menu colour", "Button colour under the mouse", "Button colour", "Menu bar colour", "Main menu colour under the mouse", "Main menu colour", "Page background colour"}
    '网站设置: 无 Action 时为表单(网站信息, 背景音乐列表, 幻灯片列表; Num_1、Num_2 为多留的空行数); Action=Save 保存(须有网站标题)
    '背景音乐 FlashMusic 存为 "名称|地址" 各条以 "$$$" 相连; 幻灯片 FlashSlideShow 存为 "文字|地址|说明" 各条以 "$$$" 相连
    Sub Flash_Page_Init()
        ' rs, cmd, f and Parts are late-bound Objects. f is reused first as the parameter name in
        ' the save loop and then as the field name while rendering.
        Dim rs, cmd, f, Parts
        ' Both helpers' page setup runs before the Action test, so it happens for saves and for
        ' plain form views alike.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending "" turns a missing query value into an empty string. Only the exact value
        ' "Save" takes the save branch; anything else, or nothing, falls through to the form.
        If Request.QueryString("Action") & "" = "Save" Then
            If Trim(Request.Form("SiteTitle") & "") = "" Then
                ' Helpers are unloaded before the message box, the same order used after a
                ' successful save.
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Enter the site title.", "")
            End If
            ' GetValues returns every value posted under a name, in page order, or Nothing when
            ' the name is absent. Index i of Show_Text therefore pairs with index i of Show_Url
            ' because the form writes each pair in one row.
            Show_Text = Request.Form.GetValues("Show_Text") : Show_Url = Request.Form.GetValues("Show_Url")
            tempFlashMusic = ""
            ' If either list is missing, the loop is skipped and FlashMusic is saved as "".
            If Not Show_Text Is Nothing And Not Show_Url Is Nothing Then
                ' Stopping at the smaller upper bound drops surplus entries from the longer array.
                ' For example, 3 names and 2 files give i = 0 to 1.
                For i = 0 To Math.Min(UBound(Show_Text), UBound(Show_Url))
                    ' A row is kept when either side is non-blank, and pipes are removed so the
                    ' "|" split on render stays aligned. Rows ("Song A","a.mp3"), (" ",""),
                    ' ("","b.mp3") become "Song A|a.mp3$$$|b.mp3".
                    If Trim(Show_Text(i)) <> "" Or Trim(Show_Url(i)) <> "" Then tempFlashMusic = tempFlashMusic & IIf(tempFlashMusic = "", "", "$$$") & Replace(Trim(Show_Text(i)), "|", "") & "|" & Replace(Trim(Show_Url(i)), "|", "")
                Next
            End If
            SlideShow_Text = Request.Form.GetValues("SlideShow_Text") : SlideShow_Url = Request.Form.GetValues("SlideShow_Url") : SlideShow_Exp = Request.Form.GetValues("SlideShow_Exp")
            tempFlashSlideShow = ""
            If Not SlideShow_Text Is Nothing And Not SlideShow_Url Is Nothing And Not SlideShow_Exp Is Nothing Then
                ' All three slide arrays must be present, and the loop runs to the shortest of
                ' them.
                For i = 0 To Math.Min(Math.Min(UBound(SlideShow_Text), UBound(SlideShow_Url)), UBound(SlideShow_Exp))
                    ' An explanation alone does not keep a row; text or picture must be non-blank.
                    ' The row ("Pic","p.jpg","") is stored as "Pic|p.jpg|", and a later row is
                    ' added after "$$$".
                    If Trim(SlideShow_Text(i)) <> "" Or Trim(SlideShow_Url(i)) <> "" Then tempFlashSlideShow = tempFlashSlideShow & IIf(tempFlashSlideShow = "", "", "$$$") & Replace(Trim(SlideShow_Text(i)), "|", "") & "|" & Replace(Trim(SlideShow_Url(i)), "|", "") & "|" & Replace(Trim(SlideShow_Exp(i)), "|", "")
                Next
            End If
            ' An ADODB Command with positional ? placeholders carries the values, so posted text
            ' is sent as parameter data rather than spliced into the SQL.
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Join puts "=?," between names and the tail adds the last "=?". With only SiteTitle
            ' and SiteUrl this gives "update SytaVex_Config set
            ' SiteTitle=?,SiteUrl=?,FlashMusic=?,FlashSlideShow=?". There is no WHERE, so every
            ' row of the table is set.
            cmd.CommandText = "update SytaVex_Config set " & Join(SiteFields, "=?,") & "=?,FlashMusic=?,FlashSlideShow=?"
            For Each f In SiteFields
                ' Placeholders are matched by position, so parameters must be appended in
                ' SiteFields order, followed by FlashMusic and then FlashSlideShow, exactly as the
                ' SQL lists them. Each value is trimmed, and a missing form field becomes "".
                cmd.Parameters.Append(cmd.CreateParameter(f, 203, 1, 0, Trim(Request.Form(f) & "")))
            Next
            cmd.Parameters.Append(cmd.CreateParameter("FlashMusic", 203, 1, 0, tempFlashMusic))
            cmd.Parameters.Append(cmd.CreateParameter("FlashSlideShow", 203, 1, 0, tempFlashSlideShow))
            ' The update runs only after both lists are built and all 27 parameters are appended.
            cmd.Execute()
            Flash_UnloadIncludeFiles()
            ' The second argument names the settings page, which reloads with default row counts.
            Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/SetSite.aspx")
        End If
        ' Request looks the name up across the query string, form and other collections. Val of a
        ' missing or non-numeric value is 0, so Math.Max raises it to 1. For example, "3" gives 3
        ' and "abc" gives 1.
        Num_1 = Math.Max(Val(Request("Num_1") & ""), 1) : Num_2 = Math.Max(Val(Request("Num_2") & ""), 1)
        ' The recordset type comes from the constants helper. Nothing moves the cursor, so every
        ' rs(f) below reads the first row returned. The table must hold at least one row, because
        ' with none there is no current record to read.
        rs = CreateObject(_Include_Const.CE_RS)
        rs.Open("select * from SytaVex_Config", Conn, 1, 1)
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Site settings</title></head><body><h3>Site settings</h3>")
        ' The form posts back to this page with Action=Save, so the save branch receives exactly
        ' the field names written here.
        Response.Write("<form method=""post"" action=""/System/SetSite.aspx?Action=Save""><table>")
        ' Labels are looked up by the same index i as the field names, relying on the pairing of
        ' the two arrays.
        For i = 0 To UBound(SiteFields)
            f = SiteFields(i)
            ' Only SiteDetail and SiteJs get a multi-line textarea; every other field is a
            ' single-line input.
            If f = "SiteDetail" Or f = "SiteJs" Then
                ' Appending "" turns a database null into an empty string before encoding.
                ' HtmlEncode keeps markup in the stored text from closing the textarea.
                Response.Write("<tr><td>" & SiteLabels(i) & "</td><td><textarea name=""" & f & """ rows=""4"" cols=""60"">" & Server.HtmlEncode(rs(f) & "") & "</textarea></td></tr>")
            Else
                ' HtmlEncode also encodes double quotes, so a stored value cannot end the value
                ' attribute early.
                Response.Write("<tr><td>" & SiteLabels(i) & "</td><td><input type=""text"" name=""" & f & """ size=""50"" value=""" & Server.HtmlEncode(rs(f) & "") & """ /></td></tr>")
            End If
        Next
        Response.Write("</table><h4>Background music</h4><table><tr><th>Name</th><th>File</th></tr>")
        ' Split of an empty column still yields one empty element, and the Parts <> "" test skips
        ' it. An empty list therefore draws only the blank rows.
        For Each Parts In Split(rs("FlashMusic") & "", "$$$")
            If Parts <> "" Then
                ' Appending "|" guarantees index 1 exists. "Song" becomes "Song|" and yields
                ' ("Song",""), while "Song A|a.mp3" yields ("Song A","a.mp3").
                Show_Text_1 = Split(Parts & "|", "|")(0) : Show_Url_1 = Split(Parts & "|", "|")(1)
                Response.Write("<tr><td><input type=""text"" name=""Show_Text"" value=""" & Server.HtmlEncode(Show_Text_1) & """ /></td><td><input type=""text"" name=""Show_Url"" size=""40"" value=""" & Server.HtmlEncode(Show_Url_1) & """ /></td></tr>")
            End If
        Next
        ' The blank rows reuse the names Show_Text and Show_Url, so on Save they extend the same
        ' posted arrays after the stored rows.
        For i = 1 To Num_1
            Response.Write("<tr><td><input type=""text"" name=""Show_Text"" /></td><td><input type=""text"" name=""Show_Url"" size=""40"" /></td></tr>")
        Next
        ' In VB, + binds tighter than &, so Num_1 + 1 is added before being joined to the text;
        ' Num_1 = 1 gives "Num_1=2". The link only reloads the form from the table with one more
        ' blank music row. It does not submit what has been typed.
        Response.Write("</table><p><a href=""/System/SetSite.aspx?Num_1=" & Num_1 + 1 & "&amp;Num_2=" & Num_2 & """>More rows</a></p><h4>Slide show</h4><table><tr><th>Text</th><th>Picture</th><th>Explanation</th></tr>")
        ' Stored slides are split the same way as music, with empty pieces skipped.
        For Each Parts In Split(rs("FlashSlideShow") & "", "$$$")
            If Parts <> "" Then
                ' Appending "||" guarantees indexes 1 and 2 exist. "Pic|p.jpg" becomes
                ' "Pic|p.jpg||" and yields ("Pic","p.jpg","").
                SlideShow_Text_1 = Split(Parts & "||", "|")(0) : SlideShow_Url_1 = Split(Parts & "||", "|")(1) : SlideShow_Exp_1 = Split(Parts & "||", "|")(2)
                Response.Write("<tr><td><input type=""text"" name=""SlideShow_Text"" value=""" & Server.HtmlEncode(SlideShow_Text_1) & """ /></td><td><input type=""text"" name=""SlideShow_Url"" value=""" & Server.HtmlEncode(SlideShow_Url_1) & """ /></td><td><input type=""text"" name=""SlideShow_Exp"" size=""40"" value=""" & Server.HtmlEncode(SlideShow_Exp_1) & """ /></td></tr>")
            End If
        Next
        ' The blank slide rows use the same three names, so Save pairs them by index with the
        ' stored rows above.
        For i = 1 To Num_2
            Response.Write("<tr><td><input type=""text"" name=""SlideShow_Text"" /></td><td><input type=""text"" name=""SlideShow_Url"" /></td><td><input type=""text"" name=""SlideShow_Exp"" size=""40"" /></td></tr>")
        Next
        ' This link keeps Num_1 and adds one blank slide row, following the same pattern as the
        ' music link.
        Response.Write("</table><p><a href=""/System/SetSite.aspx?Num_1=" & Num_1 & "&amp;Num_2=" & Num_2 + 1 & """>More rows</a></p><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' The recordset is closed only after every field and list has been written.
        rs.Close()
        ' Unloading last mirrors the setup done in Page_Load, so the helpers are released when the
        ' form path ends.
        Flash_UnloadIncludeFiles()
    End Sub

End Class
