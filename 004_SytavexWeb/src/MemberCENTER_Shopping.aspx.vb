Partial Public Class _MemberCENTER_Shopping
	Inherits System.Web.UI.Page
        ''' <summary>
        ''' Page_Load sets this to the page itself before any part is linked. The link step hands
        ''' the same value to each of the seven parts, so they all point back at one host.
        ''' </summary>
        Public Sytavex_Net_Host_Class_Object As Object
        ''' <summary>
        ''' Untyped public fields, bound late as Object. ASP.NET builds a new page object for each
        ''' request, so these start as Nothing on every load and keep nothing between requests.
        ''' </summary>
        Public CodeID, PID, ProName, sqlm, rsm,TrueName, Tel, Mobile, Fax, Address, PostCode, Email As Object
        Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName As Object 
        ''' <summary>
        ''' Page_Init reuses rs for each product lookup. Every cart item replaces it with a new
        ''' recordset, which is closed before the next item is read.
        ''' </summary>
        Public SqlDatabaseName,SqlUsername,SqlPassword,sql, rs As Object 
        ''' <summary>
        ''' Page_Init takes its column headings and form labels from these fields. A field left as
        ''' Nothing joins the HTML as empty text, so that heading or label comes out blank.
        ''' </summary>
        Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre As Object 
        Public LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg As Object 
        Public LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo As Object 
        Public LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro As Object 
        Public LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum As Object 
        Public LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation As Object 
        Public LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem As Object 
        Public LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6 As Object 
        Public LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay As Object 
        Public LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro As Object 
        Public LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN As Object 
        Public LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent As Object 
        Public LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView As Object 
        ''' <summary>
        ''' LangOrder becomes the caption of the order form's submit button, and LangPrice and
        ''' LangMPrice head the two price columns of the cart table.
        ''' </summary>
        Public LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice As Object 
        Public LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit As Object 
        Public LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd As Object 
        Public LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode As Object 
        Public LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName As Object 
        Public LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg As Object 

        ''' <summary>
        ''' Filled by Sytavex_Net_InitIncludeFiles and cleared by Sytavex_Net_UnloadIncludeFiles.
        ''' Outside that span each of these is Nothing.
        ''' </summary>
        Public ASPX_Conn As _Conn
        ''' <summary>
        ''' Besides its own helpers, this part is the route to the MD5, language and general
        ''' function members that many forwarding members below reach through it.
        ''' </summary>
        Public ASPX_Function As _Function
        Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
        Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
        ''' <summary>
        ''' The header, left and footer parts write page output in their Page_Init. Page_Init runs
        ''' header and left before the cart markup and footer after it, on both the empty-cart path
        ''' and the full path.
        ''' </summary>
        Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
        Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
        Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
        
    ''' <summary>
    ''' Creates each shared part, gives it this page as host, then runs the part's own link step.
    ''' The host is handed over before the part's init runs, so that init already sees the page.
    ''' Parts are built in the order shown, connection first and footer last. Each call replaces any
    ''' part already held, so a second call builds fresh parts.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
    ' The condition is always true, so this block always runs. The same holds for every block
    ' below.
    IF 1 = 1 Then
                ' The connection part comes first. Page_Init later binds every ADODB.Command to
                ' Conn, which reads ASPX_Conn.Conn, so this part must exist before that code runs.
                ASPX_Conn = New _Conn
                ' The value copied here is this page's host field. It is Nothing unless Page_Load,
                ' or another caller, set it first.
                ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_Conn.Sytavex_Net_InitIncludeFiles()
             End  IF
    IF 1 = 1 Then
                ' ASPX_Function must be linked before any MD5, language or helper forwarder is
                ' used, since those reach through it into its inner members.
                ASPX_Function = New _Function
                ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_Function.Sytavex_Net_InitIncludeFiles()
             End  IF
             IF 1 = 1 Then
                ' Site settings part: every property from sqlsetting to dataskin reads and writes
                ' through this field.
                ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
                ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
             End  IF
             IF 1 = 1 Then
                ' Member settings part, the target of the forwarders from sqlmember to IsLogin.
                ASPX_Inc_ConfigMember = New _Inc_ConfigMember
                ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()
             End  IF
             IF 1 = 1 Then
                ' The three layout parts are linked last. Linking only prepares them; the order of
                ' their visible output is fixed by the calls in Page_Init.
                ASPX_MemberCENTER_Header = New _MemberCENTER_Header
                ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
             End  IF
             IF 1 = 1 Then
                ASPX_MemberCENTER_Left = New _MemberCENTER_Left
                ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
             End  IF
             IF 1 = 1 Then
                ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
                ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
                ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
             End  IF
 End Sub
   ''' <summary>
   ''' Call this only after Sytavex_Net_InitIncludeFiles. Each field is Nothing until then and is set
   ''' back to Nothing here. Calling this twice, or before linking, throws NullReferenceException on
   ''' the first part. Parts are released in the same order they were linked.
   ''' </summary>
   Public Sub Sytavex_Net_UnloadIncludeFiles()
             IF 1 = 1 Then
                ' The part's own unload runs while this page still holds it, and the field is
                ' cleared only afterwards.
                ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
                ' With the field cleared, any forwarding member used afterwards throws instead of
                ' reaching a released part.
                ASPX_Conn = Nothing
             End  IF
             IF 1 = 1 Then
                ' Clearing this also cuts the path used by the MD5, language and helper
                ' forwarders, so from here on they throw just as the direct Function members do.
                ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
                ASPX_Function = Nothing
             End  IF
             IF 1 = 1 Then
                ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
                ASPX_Inc_ConfigSetting = Nothing
             End  IF
             IF 1 = 1 Then
                ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles()
                ASPX_Inc_ConfigMember = Nothing
             End  IF
             IF 1 = 1 Then
                ' Layout parts are released after the data and settings parts, again matching the
                ' link order.
                ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
                ASPX_MemberCENTER_Header = Nothing
             End  IF
             IF 1 = 1 Then
                ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
                ASPX_MemberCENTER_Left = Nothing
             End  IF
             IF 1 = 1 Then
                ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
                ASPX_MemberCENTER_Footer = Nothing
             End  IF
    End  Sub
    '购物车: Cookie 中的商品(编号=数量)及小计(有会员价按会员价), 可改数量, 删除或清空(ShoppingSave.aspx); 登录会员可下订单(OrderSave.aspx), 表单预先填入其资料
    Public Sub Sytavex_Net_Page_Init()
        ' The connection, helper and two settings parts run their page step before anything is
        ' written, so their setup is finished before the cart queries use Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
        ' The cart is one cookie whose name is the shared cookie prefix plus _Cart. Each subkey is
        ' a product ID and its value is the quantity. total starts at zero and changes only in the
        ' loop below.
        Dim cart = Request.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Cart"), total = 0, cmd, k, num, price, names, labels, values, i
        ' Header and left output go out before the cart heading, so they appear above it even when
        ' the cart is empty.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        Response.Write("<h2>Shopping cart</h2>")
        ' A missing cookie and a cookie with no subkeys are treated alike. On this path the member
        ' query never runs, so no order form is offered, but the footer is still written before
        ' leaving.
        If cart Is Nothing OrElse cart.Values.Count = 0 Then
            Response.Write("<p>Your cart is empty.</p>")
            ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
            Exit Sub
        End If
        ' The table has seven columns: code, name, list price, member price, quantity, subtotal
        ' and a remove link. The form posts every quantity box to the Edit action at once.
        Response.Write("<form method=""post"" action=""ShoppingSave.aspx?Action=Edit""><table id=""cart""><tr><th>" & LangProCode & "</th><th>" & LangFeedProName & "</th><th>" & LangPrice & "</th><th>" & LangMPrice & "</th><th>" & LangFeedProNum & "</th><th>Subtotal</th><th></th></tr>")
        ' One query runs per cart entry, each on a fresh ADODB.Command bound to the shared
        ' connection, so a cart of n items runs n lookups.
        For Each k In cart.Values.AllKeys
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = "select ID,Title,CodeID,Price,MPrice from Sytavex_Product where ID=?"
            ' In ADO, 3 is adInteger and 1 is adParamInput, with a size of 4 bytes. The key is
            ' joined with an empty string first so that Val always gets text. A key such as "12"
            ' gives 12, while a key with no leading digits gives 0.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(k & "")))
            rs = cmd.Execute()
            ' A key that matches no product writes no row and adds nothing to the total. The
            ' recordset is still closed below.
            If Not rs.EOF Then
                ' PID, CodeID and ProName are page fields, so after the loop they hold the values
                ' of the last product found.
                PID = rs("ID") : CodeID = rs("CodeID") : ProName = rs("Title")
                ' The cookie value is read as a number, so "3" gives 3. A blank value gives 0, and
                ' the row still shows, with a subtotal of 0.00.
                num = Val(cart.Values(k) & "")
                ' The member price is used whenever it is above zero; otherwise the list price is
                ' used. Example: Price 100 and MPrice 80 give 80, while MPrice 0 or empty gives
                ' 100. This choice is made for every visitor, before the sign-in check further
                ' down.
                price = IIf(Val(rs("MPrice") & "") > 0, Val(rs("MPrice") & ""), Val(rs("Price") & ""))
                ' Running total of line amounts: with a price of 80 and a quantity of 3, 240 is
                ' added here.
                total = total + price * num
                ' Both raw prices are shown as stored, formatted to two decimals, so an item
                ' without a member price shows 0.00 in that column while its list price is the one
                ' used. Code and title are HTML-encoded because they come from the database.
                Response.Write("<tr><td>" & Server.HtmlEncode(CodeID & "") & "</td><td>" & Server.HtmlEncode(ProName & "") & "</td><td>" & Format(Val(rs("Price") & ""), "0.00") & "</td><td>" & Format(Val(rs("MPrice") & ""), "0.00") & "</td>")
                ' Each box is named Num_ plus the product ID, which is how the Edit action can
                ' tell which quantity belongs to which product. The ampersand in the remove link
                ' is written as &amp; because it sits inside an HTML attribute.
                Response.Write("<td><input type=""text"" name=""Num_" & PID & """ value=""" & num & """ size=""4"" /></td><td>" & Format(price * num, "0.00") & "</td><td><a href=""ShoppingSave.aspx?Action=Del&amp;ID=" & PID & """>Remove</a></td></tr>")
            End If
            ' This runs on both branches, so a missing product does not leave a recordset open
            ' before rs is replaced on the next pass.
            rs.Close()
        Next
        ' colspan 5 covers the five columns before Subtotal, so the grand total lands under the
        ' line subtotals. The trailing empty cell fills the remove column.
        Response.Write("<tr><td colspan=""5"">Total</td><td>" & Format(total, "0.00") & "</td><td></td></tr></table>")
        Response.Write("<p><input type=""submit"" value=""Update quantities"" /> <a href=""ShoppingSave.aspx?Action=Clear"">Empty the cart</a></p></form>")
        ' Only a member whose ID and password both match the cookie, whose IsCheck is 1 and whose
        ' IsLock is 0 gets a row. Any other case is handled as signed out.
        sqlm = "select * from Sytavex_Member where ID=? and PassWord=? and IsCheck=1 and IsLock=0"
        ' A fresh command is used for the member query; the command from the last loop pass is not
        ' reused.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = sqlm
        ' ADO binds ? markers by position, so the ID must be appended before the password. The
        ' UserID subkey of the _Member cookie goes through Val, so a missing or non-numeric value
        ' becomes 0.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserID"))))
        ' 202 is ADO's adVarWChar, as an input of up to 50 characters. The cookie's PassWord
        ' subkey is compared as it stands with the stored column.
        cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "PassWord")))
        rsm = cmd.Execute()
        ' The cart stays visible either way; only the order form depends on a matching member row.
        If rsm.EOF Then
            Response.Write("<p>Please <a href=""Login.aspx"">sign in</a> to place the order.</p>")
        Else
            ' Fax is not read from the member row, so its box below starts from the page field
            ' instead, which nothing in this method assigns.
            TrueName = rsm("TrueName") : Tel = rsm("Tel") : Mobile = rsm("Mobile") : Address = rsm("Address") : PostCode = rsm("PostCode") : Email = rsm("Email")
            Response.Write("<h3>Place the order</h3><form method=""post"" action=""OrderSave.aspx"">")
            ' names, labels and values are parallel arrays: index i gives one input's field name,
            ' caption and starting text. They must keep the same length and order, since the loop
            ' runs only to the last index of names. Example: i = 3 yields the Fax box with the
            ' plain caption Fax.
            names = Split("TrueName,Tel,Mobile,Fax,Address,PostCode,Email", ",")
            labels = New Object() {LangTrueName, LangTel, LangMobile, "Fax", LangAddress, LangPostCode, LangEmail}
            values = New Object() {TrueName, Tel, Mobile, Fax, Address, PostCode, Email}
            For i = 0 To UBound(names)
                ' Member values are HTML-encoded because they are placed inside the value
                ' attribute. Joining each value with an empty string first turns Nothing into
                ' empty text.
                Response.Write("<p>" & labels(i) & ": <input type=""text"" name=""" & names(i) & """ maxlength=""100"" value=""" & Server.HtmlEncode(values(i) & "") & """ /></p>")
            Next
            ' The remark box always starts empty, and the submit caption comes from LangOrder. The
            ' cart lines are not in this form; only the contact fields and the remark are posted.
            Response.Write("<p>Remark: <textarea name=""Remark"" rows=""3"" cols=""40""></textarea></p><p><input type=""submit"" value=""" & LangOrder & """ /></p></form>")
        End If
        ' This runs on both branches, after the sign-in message or the form, and before the footer
        ' is written last.
        rsm.Close()
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' This handles the page's Load event, so the parts are linked again on every request,
    ''' postbacks included.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As System.Object,ByVal e As System.EventArgs) Handles MyBase.Load
        ' Set the host to this page before linking the parts. Each part copies this field while it
        ' is linked, so setting it later would leave every part holding Nothing.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

''' <summary>
''' This property has no value of its own. Reads and writes go straight to ASPX_Conn, so a change
''' made here is seen by anything else holding that part. Every forwarding property in this class
''' works the same way.
''' </summary>
Public Property  [Conn] As Object         
     Get 
           ' Page_Init assigns this to each command's ActiveConnection, so the value held by the
           ' connection part is what every product and member query runs on.
           return ASPX_Conn.Conn
     End Get  
     Set(value As Object )
           ASPX_Conn.Conn = value
     End Set  
End Property  
Public Property  [ConnStr] As Object         
     Get 
           return ASPX_Conn.ConnStr
     End Get  
     Set(value As Object )
           ' A write replaces the part's connection string for the rest of this request. The part
           ' is built again on the next request by the link step.
           ASPX_Conn.ConnStr = value
     End Set  
End Property  
Public Property  [DB] As Object         
     Get 
           return ASPX_Conn.DB
     End Get  
     Set(value As Object )
           ASPX_Conn.DB = value
     End Set  
End Property  
Public Function [CloseConn]()  
           ' The function is declared without a return type, so the result is an Object carrying
           ' whatever the part's CloseConn returns.
           Return  ASPX_Conn.CloseConn()
End Function  
Public Function [CloseRs]()  
           ' Returns the part's CloseRs result as an Object, with no step of its own before or
           ' after.
           Return  ASPX_Conn.CloseRs()
End Function  
''' <summary>
''' Shared and constant, so this can be read without a page instance and before the parts are
''' linked, unlike the instance members. The same holds for the other constants down to
''' BITS_TO_A_WORD.
''' </summary>
Public Shared ReadOnly Property [CE_Conn] As Object
     Get 
           ' Each read returns the String "server" boxed as Object. CE_RS, CE_FSO and CE_HTTP
           ' return the same text.
           Return "server"
     End Get  
End Property  
Public Shared ReadOnly Property [CE_RS] As Object
     Get 
           Return "server"
     End Get  
End Property  
Public Shared ReadOnly Property [CE_FSO] As Object
     Get 
           Return "server"
     End Get  
End Property  
Public Shared ReadOnly Property [CE_HTTP] As Object
     Get 
           Return "server"
     End Get  
End Property  
Public Shared ReadOnly Property [Charsetutf8] As Object
     Get 
           ' The text is just the three letters utf, with no suffix, so any comparison against it
           ' must match that exactly.
           Return "utf"
     End Get  
End Property  
Public Shared ReadOnly Property [BITS_TO_A_BYTE] As Object
     Get 
           Return 8
     End Get  
End Property  
Public Shared ReadOnly Property [BYTES_TO_A_WORD] As Object
     Get 
           Return 4
     End Get  
End Property  
''' <summary>
''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. Keep the three values in step.
''' </summary>
Public Shared ReadOnly Property [BITS_TO_A_WORD] As Object
     Get 
           Return 32
     End Get  
End Property  
''' <summary>
''' Reaches through ASPX_Function into its ASPX_Inc_MD5 member, so both must be non-Nothing. Reading
''' or writing this before the parts are linked throws.
''' </summary>
Public Property  [m_lOnBits] As Object         
     Get 
           return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
     End Get  
     Set(value As Object )
           ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
     End Set  
End Property  
Public Property  [m_l2Power] As Object         
     Get 
           ' Same two-step path as m_lOnBits. A write replaces the value the MD5 member holds, and
           ' every later call through that member sees it.
           return ASPX_Function.ASPX_Inc_MD5.m_l2Power
     End Get  
     Set(value As Object )
           ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
     End Set  
End Property  
''' <summary>
''' Reaches through ASPX_Function into its ASPX_Inc_Language member, so both must be non-Nothing
''' when this is used.
''' </summary>
Public Property  [SytavexLangText] As Object         
     Get 
           return ASPX_Function.ASPX_Inc_Language.SytavexLangText
     End Get  
     Set(value As Object )
           ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
     End Set  
End Property  
''' <summary>
''' Both arguments are ByRef and passed on, so the part may reassign the caller's message or gourl
''' variables. The three single-argument variants below pass message the same way.
''' </summary>
Public Sub [ReturnMsgBox](ByRef [message],ByRef [gourl]) 
           ' Returns nothing; any effect comes from the part, since this wrapper adds no step
           ' before or after the call.
           ASPX_Function.ReturnMsgBox(message,gourl)
End Sub  
Public Sub [ReturnMsgBoxB2](ByRef [message]) 
           ASPX_Function.ReturnMsgBoxB2(message)
End Sub  
Public Sub [ReturnMsgBoxB3](ByRef [message]) 
           ASPX_Function.ReturnMsgBoxB3(message)
End Sub  
Public Sub [ReturnMsgBoxB4](ByRef [message]) 
           ASPX_Function.ReturnMsgBoxB4(message)
End Sub  
''' <summary>
''' The parameters are ByRef and passed on as they are, so if the part assigns any of them, the
''' caller's own variables change too. As a Sub it returns no value; any result reaches the caller
''' only through these arguments or the part's state. md5_GG, md5_HH and md5_II forward the same
''' way.
''' </summary>
Public Sub [md5_FF](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac]) 
           ASPX_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
End Sub  
Public Sub [md5_GG](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac]) 
           ASPX_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
End Sub  
Public Sub [md5_HH](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac]) 
           ASPX_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
End Sub  
Public Sub [md5_II](ByRef [a],ByRef [b],ByRef [c],ByRef [d],ByRef [x],ByRef [s],ByRef [ac]) 
           ASPX_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
End Sub  
''' <summary>
''' Returns whatever the part's SendMyMail returns. This page adds no check of its own on the
''' addresses, title or content before handing them on.
''' </summary>
Public Function [SendMyMail](ByRef [mailsend],ByRef [tomail],ByRef [title],ByRef [content]) 
           Return  ASPX_Function.SendMyMail(mailsend,tomail,title,content)
End Function  
''' <summary>
''' The result comes straight from the part. Both arguments are ByRef, so the part may also reassign
''' the caller's variables.
''' </summary>
Public Function [LShift](ByRef [lValue],ByRef [iShiftBits]) 
           Return  ASPX_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
End Function  
Public Function [RShift](ByRef [lValue],ByRef [iShiftBits]) 
           ' Same shape as LShift: the part computes the result and this wrapper returns it
           ' unchanged.
           Return  ASPX_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
End Function  
Public Function [RotateLeft](ByRef [lValue],ByRef [iShiftBits]) 
           Return  ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
End Function  
Public Function [AddUnsigned](ByRef [lX],ByRef [lY]) 
           Return  ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
End Function  
Public Function [md5_F](ByRef [x],ByRef [y],ByRef [z]) 
           Return  ASPX_Function.ASPX_Inc_MD5.md5_F(x,y,z)
End Function  
Public Function [md5_G](ByRef [x],ByRef [y],ByRef [z]) 
           Return  ASPX_Function.ASPX_Inc_MD5.md5_G(x,y,z)
End Function  
Public Function [md5_H](ByRef [x],ByRef [y],ByRef [z]) 
           Return  ASPX_Function.ASPX_Inc_MD5.md5_H(x,y,z)
End Function  
Public Function [md5_I](ByRef [x],ByRef [y],ByRef [z]) 
           Return  ASPX_Function.ASPX_Inc_MD5.md5_I(x,y,z)
End Function  
Public Function [ConvertToWordArray](ByRef [sMessage]) 
           Return  ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function  
Public Function [WordToHex](ByRef [lValue]) 
           Return  ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function  
Public Function [MD5](ByRef [sMessage],ByRef [stype]) 
           ' stype is handed over unchanged; which form of result it selects is decided in the MD5
           ' member, not here.
           Return  ASPX_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
End Function  
''' <summary>
''' These are ByVal, unlike the MD5 and date helpers, so the caller's variables are never reassigned
''' by this call. The same holds for the check helpers down to CheckIsValue.
''' </summary>
Public Function [InStrCheck](ByVal [cValue],ByVal [iValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
End Function  
Public Function [CheckRadio](ByVal [sValue],ByVal [cValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
End Function  
Public Function [MCheckRadio](ByVal [sValue],ByVal [cValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
End Function  
Public Function [CheckSelect](ByVal [sValue],ByVal [cValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
End Function  
Public Function [CheckNull](ByVal [sValue],ByVal [cValue]) 
           ' This page adds no logic; both the comparison and the returned value come from the
           ' function member.
           Return  ASPX_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
End Function  
Public Function [CheckIsNo](ByVal [sValue],ByVal [isValue],ByVal [noValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
End Function  
Public Function [CheckIsValue](ByVal [cValue],ByVal [tValue],ByVal [isValue]) 
           Return  ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
End Function  
''' <summary>
''' Both arguments are ByRef and passed on, so the part may reassign the caller's time or format
''' variable. The helpers from here to cutStr pass their arguments the same way.
''' </summary>
Public Function [FormatDate](ByRef [sTime],ByRef [Types]) 
           Return  ASPX_Function.ASPX_Inc_Function.FormatDate(sTime,Types)
End Function  
Public Function [DateToStr](ByRef [Sytavex_Net_DateTime],ByRef [ShowType]) 
           Return  ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
End Function  
Public Function [TitleSignIcon](ByVal [tValue]) 
           ' Unlike its neighbours, TitleSignIcon takes its value ByVal, so the part cannot
           ' reassign the caller's variable.
           Return  ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function  
Public Function [DiffDay](ByRef [sTime]) 
           Return  ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function  
Public Function [IsNewIcon](ByRef [sTime],ByRef [sShow],ByRef [sDay]) 
           Return  ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
End Function  
Public Function [MyState](ByRef [s]) 
           Return  ASPX_Function.ASPX_Inc_Function.MyState(s)
End Function  
Public Function [FilterBadWord](ByRef [c],ByRef [b]) 
           Return  ASPX_Function.ASPX_Inc_Function.FilterBadWord(c,b)
End Function  
Public Function [StopBadWord](ByRef [c],ByRef [b]) 
           Return  ASPX_Function.ASPX_Inc_Function.StopBadWord(c,b)
End Function  
Public Function [StopReg](ByRef [c],ByRef [b]) 
           Return  ASPX_Function.ASPX_Inc_Function.StopReg(c,b)
End Function  
Public Function [htmlencode2](ByRef [Sytavex_Net_Str]) 
           Return  ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function  
Public Function [cutStr](ByRef [Sytavex_Net_Str],ByRef [strlen]) 
           Return  ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
End Function  
''' <summary>
''' The properties from here to dataskin read and write the site settings part. The members from
''' sqlmember on use the member settings part instead.
''' </summary>
Public Property  [sqlsetting] As Object         
     Get 
           ' A write here changes the value held by the site settings part. That part is built
           ' afresh in each Page_Load, so the change lasts only for the current request.
           return ASPX_Inc_ConfigSetting.sqlsetting
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.sqlsetting = value
     End Set  
End Property  
Public Property  [rssetting] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.rssetting
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.rssetting = value
     End Set  
End Property  
Public Property  [cachesysdata] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.cachesysdata
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.cachesysdata = value
     End Set  
End Property  
Public Property  [TemplateHtml] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.TemplateHtml
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.TemplateHtml = value
     End Set  
End Property  
Public Property  [FName] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.FName
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.FName = value
     End Set  
End Property  
Public Property  [MainMenuID] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.MainMenuID
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.MainMenuID = value
     End Set  
End Property  
Public Property  [SiteName] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.SiteName
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.SiteName = value
     End Set  
End Property  
''' <summary>
''' Page_Init does not read SiteIsClose; the cart is written whatever this holds.
''' </summary>
Public Property  [SiteIsClose] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.SiteIsClose
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.SiteIsClose = value
     End Set  
End Property  
Public Property  [CloseIntro] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.CloseIntro
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.CloseIntro = value
     End Set  
End Property  
Public Property  [CompanyName] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.CompanyName
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.CompanyName = value
     End Set  
End Property  
Public Property  [CreatTime] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.CreatTime
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.CreatTime = value
     End Set  
End Property  
Public Property  [SiteICP] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.SiteICP
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.SiteICP = value
     End Set  
End Property  
Public Property  [AdminMail] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.AdminMail
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.AdminMail = value
     End Set  
End Property  
Public Property  [HtmlPath] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.HtmlPath
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.HtmlPath = value
     End Set  
End Property  
Public Property  [FNExtName] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.FNExtName
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.FNExtName = value
     End Set  
End Property  
Public Property  [FNType] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.FNType
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.FNType = value
     End Set  
End Property  
Public Property  [ProFNType] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.ProFNType
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.ProFNType = value
     End Set  
End Property  
Public Property  [PerPageInfo] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPageInfo
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPageInfo = value
     End Set  
End Property  
Public Property  [PerPagePic] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPagePic
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPagePic = value
     End Set  
End Property  
Public Property  [PerPagePro] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPagePro
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPagePro = value
     End Set  
End Property  
''' <summary>
''' PerPageShop is stored and returned as given. The cart on this page lists every item and does not
''' page by it.
''' </summary>
Public Property  [PerPageShop] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPageShop
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPageShop = value
     End Set  
End Property  
Public Property  [PerPageDown] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPageDown
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPageDown = value
     End Set  
End Property  
Public Property  [PerPageJob] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.PerPageJob
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.PerPageJob = value
     End Set  
End Property  
Public Property  [NewIsClose] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.NewIsClose
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.NewIsClose = value
     End Set  
End Property  
Public Property  [NewDays] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.NewDays
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.NewDays = value
     End Set  
End Property  
Public Property  [SysSkinID] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.SysSkinID
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.SysSkinID = value
     End Set  
End Property  
Public Property  [CateJobID] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.CateJobID
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.CateJobID = value
     End Set  
End Property  
Public Property  [IndexTitle] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.IndexTitle
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.IndexTitle = value
     End Set  
End Property  
Public Property  [IndexFileName] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.IndexFileName
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.IndexFileName = value
     End Set  
End Property  
Public Property  [IndexKeywords] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.IndexKeywords
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.IndexKeywords = value
     End Set  
End Property  
Public Property  [IndexDescription] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.IndexDescription
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.IndexDescription = value
     End Set  
End Property  
Public Property  [SplitText] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.SplitText
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.SplitText = value
     End Set  
End Property  
''' <summary>
''' rsskin and sqlskin form a pair in the settings part, kept apart from rssetting and sqlsetting.
''' </summary>
Public Property  [rsskin] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.rsskin
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.rsskin = value
     End Set  
End Property  
Public Property  [sqlskin] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.sqlskin
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.sqlskin = value
     End Set  
End Property  
Public Property  [show_indextemplate] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_indextemplate
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_indextemplate = value
     End Set  
End Property  
Public Property  [show_cssjs] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_cssjs
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_cssjs = value
     End Set  
End Property  
Public Property  [show_header] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_header
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_header = value
     End Set  
End Property  
Public Property  [show_bottom] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_bottom
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_bottom = value
     End Set  
End Property  
Public Property  [show_searchtemplate] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_searchtemplate
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_searchtemplate = value
     End Set  
End Property  
Public Property  [show_sitemaptemplate] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.show_sitemaptemplate
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
     End Set  
End Property  
''' <summary>
''' Last of the site settings forwarders; like the others, it throws if used before the link step or
''' after unload.
''' </summary>
Public Property  [dataskin] As Object         
     Get 
           return ASPX_Inc_ConfigSetting.dataskin
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigSetting.dataskin = value
     End Set  
End Property  
''' <summary>
''' This goes to the member settings part, not the site settings part. sqlmember and rsmember are
''' kept apart from sqlsetting and rssetting.
''' </summary>
Public Property  [sqlmember] As Object         
     Get 
           ' Page_Init's own member lookup uses the page field sqlm, not sqlmember, so the two do
           ' not affect each other.
           return ASPX_Inc_ConfigMember.sqlmember
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.sqlmember = value
     End Set  
End Property  
Public Property  [rsmember] As Object         
     Get 
           return ASPX_Inc_ConfigMember.rsmember
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.rsmember = value
     End Set  
End Property  
Public Property  [cachememberdata] As Object         
     Get 
           return ASPX_Inc_ConfigMember.cachememberdata
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.cachememberdata = value
     End Set  
End Property  
Public Property  [TermTitle] As Object         
     Get 
           return ASPX_Inc_ConfigMember.TermTitle
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.TermTitle = value
     End Set  
End Property  
Public Property  [WelcomeInfo] As Object         
     Get 
           return ASPX_Inc_ConfigMember.WelcomeInfo
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.WelcomeInfo = value
     End Set  
End Property  
Public Property  [TermContent] As Object         
     Get 
           return ASPX_Inc_ConfigMember.TermContent
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.TermContent = value
     End Set  
End Property  
Public Property  [IsReg] As Object         
     Get 
           return ASPX_Inc_ConfigMember.IsReg
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.IsReg = value
     End Set  
End Property  
Public Property  [RegMail] As Object         
     Get 
           return ASPX_Inc_ConfigMember.RegMail
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.RegMail = value
     End Set  
End Property  
''' <summary>
''' This setting is separate from the IsLock column that Page_Init's member query tests directly in
''' the table.
''' </summary>
Public Property  [IsLock] As Object         
     Get 
           return ASPX_Inc_ConfigMember.IsLock
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.IsLock = value
     End Set  
End Property  
''' <summary>
''' Page_Init decides sign-in from its own member query, not from this value.
''' </summary>
Public Property  [IsLogin] As Object         
     Get 
           return ASPX_Inc_ConfigMember.IsLogin
     End Get  
     Set(value As Object )
           ASPX_Inc_ConfigMember.IsLogin = value
     End Set  
End Property  
End Class
