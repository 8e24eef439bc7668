Option Strict Off
Option Explicit On

Imports Sytavex
Imports System.Web

Partial Public Class _System_FlashNavEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' This holds the page itself once Page_Load runs. It is the back-reference that each include
    ''' object receives.
    ''' </summary>
    Public Flash_Host_Class_Object As Object
    '点击按钮返回的数据
    Public Result As Object
    ''' <summary>
    ''' These navigation fields are untyped and start as Nothing until they are assigned.
    ''' </summary>
    Public ID As Object
    ''' <summary>
    ''' NavName, NavOtherName, NavUrl, FlashMould and NavImage hold text taken from the form on Save
    ''' or from the record when editing. SortID, Sequence, AboutType, ProductType and ParentID are
    ''' passed through Val on Save, so they hold numbers there.
    ''' </summary>
    Public NavName As Object
    Public NavOtherName As Object
    Public NavUrl As Object
    Public ParentID As Object
    Public SortID As Object
    Public FlashMould As Object
    Public SortPath As Object
    Public Sequence As Object
    Public NavImage As Object
    Public AboutType As Object
    Public ProductType As Object
    '系统文件
    Public SysRootDir As Object
    Public Str_Soft_Version As Object
    '数据库配置
    Public SytavexConfig As Object
    Public IsDatabaseType As Object
    Public SiteDataAccess As Object
    Public DEF_SQLserver As Object
    Public DEF_SQLdatabase As Object
    Public DEF_SQLusername As Object
    Public DEF_SQLpassword As Object
    '版本类型
    Public SystemVersionType As Object
    '管理员信息
    Public CompanyAdminName As Object
    Public CompanyAdminPurview As Object
    Public CompanyLoginSystem As Object
    Public CompanyAdminLoginCode As Object
    Public CompanyAdminLoginIP As Object
    Public EnableSiteManageCode As Object
    Public SiteManageCode As Object

    '引入文件
    Public ASPX_Include_Const As _Include_Const
    '引入连接数据库文件
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData

    '引入权限文件
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    ''' <summary>
    ''' The three include objects are built in a fixed order: constants, then the connection, then
    ''' the admin check. Each gets the host reference before its own Flash_InitIncludeFiles runs, so
    ''' anything it reads through the host during init can already reach this page.
    ''' </summary>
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

    ''' <summary>
    ''' This assumes Flash_InitIncludeFiles has run. Calling it before that, or twice, throws a
    ''' NullReferenceException on the first field, because each field is left as Nothing.
    ''' </summary>
    Public Sub Flash_UnloadIncludeFiles()
        ' Flash_Page_Init calls this just before each ReturnMsgBox and again after the form has
        ' been written.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing
    End Sub

    ''' <summary>
    ''' Flash_Page_Init reads the include objects straight away, so it has to come after
    ''' Flash_InitIncludeFiles. Moving it first would make its first call fail on a Nothing field.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before Flash_InitIncludeFiles, because that routine copies the field into
        ' each include object. Reversing the two lines would hand every include Nothing instead of
        ' this page.
        Flash_Host_Class_Object = Me
        Flash_InitIncludeFiles()
        Flash_Page_Init()
    End Sub

    ''' <summary>
    ''' This is Shared and reads nothing from the include objects. It is separate from the instance
    ''' property sBASE_64_CHARACTERS, which goes through the include chain.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property

    ''' <summary>
    ''' This reads and writes through ASPX_Include_ConnSiteData, so it only works after
    ''' Flash_InitIncludeFiles. Before that, the include field is Nothing and any access throws.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Include_ConnSiteData.Conn
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.Conn = Value
        End Set
    End Property

    ''' <summary>
    ''' This forwards to the connection include in the same way as Conn, so it has the same need for
    ''' Flash_InitIncludeFiles to have run first.
    ''' </summary>
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ConnStr = Value
        End Set
    End Property

    '公司信息
    Public Property SiteTitle()
        Get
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

    '网站flash信息
    Public Property FlashMusic()
        Get
            ' The Flash settings use the same two-level path as the company fields above and add
            ' no logic of their own.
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

    '网站html信息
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

    '字符处理
    Public Property sBASE_64_CHARACTERS()
        Get
            ' This reaches three levels down, to the Base64 object inside the function object. It
            ' is the instance value and not the Shared BASE_64_CHARACTERS property.
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    '公共函数
    '公司信息
    Public Sub SiteInfo()
        ' This forwards with no arguments and returns nothing. Any effect lands on the nested
        ' function object.
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    '检查非法字符
    Public Function CheckBadChar(ByRef strChar)
        ' strChar is passed ByRef and handed straight on, so the callee can change the caller's
        ' variable.
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    '是否在flash域名下
    Public Function CheckFlashDomain()
        ' The result is whatever the function object returns. Nothing here adds to it or changes
        ' it.
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    '检查文件存在
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    '读取文本文件
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ' Both Fileurl and Charset are ByRef, so the caller's variables go straight through to the
        ' function object's ReadText.
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    '字符处理
    Public Function Base64Encode(ByVal asContents)
        ' The Base64 and Unicode helpers in this group take their argument ByVal and return the
        ' nested Base64 object's result unchanged.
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

    ''' <summary>
    ''' Unlike the ByVal helpers above, this one passes asContents by reference, so the callee can
    ''' change the caller's variable.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    '检查非法字符
    Public Function ReplaceBadChar(ByRef strChar)
        ' Unlike CheckBadChar, this goes to the admin-check include and not the function object.
        ' The two are separate routines.
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    'Flash 导航: 无 Result 时为表单(有 ID 为修改, 否则添加, 添加时可选上级导航); Result=Save 保存(须有名称; FlashMould 为 Link 时须有地址, 否则须在 FlashSort 中选出页面或分类); Result=Del 删除(连同下级)
    Public Sub Flash_Page_Init()
        ' rs holds the record when editing. Options holds the parent choices when adding. Moulds
        ' collects the option tags for the FlashMould select, and m is the loop variable.
        Dim rs, Options, Moulds, m
        ' Only the constants and admin-check includes get a page-init call here. Both run before
        ' the request is read, so whatever they do happens before Save or Del touches the table.
        ASPX_Include_Const.Flash_Page_Init()
        ASPX_System_CheckAdmin.Flash_Page_Init()
        ' Appending "" turns a missing value into an empty string, so Select Case compares
        ' strings. With no Result, neither case matches and the code falls through to the form.
        Result = Request("Result") & ""
        ' Val gives 0 for a missing or non-numeric ID, and 0 means add. For example, "12abc" gives
        ' 12 and "abc" gives 0.
        ID = Val(Request("ID") & "")
        Select Case Result
            Case "Save"
                ' NavName and NavUrl are trimmed, so a name of only spaces counts as empty.
                ' NavOtherName is kept as sent.
                NavName = Trim(Request.Form("NavName") & "") : NavOtherName = Request.Form("NavOtherName") & "" : NavUrl = Trim(Request.Form("NavUrl") & "")
                FlashMould = Request.Form("FlashMould") & "" : SortID = Val(Request.Form("SortID") & "") : Sequence = Val(Request.Form("Sequence") & "")
                NavImage = Request.Form("NavImage") & "" : AboutType = Val(Request.Form("AboutType") & "") : ProductType = Val(Request.Form("ProductType") & "")
                ' The checks run in order, and the first one that fails replaces Result with its
                ' message. For example, FlashMould "News" with SortID 0 and a name gives the pick
                ' message. FlashMould "Link" with an address passes even when SortID is 0.
                If NavName = "" Then
                    Result = "Enter the name of the item."
                ElseIf FlashMould = "Link" And NavUrl = "" Then
                    Result = "Enter the address of the link."
                ElseIf FlashMould <> "Link" And SortID = 0 Then
                    Result = "Pick the page or sort that the item opens."
                End If
                ' If Result still equals "Save", every check passed. Otherwise it now holds the
                ' message, and ReturnMsgBox gets an empty address.
                If Result <> "Save" Then
                    Flash_UnloadIncludeFiles()
                    Call New Sytavex.Web._Function().ReturnMsgBox(Result, "")
                End If
                ' An ID of 0 inserts a new row. ParentID is only read here, so an edit never moves
                ' an item to another parent.
                If ID = 0 Then
                    ParentID = Val(Request.Form("ParentID") & "")
                    ' The new row's SortPath is derived from the chosen parent's path by the
                    ' connection include. A ParentID of 0 comes from the top-level option.
                    SortPath = ASPX_Include_ConnSiteData.ParentSortPath("SytaVex_FlashNav", ParentID)
                    ' The eleven ? marks bind in order to the eleven values that follow, so the
                    ' column list and the argument list must change together.
                    Query("insert into SytaVex_FlashNav (NavName,NavOtherName,NavUrl,FlashMould,SortID,Sequence,NavImage,AboutType,ProductType,ParentID,SortPath) values (?,?,?,?,?,?,?,?,?,?,?)", NavName, NavOtherName, NavUrl, FlashMould, SortID, Sequence, NavImage, AboutType, ProductType, ParentID, SortPath)
                    ' This runs after the insert, so the new row already exists when the path
                    ' taken from the parent is passed in.
                    ASPX_Include_ConnSiteData.SetNewSortPath("SytaVex_FlashNav", SortPath)
                Else
                    ' The update leaves ParentID and SortPath unchanged. ID is last because it
                    ' binds to the ? in the WHERE clause.
                    Query("update SytaVex_FlashNav set NavName=?,NavOtherName=?,NavUrl=?,FlashMould=?,SortID=?,Sequence=?,NavImage=?,AboutType=?,ProductType=? where ID=?", NavName, NavOtherName, NavUrl, FlashMould, SortID, Sequence, NavImage, AboutType, ProductType, ID)
                End If
                Flash_UnloadIncludeFiles()
                ' A successful save sends the message with the list page as its address.
                Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/FlashNavList.aspx")
            Case "Del"
                ' Del uses only the ID read from the request. No form fields are read on this
                ' path.
                ASPX_Include_ConnSiteData.DeleteTree("SytaVex_FlashNav", ID)
                Flash_UnloadIncludeFiles()
                Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/FlashNavList.aspx")
        End Select
        ' These defaults hold when adding: the parent list starts empty and the mould select
        ' preselects About. The edit branch overwrites FlashMould from the record.
        Options = ""
        FlashMould = "About"
        If ID <> 0 Then
            ' FoundOrBack is given the query result, a message and the list address. Its return is
            ' used as a record set below.
            rs = ASPX_System_CheckAdmin.FoundOrBack(Query("select * from SytaVex_FlashNav where ID=?", ID), "There is no such item.", "/System/FlashNavList.aspx")
            ' FlashMould has "" appended so that a null column becomes an empty string before the
            ' mould loop compares it. In that case no option is marked and the browser shows the
            ' first one.
            NavName = rs("NavName") : NavOtherName = rs("NavOtherName") : NavUrl = rs("NavUrl") : FlashMould = rs("FlashMould") & "" : SortID = rs("SortID")
            Sequence = rs("Sequence") : NavImage = rs("NavImage") : AboutType = rs("AboutType") : ProductType = rs("ProductType")
            ' The record set is closed once every field has been copied into the page fields.
            rs.Close()
        Else
            ' The parent options are built only when adding, because only the add form shows the
            ' Under select.
            Options = ASPX_Include_ConnSiteData.SortOptions("SytaVex_FlashNav", "NavName")
        End If
        Moulds = ""
        ' Each of the five mould names becomes an option, and the one equal to FlashMould gets
        ' selected. For example, "Video" marks the fourth option.
        For Each m In New String() {"About", "News", "Image", "Video", "Link"}
            Moulds = Moulds & "<option value=""" & m & """" & IIf(m = FlashMould, " selected=""selected""", "") & ">" & m & "</option>"
        Next
        ' The heading switches on ID in the same way as the insert and update choice in the Save
        ' branch.
        Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Navigation item</title></head><body><h3>" & IIf(ID = 0, "Add a navigation item", "Edit a navigation item") & "</h3>")
        ' The form posts back to this page with Result and ID in the query string. Request reads
        ' the query string as well as the form, so Save finds both. The &amp; in the attribute
        ' reaches the browser as a plain &.
        Response.Write("<form method=""post"" action=""/System/FlashNavEdit.aspx?Result=Save&amp;ID=" & ID & """>")
        ' HtmlEncode is given the value with "" appended, so a field that is still Nothing is
        ' written as an empty attribute.
        Response.Write("<p>Name: <input type=""text"" name=""NavName"" value=""" & Server.HtmlEncode(NavName & "") & """ /> Other name: <input type=""text"" name=""NavOtherName"" value=""" & Server.HtmlEncode(NavOtherName & "") & """ /></p>")
        ' The Under select is written only when adding, which matches the only place where
        ' ParentID is read.
        If ID = 0 Then Response.Write("<p>Under: <select name=""ParentID""><option value=""0"">(top level)</option>" & Options & "</select></p>")
        ' The hidden SortID goes through Val, so it shows 0 when unset, and SortName then stays
        ' blank. SortID 7 would show "No. 7". The Pick link opens FlashSort in a window named pick
        ' and passes the currently selected mould as Datafrom.
        Response.Write("<p>Opens: <select name=""FlashMould"" id=""FlashMould"">" & Moulds & "</select> <input type=""hidden"" name=""SortID"" id=""SortID"" value=""" & Val(SortID & "") & """ /><input type=""text"" id=""SortName"" readonly=""readonly"" value=""" & IIf(Val(SortID & "") = 0, "", "No. " & SortID) & """ /> <a href=""/System/FlashSort.aspx"" onclick=""window.open(this.href+'?Datafrom='+document.getElementById('FlashMould').value,'pick','width=400,height=500');return false;"">Pick</a></p>")
        Response.Write("<p>Link address: <input type=""text"" name=""NavUrl"" size=""50"" value=""" & Server.HtmlEncode(NavUrl & "") & """ /></p>")
        ' Val writes 0 when Sequence is unset, so a new form starts with order 0.
        Response.Write("<p>Order: <input type=""text"" name=""Sequence"" size=""4"" value=""" & Val(Sequence & "") & """ /> Picture: <input type=""text"" name=""NavImage"" value=""" & Server.HtmlEncode(NavImage & "") & """ /></p>")
        Response.Write("<p>About type: <input type=""text"" name=""AboutType"" size=""3"" value=""" & Val(AboutType & "") & """ /> Product type: <input type=""text"" name=""ProductType"" size=""3"" value=""" & Val(ProductType & "") & """ /></p>")
        Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
        ' This is reached after the whole page has been written, and it releases the include
        ' objects.
        Flash_UnloadIncludeFiles()
    End Sub
    '执行带参数的 SQL(? 依次取 Values), 返回记录集
    Private Function Query(ByVal Text, ByVal ParamArray Values())
        ' ParamArray gathers the trailing arguments into Values, which is passed on as one array.
        ' For example, Query("... where ID=?", 5) passes an array holding 5.
        Query = ASPX_Include_ConnSiteData.Query(Text, Values)
    End Function

End Class
