' Renders an admin page that lists visitor messages from SytaVex_Message, filtered by a keyword.
' When an ID is chosen, it also writes a form for that message that posts to MessageEdit.aspx.
' Page_Load makes the page its own host, builds three include objects and hands each the host,
' then Flash_Page_Init writes the whole HTML with Response.Write and unloads the includes. Nearly
' every property and function here only forwards to the function or Base64 object held inside
' ASPX_Include_ConnSiteData, or to ASPX_System_CheckAdmin. They therefore work only between
' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
Option Explicit On

Imports System.Web.HttpContext
Imports System.IO
Imports Microsoft.Win32

Imports System.Web
Imports System.Web.Caching


Partial Public Class _System_MessageList
	Inherits System.Web.UI.Page
       ''' <summary>
       ''' Holds the page itself once Page_Load runs; each include object gets this reference so it
       ''' can reach back to the page's public members.
       ''' </summary>
       Public Flash_Host_Class_Object
       ''' <summary>
       ''' Apart from Keyword, these late-bound fields are not assigned anywhere in this class;
       ''' being Public on the host object, they are reachable through Flash_Host_Class_Object.
       ''' </summary>
       Public Result
       ''' <summary>
       ''' Filled in Flash_Page_Init from the request, trimmed, and reused for the search box value
       ''' and the three query parameters.
       ''' </summary>
       Public Keyword
       Public SortID
       Public SortPath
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
	''' Order matters: the host must be set before Flash_InitIncludeFiles hands it out, and the
	''' includes must exist before Flash_Page_Init, which uses ASPX_Include_Const and Conn.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		'Put user code to initialize the page here
           Flash_Host_Class_Object = Me ' /// 获取父类句柄
           Flash_InitIncludeFiles()
           Flash_Page_Init()
	End Sub
       ''' <summary>
       ''' Each object is created, given the host, and only then asked to initialise itself, so its
       ''' own Flash_InitIncludeFiles already sees the host.
       ''' </summary>
       Public Sub Flash_InitIncludeFiles()
           ' // Initialized Include File
           ASPX_Include_Const = New _Include_Const ' // Common Class
           ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object ' // Give Host
           ASPX_Include_Const.Flash_InitIncludeFiles()
           ASPX_Include_ConnSiteData = New _Include_ConnSiteData
           ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object ' // Give Host
           ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
           ASPX_System_CheckAdmin = New _System_CheckAdmin
           ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object ' // Give Host
           ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
       End Sub
       ''' <summary>
       ''' Each include cleans up and is then dropped; after this, every forwarding member below
       ''' would late-bind on Nothing and throw, so nothing may call them afterwards.
       ''' </summary>
       Public Sub Flash_UnloadIncludeFiles()
           ' // Unload Include File
           ASPX_Include_Const.Flash_UnloadIncludeFiles()
           ASPX_Include_Const = Nothing
           ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
           ASPX_Include_ConnSiteData = Nothing
           ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
           ASPX_System_CheckAdmin = Nothing
       End Sub
       Public ASPX_Include_Const As _Include_Const
       Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
       Public ASPX_System_CheckAdmin As _System_CheckAdmin

       ''' <summary>
       ''' Reads the constant straight from the _Include_Base64 type, so unlike sBASE_64_CHARACTERS
       ''' it needs no include objects to exist.
       ''' </summary>
       Public Shared ReadOnly Property [BASE_64_CHARACTERS]
           Get
               Return (_Include_Base64.BASE_64_CHARACTERS)
           End Get
       End Property
       ''' <summary>
       ''' Both queries in Flash_Page_Init bind their commands to this connection, which lives on
       ''' ASPX_Include_ConnSiteData rather than the page.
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
       ''' Unlike the shared BASE_64_CHARACTERS, this goes through the instance chain, so it fails
       ''' once the includes are unloaded.
       ''' </summary>
       Public Property sBASE_64_CHARACTERS
           Get
               sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
           End Get
           Set(ByVal value)
               ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
           End Set
       End Property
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
       ''' The Base64 and Unicode helpers all forward to the Base64 object held by the function
       ''' object.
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
       ''' Forwards to the admin-check object rather than the function object used by CheckBadChar.
       ''' </summary>
       Public Function ReplaceBadChar(ByRef strChar)
           ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
       End Function
          '留言列表: 按关键字(主题、内容)筛选, 点一条即在下面列出其表单供回复, 提交到 MessageEdit(Result=1);
       '表单打开时把已有的回复记入 Cookies Data 的 ReplyContent, MessageEdit 据此判断回复是否改过而记下回复时间
       Public Sub Flash_Page_Init()
           Dim cmd, rs, ID, f
           ' The constant and admin-check includes run their page setup before any HTML is
           ' written.
           ASPX_Include_Const.Flash_Page_Init()
           ASPX_System_CheckAdmin.Flash_Page_Init()
           ' Concatenating "" turns a missing parameter into an empty string before Trim; Request
           ' searches the query string, form, cookies and server variables.
           Keyword = Trim(Request("Keyword") & "")
           ' Val reads leading digits, so "12abc" gives 12 and "abc" or a missing ID gives 0,
           ' which means no edit form.
           ID = Val(Request("ID") & "")
           ' Bound parameters keep the keyword out of the SQL text itself.
           cmd = CreateObject("ADODB.Command")
           cmd.ActiveConnection = Conn
           Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Messages</title></head><body><h3>Visitors' messages</h3>")
           ' The keyword is HTML-encoded so a quote in it cannot end the value attribute early.
           Response.Write("<form method=""get"" action=""/System/MessageList.aspx"">Word: <input type=""text"" name=""Keyword"" value=""" & Server.HtmlEncode(Keyword) & """ /> <input type=""submit"" value=""Find"" /></form>")
           Response.Write("<table border=""1""><tr><th>ID</th><th>Subject</th><th>Contact</th><th>Company</th><th>Sent</th><th>Answered</th><th></th></tr>")
           ' The three ? markers are bound in the order appended. An empty keyword makes the first
           ' test true, so every row is listed newest first; otherwise a row matches when the
           ' subject or the content contains the word.
           cmd.CommandText = "select * from SytaVex_Message where (?='' or mMesName like ? or mContent like ?) order by ID desc"
           ' 202 is adVarWChar and 1 is adParamInput. For Keyword "price" the values are "price",
           ' "%price%" and "%price%"; a % or _ typed by the user acts as a LIKE wildcard.
           cmd.Parameters.Append(cmd.CreateParameter("word", 202, 1, 255, Keyword))
           cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 255, "%" & Keyword & "%"))
           cmd.Parameters.Append(cmd.CreateParameter("content", 202, 1, 255, "%" & Keyword & "%"))
           rs = cmd.Execute()
           Do While Not rs.EOF
               ' Text columns are HTML-encoded while ID and the times are written raw; the Answer
               ' link reloads this page with the row's ID to open its form.
               Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("mMesName") & "") & "</td><td>" & Server.HtmlEncode(rs("mLinkman") & "") & "</td><td>" & Server.HtmlEncode(rs("mCompany") & "") & "</td><td>" & rs("mAddTime") & "</td><td>" & rs("mReplyTime") & "</td><td><a href=""/System/MessageList.aspx?ID=" & rs("ID") & """>Answer</a></td></tr>")
               rs.MoveNext()
           Loop
           ' Closed before the rs variable is reused for the single-message query.
           rs.Close()
           Response.Write("</table>")
           If ID <> 0 Then
               ' A fresh Command is needed because the first one already holds three parameters;
               ' reusing it would leave them ahead of the id parameter.
               cmd = CreateObject("ADODB.Command")
               cmd.ActiveConnection = Conn
               cmd.CommandText = "select * from SytaVex_Message where ID=?"
               ' 3 is adInteger, and its size is 0 because the type has a fixed length.
               cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
               rs = cmd.Execute()
               ' An unknown ID writes no form and sets no cookie, leaving only the list.
               If Not rs.EOF Then
                   ' Records the reply as it stood when the form opened; a Null reply is stored as
                   ' an empty string.
                   Response.Cookies("Data")("ReplyContent") = rs("mReplyContent") & ""
                   ' &amp; is the HTML escape for the ampersand, so the browser posts to
                   ' MessageEdit.aspx with both Result=1 and ID.
                   Response.Write("<h3>Message " & ID & "</h3><form method=""post"" action=""/System/MessageEdit.aspx?Result=1&amp;ID=" & ID & """><table>")
                   ' Each entry is "column|label". For "mZipCode|Post code" the input is named
                   ' mZipCode, prefilled from that recordset field, and labelled Post code. Any
                   ' column listed here must exist in SytaVex_Message, because rs reads it by that
                   ' name.
                   For Each f In New String() {"mMesName|Subject", "mLinkman|Contact", "mCompany|Company", "mAddress|Address", "mZipCode|Post code", "mTelephone|Telephone", "mFax|Fax", "mMobile|Mobile", "mEmail|E-mail"}
                       Response.Write("<tr><td>" & Split(f, "|")(1) & "</td><td><input type=""text"" name=""" & Split(f, "|")(0) & """ size=""50"" value=""" & Server.HtmlEncode(rs(Split(f, "|")(0)) & "") & """ /></td></tr>")
                   Next
                   Response.Write("<tr><td>Message</td><td><textarea name=""mContent"" rows=""6"" cols=""60"">" & Server.HtmlEncode(rs("mContent") & "") & "</textarea></td></tr>")
                   Response.Write("<tr><td>Answer</td><td><textarea name=""mReplyContent"" rows=""6"" cols=""60"">" & Server.HtmlEncode(rs("mReplyContent") & "") & "</textarea></td></tr></table>")
                   ' The stored times travel back in hidden fields so the post carries them
                   ' unchanged.
                   Response.Write("<input type=""hidden"" name=""mAddTime"" value=""" & DbTime(rs("mAddTime")) & """ /><input type=""hidden"" name=""mReplyTime"" value=""" & DbTime(rs("mReplyTime")) & """ />")
                   ' IIf evaluates both arms; both are plain strings here, and an empty reply time
                   ' leaves just the sent time.
                   Response.Write("<p>Sent " & rs("mAddTime") & IIf(rs("mReplyTime") & "" = "", "", ", answered " & rs("mReplyTime") & " by " & Server.HtmlEncode(rs("mAdminMark") & "")) & ". <input type=""submit"" value=""Save"" /></p></form>")
               End If
               rs.Close()
           End If
           Response.Write("</body></html>")
           ' The includes are released here, at the very end, because everything above still uses
           ' Conn and the include objects.
           Flash_UnloadIncludeFiles()
       End Sub
       '时间按数据库中的写法(yyyy-MM-dd HH:mm:ss)写入表单; 不是时间的照原样
       Private Function DbTime(ByVal Value)
           ' A Null value fails IsDate, and Null concatenated with "" becomes "", giving an empty
           ' hidden value. HH is the 24-hour clock, so 2 pm is written as 14. Values that are not
           ' dates are HTML-encoded because they land inside an attribute.
           If IsDate(Value) Then DbTime = Format(CDate(Value), "yyyy-MM-dd HH:mm:ss") Else DbTime = Server.HtmlEncode(Value & "")
       End Function
End Class
