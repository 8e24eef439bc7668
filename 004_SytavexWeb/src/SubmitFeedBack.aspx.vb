' Shows a visitor feedback form for one feedback class and stores what is submitted. Page_Load
' sets this page as the host object, builds the connection, function and filter helpers, and then
' runs Sytavex_Net_Page_Init. That method loads the class and its items once and uses the same
' item recordset both to write the HTML form and to read back the posted fields. Each helper is
' handed this page as its host before its own init runs. Nearly every member in the interface
' region only forwards to ASPX_Conn, ASPX_Function or ASPX_Inc_ConfigFilter, so none of them works
' until the helpers exist.
Partial Public Class _SubmitFeedBack
    Inherits System.Web.UI.Page
#Region "文件包含 Sytavex_Net_InitIncludeFiles 初始化......................."
    ''' <summary>
    ''' Each helper is created, given this page as its host and then initialised, in that order. The
    ''' host reference must already be set, which Page_Load does before calling here.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_ConfigFilter = New _Inc_ConfigFilter
        ASPX_Inc_ConfigFilter.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigFilter.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each helper unloads its own includes before its reference is cleared. Running this before
    ''' Sytavex_Net_InitIncludeFiles, or running it twice, would dereference Nothing.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles() '卸载包含文件 
        ASPX_Conn = Nothing '卸载文件
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles() '卸载包含文件 
        ASPX_Function = Nothing '卸载文件
        ASPX_Inc_ConfigFilter.Sytavex_Net_UnloadIncludeFiles() '卸载包含文件 
        ASPX_Inc_ConfigFilter = Nothing '卸载文件
    End Sub
#End Region
#Region "过程 Page_Load 页面初始化加载..........................."
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Must come first, because Sytavex_Net_InitIncludeFiles copies this reference into every
        ' helper it creates.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
#End Region
#Region "过程 Sytavex_Net_Page_Init 页面处理..........................."
    '访客反馈: GET 显示表单 CID 的字段(名为 Item+字段号); POST 检查必填字段, 按坏词表过滤后存入 Sytavex_FeedBack, 再回到来源页; 已登录会员的 UserID 与 UserName 取自会员 Cookie
    Public Sub Sytavex_Net_Page_Init()
        ' The Conn property reads ASPX_Conn.Conn, so the connection helper's page init has to run
        ' before the first command is bound to Conn further down.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigFilter.Sytavex_Net_Page_Init()
        ' Val gives 0 for a missing or non-numeric CID and reads leading digits only, so "12x"
        ' becomes 12 and "abc" becomes 0.
        CID = Val(Request("CID"))
        ' Appending "" turns a missing referer into an empty string; that string is the redirect
        ' target after a successful submit.
        preurl = Request.ServerVariables("HTTP_REFERER") & ""
        ' Content collects one "name: value" line per item during the POST pass and becomes the
        ' stored feedback body.
        Dim cmd = CreateObject("ADODB.Command"), Content = "", items As Object, Title As Object, value As Object
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ClassName,Intro from Sytavex_FeedClass where ID=?"
        ' ADO type 3 is a 4-byte integer and direction 1 is input; the value binds to the single ?
        ' placeholder by position.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, CID))
        rs = cmd.Execute()
        ' An unknown class, including CID 0 when no class has that ID, shows LangNothing with no
        ' target URL.
        If rs.EOF Then ReturnMsgBox(LangNothing, "")
        Title = rs("ClassName") & ""
        ' A new command object is used for each statement, so the parameter already appended for
        ' the class query is not carried into the next one.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Ordering by OrderID and then ID fixes the field order. The same order drives the
        ' rendered rows, the required-field checks and the lines of Content.
        cmd.CommandText = "select ID,ItemName,ItemType,ItemValue,IsMust from Sytavex_FeedItem where ClassID=? order by OrderID,ID"
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        items = cmd.Execute()
        ' Any request that is not a POST, such as a plain GET from a link, gets the empty form.
        If Request.HttpMethod <> "POST" Then
            ' The class name is HTML-encoded in the title and heading, while the intro goes
            ' through htmlencode2.
            Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & Server.HtmlEncode(Title) & "</title></head><body><h3>" & Server.HtmlEncode(Title) & "</h3><p>" & htmlencode2(rs("Intro") & "") & "</p>")
            ' Posting back with CID in the query string makes the POST pass reload the same class
            ' and the same item set.
            Response.Write("<form method=""post"" action=""SubmitFeedBack.aspx?CID=" & CID & """><table>")
            ' The product name and quantity rows appear only when ProName is in the query string;
            ' quantity starts at 1.
            If Request.QueryString("ProName") & "" <> "" Then Response.Write("<tr><td>" & LangFeedProName & "</td><td><input type=""text"" name=""ProName"" value=""" & Server.HtmlEncode(Request.QueryString("ProName")) & """ /></td></tr><tr><td>" & LangFeedProNum & "</td><td><input type=""text"" name=""ProNum"" value=""1"" /></td></tr>")
            Do While Not items.EOF
                ' Field names are "Item" plus the item ID, so item 7 becomes Item7, which the POST
                ' loop reads back. Splitting "Red|Green" on "|" gives two choices, and an empty
                ' ItemValue gives a single empty choice.
                Dim name = "Item" & items("ID"), choices = Split(items("ItemValue") & "", "|"), k
                ' Only an IsMust of exactly "1" marks the field with an asterisk, which matches
                ' the required test in the POST loop.
                Response.Write("<tr><td>" & Server.HtmlEncode(items("ItemName") & "") & If(items("IsMust") & "" = "1", " *", "") & "</td><td>")
                ' Type 0 is a text box, 1 a textarea and 2 a drop-down. An empty or non-numeric
                ' ItemType becomes 0 through Val, so it renders as a text box.
                Select Case Val(items("ItemType") & "")
                    Case 0 : Response.Write("<input type=""text"" name=""" & name & """ />")
                    Case 1 : Response.Write("<textarea name=""" & name & """ rows=""5"" cols=""50""></textarea>")
                    Case 2
                        Response.Write("<select name=""" & name & """>")
                        For k = 0 To UBound(choices)
                            Response.Write("<option>" & Server.HtmlEncode(choices(k)) & "</option>")
                        Next
                        Response.Write("</select>")
                    Case Else
                        For k = 0 To UBound(choices)
                            ' Type 3 renders radio buttons and every other remaining type renders
                            ' checkboxes. All boxes share one name, so several ticked values
                            ' arrive together under that single form key.
                            Response.Write("<label><input type=""" & If(Val(items("ItemType") & "") = 3, "radio", "checkbox") & """ name=""" & name & """ value=""" & Server.HtmlEncode(choices(k)) & """ />" & Server.HtmlEncode(choices(k)) & "</label> ")
                        Next
                End Select
                Response.Write("</td></tr>")
                items.MoveNext()
            Loop
            Response.Write("</table><p><input type=""submit"" value=""" & LangSubmit & """ /> <input type=""reset"" value=""" & LangReset & """ /></p></form></body></html>")
            ' Leaves before the POST handling, so a form display never validates or inserts
            ' anything.
            Exit Sub
        End If
        ' The item recordset is still at its first row here, because the render loop that would
        ' consume it only runs on the non-POST path.
        Do While Not items.EOF
            ' Trim makes a field containing only spaces count as empty. Ticked checkboxes arrive
            ' as one combined value for the field.
            value = Trim(Request.Form("Item" & items("ID")) & "")
            ' Only items with IsMust "1" are checked; an empty optional item passes and still adds
            ' a line such as "Phone: " to Content.
            If value = "" And items("IsMust") & "" = "1" Then ReturnMsgBox(LangFeedBoxMsg, "")
            ' For example, items Name and City answered Bob and Paris give "Name: Bob" CRLF "City:
            ' Paris" CRLF.
            Content = Content & items("ItemName") & ": " & value & vbCrLf
            items.MoveNext()
        Loop
        ' Both recordsets are closed once all posted values have been copied into Content and
        ' before the insert runs on the same connection.
        items.Close()
        rs.Close()
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' AddTime is filled by the database's Now(), and the eight placeholders are bound in the
        ' order of the parameters appended below.
        cmd.CommandText = "insert into Sytavex_FeedBack (ClassID,Title,Content,ProName,ProNum,UserID,UserName,IP,AddTime) values (?,?,?,?,?,?,?,?,Now())"
        cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, CID))
        ' Type 202 is a variable-length Unicode string of up to 255 characters. The stored title
        ' is the class name, not anything the visitor typed.
        cmd.Parameters.Append(cmd.CreateParameter("title", 202, 1, 255, Title))
        ' Type 203 is a long Unicode text, so size 0 is passed. The whole assembled Content is
        ' filtered once against the Badstr word list.
        cmd.Parameters.Append(cmd.CreateParameter("content", 203, 1, 0, FilterBadWord(Content, Badstr)))
        cmd.Parameters.Append(cmd.CreateParameter("proname", 202, 1, 255, FilterBadWord(Trim(Request.Form("ProName") & ""), Badstr)))
        ' Val turns a missing or non-numeric quantity into 0.
        cmd.Parameters.Append(cmd.CreateParameter("pronum", 3, 1, 4, Val(Request.Form("ProNum"))))
        ' The member ID comes from the member cookie named by cookiepublicname plus "_Member". Val
        ' stores 0 when that item is missing or not numeric.
        cmd.Parameters.Append(cmd.CreateParameter("userid", 3, 1, 4, Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserID"))))
        cmd.Parameters.Append(cmd.CreateParameter("username", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserName")))
        ' The client address as the server sees it, stored alongside the member fields.
        cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, Request.ServerVariables("REMOTE_ADDR") & ""))
        cmd.Execute()
        ' After the insert the visitor is sent back to the referring page with a fixed English
        ' message.
        ReturnMsgBox("Thank you, your feedback has been sent.", preurl)
    End Sub
#End Region
#Region "文件交互接口"
    ''======================主机类设置 开始============================
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Sytavex_Net_Page_Init takes rs, CID and preurl from this block, and the Lang* texts for
    ''' labels, messages and button captions. rs holds the class row and stays open until the POST
    ''' pass closes it.
    ''' </summary>
    Public rs As Object
    Public sql As Object
    ''' <summary>
    ''' Holds the Val result of the CID request value; it is used in the form action and in every
    ''' query of this page.
    ''' </summary>
    Public CID As Object
    Public FormID As Object
    ''' <summary>
    ''' Referer captured at page init and used as the return URL after a successful submit.
    ''' </summary>
    Public preurl As Object
    Public CheckCode As Object
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public SytavexLanguage As Object
    Public LangSkinResult As Object
    Public LangSkinMessage As Object
    Public LangRunSubErr As Object
    Public LangBarMessage As Object
    Public LangSource As Object
    Public LangAuthor As Object
    Public LangPreNextNo As Object
    Public LangInfoPre As Object
    Public LangInfoNext As Object
    Public LangProPre As Object
    Public LangProNext As Object
    ''' <summary>
    ''' Message shown when the requested feedback class is not found.
    ''' </summary>
    Public LangNothing As Object
    Public LangUserName As Object
    Public LangPassword As Object
    Public LangMemberReg As Object
    Public LangSearchHigh As Object
    Public LangSearchLow As Object
    Public LangSearchNumber As Object
    Public LangSelectDefault As Object
    Public LangSelectClass As Object
    Public LangSearchInfo As Object
    Public LangSearchPro As Object
    Public LangSInfoDefault As Object
    Public LangSProDefault As Object
    Public LangSearchErr As Object
    Public LangSearchAdv As Object
    Public LangSAdvIntro As Object
    Public LangSystemErr As Object
    Public LangSystemMsg As Object
    Public LangTrueName As Object
    Public LangGender As Object
    Public LangBirthday As Object
    Public LangIDNum As Object
    Public LangMarry As Object
    Public LangMarryNo As Object
    Public LangMarryYes As Object
    Public LangHeight As Object
    Public LangHeightUnit As Object
    Public LangLocation As Object
    Public LangWorkYear As Object
    Public LangEnLevel As Object
    Public LangNormal As Object
    Public LangGood As Object
    Public LangVeryGood As Object
    Public LangEnClass As Object
    Public LangEnClassRem As Object
    Public LangLanguage As Object
    Public LangPCLevel As Object
    Public LangEduLevel As Object
    Public LangEdu1 As Object
    Public LangEdu2 As Object
    Public LangEdu3 As Object
    Public LangEdu4 As Object
    Public LangEdu5 As Object
    Public LangEdu6 As Object
    Public LangEduIntro As Object
    Public LangWorkIntro As Object
    Public LangSpecial As Object
    Public LangJobFunction As Object
    Public LangSalary As Object
    Public LangSalaryRem As Object
    Public LangAvaliDay As Object
    Public LangAvaliDay1 As Object
    Public LangAvaliDay2 As Object
    Public LangAvaliDay3 As Object
    Public LangAvaliDay4 As Object
    Public LangAvaliDay5 As Object
    Public LangAvaliDay6 As Object
    Public LangSelfIntro As Object
    Public LangMale As Object
    Public LangFemale As Object
    Public LangAge As Object
    Public LangMobile As Object
    Public LangTel As Object
    Public LangEmail As Object
    Public LangQQ As Object
    Public LangMSN As Object
    Public LangIndustry As Object
    Public LangPosition As Object
    Public LangCompany As Object
    Public LangAddress As Object
    Public LangPostCode As Object
    Public LangHttp As Object
    Public LangTitle As Object
    Public LangContent As Object
    Public LangIsMasterShow As Object
    Public LangYes As Object
    Public LangNo As Object
    Public LangReset As Object
    Public LangSubmit As Object
    Public LangVoteSubmit As Object
    Public LangVoteView As Object
    Public LangVoteViewBtn As Object
    Public LangCodeID As Object
    Public LangPrice As Object
    Public LangMPrice As Object
    Public LangDetail As Object
    Public LangOrder As Object
    Public LangSPrice As Object
    Public LangRMB As Object
    Public LangPageFirst As Object
    Public LangPagePrev As Object
    Public LangPageNext As Object
    Public LangPageLast As Object
    Public LangPageTotal As Object
    Public LangPageUnit As Object
    Public LangPageCount As Object
    Public LangJobSalary As Object
    Public LangJobDetail As Object
    Public LangJobName As Object
    Public LangJobNum As Object
    Public LangJobZone As Object
    Public LangJobEnd As Object
    Public LangJobStart As Object
    Public LangJobManage As Object
    Public LangApplyName As Object
    Public LangApply As Object
    Public LangdownNum As Object
    Public LangdownFile As Object
    Public LangProCode As Object
    Public LangClickSelect As Object
    Public LangNavHome As Object
    Public LangMailSubmit As Object
    Public LangMailCancel As Object
    Public LangMailValue As Object
    Public LangVCodeName As Object
    Public LangVCode As Object
    Public LangVCodeTitle As Object
    ''' <summary>
    ''' LangFeedProName and LangFeedProNum label the optional product rows written when ProName is
    ''' in the query string.
    ''' </summary>
    Public LangFeedProName As Object
    Public LangFeedProNum As Object
    ''' <summary>
    ''' Message shown when a required item is posted empty.
    ''' </summary>
    Public LangFeedBoxMsg As Object
    ''' <summary>
    ''' Owns the database connection. Conn, ConnStr and DB below forward both get and set to it, so
    ''' reading them before Sytavex_Net_InitIncludeFiles dereferences Nothing.
    ''' </summary>
    Public ASPX_Conn As _Conn '数据库连接配置方法类
    ''' <summary>
    ''' Read again on every use, so each command is bound to whatever connection the helper holds at
    ''' that moment.
    ''' </summary>
    Public Property Conn As Object '数据连接,RS记录动态集方法
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr As Object '数据连接字符串
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB As Object '数据连接数据库类型
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    Function CloseConn() '关闭连接,释放资源
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Function CloseRs() '关闭数据集
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' These shared properties read shared members of _Conn, so they need neither a page instance
    ''' nor the helpers to be initialised.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            CE_Conn = _Conn.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS As Object
        Get
            CE_RS = _Conn.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO As Object
        Get
            CE_FSO = _Conn.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            CE_HTTP = _Conn.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            Charsetutf8 = _Conn.Charsetutf8
        End Get
    End Property
    Public ASPX_Function As _Function 'Function 公用方法类
    ''' <summary>
    ''' The three constants agree with each other: 8 bits per byte times 4 bytes per word gives the
    ''' 32 bits per word.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power expose the MD5 helper's tables by reading and writing
    ''' ASPX_Function.ASPX_Inc_MD5 directly.
    ''' </summary>
    Public Property m_lOnBits As Object
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Language text is stored in the language helper inside ASPX_Function, not on this page.
    ''' </summary>
    Public Property SytavexLangText As Object
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' The page's messages go through this wrapper with a target URL; an empty URL is passed for
    ''' validation errors and preurl after a successful submit.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        ASPX_Function.ReturnMsgBox(message, gourl) '动态语言输出
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB2(message) '动态语言输出
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB3(message) '动态语言输出
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB4(message) '动态语言输出
    End Sub
    ''' <summary>
    ''' The four md5 round steps and the bit helpers below forward their arguments unchanged to
    ''' ASPX_Function.ASPX_Inc_MD5.
    ''' </summary>
    Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object)
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object)
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object)
        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage As Object)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue As Object)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' stype is passed through unchanged to the MD5 helper, which decides how it affects the
    ''' result.
    ''' </summary>
    Public Function MD5(ByRef sMessage As Object, ByRef stype As Object)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' These Inc_Function wrappers take their arguments ByVal, unlike the MD5 wrappers above, so
    ''' the helper cannot change the caller's variables through them.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    ''' <summary>
    ''' Used on the assembled Content and on the product name, with Badstr as the word list.
    ''' </summary>
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' Used to encode the class intro before it is written into the form page.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Holds the filter settings; the properties below read and write its fields directly, so
    ''' changes affect every user of the helper.
    ''' </summary>
    Public ASPX_Inc_ConfigFilter As _Inc_ConfigFilter
    Public Property sqlfilter() As Object
        Get
            sqlfilter = ASPX_Inc_ConfigFilter.sqlfilter
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.sqlfilter = Value
        End Set
    End Property
    Public Property rsfilter() As Object
        Get
            rsfilter = ASPX_Inc_ConfigFilter.rsfilter
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.rsfilter = Value
        End Set
    End Property
    Public Property cachefilterdata() As Object
        Get
            cachefilterdata = ASPX_Inc_ConfigFilter.cachefilterdata
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.cachefilterdata = Value
        End Set
    End Property
    Public Property Nostr() As Object
        Get
            Nostr = ASPX_Inc_ConfigFilter.Nostr
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.Nostr = Value
        End Set
    End Property
    ''' <summary>
    ''' Read when the insert parameters are built, so filtering uses the word list the helper holds
    ''' at POST time.
    ''' </summary>
    Public Property Badstr() As Object
        Get
            Badstr = ASPX_Inc_ConfigFilter.Badstr
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.Badstr = Value
        End Set
    End Property
    ''' <summary>
    ''' LimitUser and LimitIP forward to the filter helper in the same way as Badstr.
    ''' </summary>
    Public Property LimitUser() As Object
        Get
            LimitUser = ASPX_Inc_ConfigFilter.LimitUser
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.LimitUser = Value
        End Set
    End Property
    Public Property LimitIP() As Object
        Get
            LimitIP = ASPX_Inc_ConfigFilter.LimitIP
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigFilter.LimitIP = Value
        End Set
    End Property
#End Region
End Class
