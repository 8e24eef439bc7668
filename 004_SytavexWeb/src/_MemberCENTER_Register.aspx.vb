' Renders the member registration form and assembles the page from seven helper objects: a
' connection, a function library, site and member settings, and a header, left menu and footer.
' Page_Load points the host reference at the page, builds the helpers, then runs
' Sytavex_Net_Page_Init. That method starts the four data helpers, checks the member setting
' IsReg, runs the header and left menu, writes the form and ends with the footer. All the
' remaining members hold no state of their own; they forward to one of the helpers, so they only
' work between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles. The Shared
' constants are the exception and work at any time.
Partial Public Class _MemberCENTER_Register
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page_Load sets this to the page itself, and Sytavex_Net_InitIncludeFiles hands the same
    ''' reference to each helper. A helper holding it can reach the page's public fields and
    ''' forwarding members.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    Public Sytavex_Net_Action As Object
    ''' <summary>
    ''' Like the other untyped public fields in this block, this is open to any code holding the
    ''' page through the host reference; nothing in this class assigns it.
    ''' </summary>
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
    Public sql As Object
    Public rs As Object
    Public SytavexLanguage As Object
    ''' <summary>
    ''' This page reads only some of the Lang fields: LangMemberReg, LangUserName, LangPassword,
    ''' LangGender, LangMale, LangFemale, the ten contact labels, LangSubmit and LangReset. Each is
    ''' joined with &amp;, so a label left as Nothing prints as an empty string instead of throwing.
    ''' </summary>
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
    Public LangFeedProName As Object
    Public LangFeedProNum As Object
    Public LangFeedBoxMsg As Object


#Region "引用模版页面,引用函数历遍及赋值开始"
	
	''' <summary>
	''' These fields are Nothing until Sytavex_Net_InitIncludeFiles runs, and they are cleared again
	''' by Sytavex_Net_UnloadIncludeFiles. Each page instance owns its own set of helpers.
	''' </summary>
	Public ASPX_Conn As _Conn
	''' <summary>
	''' Many forwarding members go through this helper. The MD5 and language members go one level
	''' further, into its ASPX_Inc_MD5 and ASPX_Inc_Language members, so those also need this field
	''' to be set.
	''' </summary>
	Public ASPX_Function As _Function
	''' <summary>
	''' The long run of site-setting properties near the end of the class (sqlsetting through
	''' dataskin) reads and writes through this helper.
	''' </summary>
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	''' <summary>
	''' IsReg, which decides whether the form is shown at all, is read through this helper, along
	''' with the other member-setting properties.
	''' </summary>
	Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
	''' <summary>
	''' In this class the header, left menu and footer are used only through their
	''' Sytavex_Net_Page_Init calls. Sytavex_Net_Page_Init places those calls around the form
	''' output.
	''' </summary>
	Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
	Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
	Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer
	
	
    ''' <summary>
    ''' Builds the seven helpers in a fixed order: connection, functions, site settings, member
    ''' settings, header, left menu, footer. Each helper gets the host reference before its own
    ''' Sytavex_Net_InitIncludeFiles call, so that call can already reach back to the page. Calling
    ''' this again replaces every helper with a new instance. Any value stored earlier through the
    ''' forwarding properties is then dropped with the old instance.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper is created, given the host and initialised before the next one is created.
        ' So when a later helper's init runs, every earlier helper field on the page is already
        ' assigned and reachable through the host.
        ASPX_Conn = New _Conn() 
        ' The current value of the page's host field is copied here. If it were still Nothing at
        ' this point, the helper would keep Nothing even after the page field is set later; this
        ' is why Page_Load sets it first.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()

        
        ASPX_Function = New _Function() 
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()


        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting() 
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()


        ASPX_Inc_ConfigMember = New _Inc_ConfigMember() 
        ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()


        ASPX_MemberCENTER_Header = New _MemberCENTER_Header() 
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()


        ASPX_MemberCENTER_Left = New _MemberCENTER_Left() 
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()


        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer() 
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()


	End Sub
    
	
	''' <summary>
	''' This may only be called after Sytavex_Net_InitIncludeFiles has run. If any helper field is
	''' still Nothing, the call on it throws a NullReferenceException before that field is cleared.
	''' Helpers are released in the same order they were created, and each field is set to Nothing
	''' only after its own unload call returns.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' From here until the next init, Conn, ConnStr, DB, CloseConn and CloseRs all dereference
        ' a Nothing field and throw NullReferenceException.
        ASPX_Conn = Nothing
        
        
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ' After this, ReturnMsgBox, the MD5 members, SytavexLangText and the date and text helpers
        ' all fail the same way, since each one starts from ASPX_Function.
        ASPX_Function = Nothing
        
        
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        
        
		ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigMember = Nothing
        
        
		ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = Nothing
        
        
		ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = Nothing
        
        
		ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = Nothing
        
        
    End Sub
    
#End Region


    
    
    '注册表单, 提交到 RegSave.aspx; 名称可先经 CheckUser.aspx 检查
    Public Sub Sytavex_Net_Page_Init()
        ' The connection, function and two settings helpers are started before the IsReg check.
        ' That way the check reads IsReg only after the member-settings helper's own Page_Init has
        ' run.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
        ' IsReg & "" turns Nothing into "" before Val. Some traced values: Nothing gives Val("") =
        ' 0 and triggers the message; "1" gives 1 and passes; "abc" gives 0; "2x" gives 2 and
        ' passes. Only the exact numeric zero result takes the message path. The message and the
        ' target page are passed as literals, so the ByRef parameters of ReturnMsgBox receive
        ' temporary copies.
        If Val(IsReg & "") = 0 Then ReturnMsgBox("Registration is closed.", "Index.aspx")
        ' The header and left menu start only after the registration check, so their Page_Init is
        ' never reached before IsReg has been tested.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' The form is named regform because the script in the user-name link reads
        ' document.regform.UserName. Renaming either the form or the input breaks that link.
        Response.Write("<h2>" & LangMemberReg & "</h2><form method=""post"" action=""RegSave.aspx"" name=""regform"">")
        ' The onclick rewrites the link at click time, so it carries whatever is typed at that
        ' moment. For example, typing "a b" opens CheckUser.aspx?UserName=a%20b in a new window.
        ' Without script the link opens CheckUser.aspx with no query. The user name and password
        ' inputs allow 50 characters, while the contact inputs below allow 100.
        Response.Write("<p>" & LangUserName & ": <input type=""text"" name=""UserName"" maxlength=""50"" /> <a href=""CheckUser.aspx"" target=""_blank"" onclick=""this.href='CheckUser.aspx?UserName='+encodeURIComponent(document.regform.UserName.value);"">Is the name free?</a></p>")
        Response.Write("<p>" & LangPassword & ": <input type=""password"" name=""PassWord"" maxlength=""50"" /></p>")
        ' The second password is posted as PassWord2, separate from PassWord; nothing on this page
        ' compares the two.
        Response.Write("<p>" & LangPassword & " (again): <input type=""password"" name=""PassWord2"" maxlength=""50"" /></p>")
        ' Male (value 1) is pre-checked. Because a radio group with a checked member always
        ' submits one value, Gender is always posted as either 1 or 0.
        Response.Write("<p>" & LangGender & ": <input type=""radio"" name=""Gender"" value=""1"" checked />" & LangMale & " <input type=""radio"" name=""Gender"" value=""0"" />" & LangFemale & "</p>")
        ' names and labels are parallel arrays: position i pairs the posted field name with its
        ' label, for example index 1 pairs Email with LangEmail. Both hold ten entries, so a new
        ' field must go at the same index in both. i is declared without a type and holds the loop
        ' counter.
        Dim names = Split("TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http", ","), labels = New Object() {LangTrueName, LangEmail, LangTel, LangMobile, LangQQ, LangMSN, LangCompany, LangAddress, LangPostCode, LangHttp}, i
        ' The loop is bounded by UBound(names), which is 9, and labels(i) uses the same index. A
        ' labels array shorter than names would throw IndexOutOfRangeException at the first
        ' missing slot.
        For i = 0 To UBound(names)
            ' names(i) is written as the name attribute, so the strings in the names array are the
            ' keys the posted form will carry.
            Response.Write("<p>" & labels(i) & ": <input type=""text"" name=""" & names(i) & """ maxlength=""100"" /></p>")
        Next
        ' The reset button clears the text inputs and puts Gender back on Male, since that is the
        ' checked default. The form element closes here, before the footer writes anything.
        Response.Write("<p><input type=""submit"" value=""" & LangSubmit & """ /> <input type=""reset"" value=""" & LangReset & """ /></p></form>")
        ' The footer runs last, so it follows the closed form in the response.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        
    ' The host must be assigned before Sytavex_Net_InitIncludeFiles, because each helper copies
    ' this value during init (see the assignment inside that method).
    Sytavex_Net_Host_Class_Object = Me	
	Sytavex_Net_InitIncludeFiles()
	' Sytavex_Net_Page_Init calls methods on the helper fields, so it depends on the init call on
	' the line above having filled them.
	Sytavex_Net_Page_Init()
		
	End Sub


    ''' <summary>
    ''' Reading or writing Conn goes straight to ASPX_Conn with no copy kept on the page. Before
    ''' init, that field is Nothing and either accessor throws NullReferenceException. ConnStr and
    ''' DB below behave the same way.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property

    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property

    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Whatever the connection helper's CloseConn returns is passed back unchanged; CloseRs below
    ''' works the same way.
    ''' </summary>
    Public Function CloseConn() As Object
        Return ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs() As Object
        Return ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' The CE_ properties are Shared and return fixed empty strings. Unlike the instance members,
    ''' they need no helper and work before init or after unload.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS() As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            Return ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' This is a fixed text value, "utf-8", readable without a page instance.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Return "utf-8"
        End Get
    End Property

    ''' <summary>
    ''' The three word-size constants agree with each other: BITS_TO_A_WORD 32 equals BITS_TO_A_BYTE
    ''' 8 times BYTES_TO_A_WORD 4. Change them together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return 32
        End Get
    End Property

    ''' <summary>
    ''' This goes two levels down, through ASPX_Function and then its ASPX_Inc_MD5 member. Both must
    ''' be non-Nothing for either accessor to work; m_l2Power below follows the same path.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Property m_l2Power() As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' The language text is read and written through ASPX_Function's ASPX_Inc_Language member, not
    ''' held on the page.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property

    ''' <summary>
    ''' Both arguments are ByRef, so if the helper reassigns message or gourl, the caller's
    ''' variables change. When a literal is passed, as in the registration check, VB passes a
    ''' temporary copy and the change is lost. The three B variants below take only a message and
    ''' follow the same ByRef rule.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Sub ReturnMsgBoxB2(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub

    Public Sub ReturnMsgBoxB3(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub

    Public Sub ReturnMsgBoxB4(ByRef message As Object)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub

    ''' <summary>
    ''' All seven arguments are ByRef and are forwarded as they are. Any assignment the MD5 helper
    ''' makes to a through ac lands in the caller's variables. md5_GG, md5_HH and md5_II pass
    ''' arguments the same way.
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

    ''' <summary>
    ''' The mail helper's return value is passed back unchanged; its four arguments are ByRef, so it
    ''' may write back into them.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object) As Object
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    ''' <summary>
    ''' The shift, rotate and unsigned-add members forward both ByRef arguments to the MD5 helper
    ''' and return its result. The word-size constants above describe the 32-bit words these operate
    ''' on.
    ''' </summary>
    Public Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX As Object, ByRef lY As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Public Function ConvertToWordArray(ByRef sMessage As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Function WordToHex(ByRef lValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' The MD5 helper's own MD5 method computes the digest; this only passes sMessage and stype
    ''' through and returns the result.
    ''' </summary>
    Public Function MD5(ByRef sMessage As Object, ByRef stype As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' From here to CheckIsValue the arguments are ByVal, so the helper cannot change the caller's
    ''' variables. FormatDate through cutStr switch back to ByRef.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ''' <summary>
    ''' sTime and Types are ByRef, so a helper that assigns to them changes the caller's values.
    ''' DateToStr, DiffDay, IsNewIcon and the word and string helpers below pass arguments the same
    ''' way.
    ''' </summary>
    Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function

    Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Function TitleSignIcon(ByVal tValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function

    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg each forward the same two ByRef arguments, c and b,
    ''' to the function helper and return its answer untouched.
    ''' </summary>
    Public Function FilterBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Function StopReg(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' Every site-setting property from here to dataskin is a pass-through to
    ''' ASPX_Inc_ConfigSetting. Its value lives in that helper, so a read shows whatever the helper
    ''' holds at that moment.
    ''' </summary>
    Public Property sqlsetting() As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = value
        End Set
    End Property

    Public Property rssetting() As Object
        Get
            Return ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.rssetting = value
        End Set
    End Property

    Public Property cachesysdata() As Object
        Get
            Return ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = value
        End Set
    End Property

    Public Property TemplateHtml() As Object
        Get
            Return ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = value
        End Set
    End Property

    Public Property FName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FName = value
        End Set
    End Property

    Public Property MainMenuID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = value
        End Set
    End Property

    Public Property SiteName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteName = value
        End Set
    End Property

    ''' <summary>
    ''' SiteIsClose, like most settings here, is not read anywhere in this class; only the helpers
    ''' or other code holding the page through the host can act on it.
    ''' </summary>
    Public Property SiteIsClose() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = value
        End Set
    End Property

    Public Property CloseIntro() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = value
        End Set
    End Property

    Public Property CompanyName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CompanyName = value
        End Set
    End Property

    Public Property CreatTime() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CreatTime = value
        End Set
    End Property

    Public Property SiteICP() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SiteICP = value
        End Set
    End Property

    Public Property AdminMail() As Object
        Get
            Return ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.AdminMail = value
        End Set
    End Property

    Public Property HtmlPath() As Object
        Get
            Return ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = value
        End Set
    End Property

    Public Property FNExtName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FNExtName = value
        End Set
    End Property

    Public Property FNType() As Object
        Get
            Return ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.FNType = value
        End Set
    End Property

    Public Property ProFNType() As Object
        Get
            Return ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.ProFNType = value
        End Set
    End Property

    Public Property PerPageInfo() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = value
        End Set
    End Property

    Public Property PerPagePic() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = value
        End Set
    End Property

    Public Property PerPagePro() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = value
        End Set
    End Property

    Public Property PerPageShop() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = value
        End Set
    End Property

    Public Property PerPageDown() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = value
        End Set
    End Property

    Public Property PerPageJob() As Object
        Get
            Return ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = value
        End Set
    End Property

    Public Property NewIsClose() As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = value
        End Set
    End Property

    Public Property NewDays() As Object
        Get
            Return ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.NewDays = value
        End Set
    End Property

    Public Property SysSkinID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = value
        End Set
    End Property

    Public Property CateJobID() As Object
        Get
            Return ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.CateJobID = value
        End Set
    End Property

    Public Property IndexTitle() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = value
        End Set
    End Property

    Public Property IndexFileName() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = value
        End Set
    End Property

    Public Property IndexKeywords() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = value
        End Set
    End Property

    Public Property IndexDescription() As Object
        Get
            Return ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = value
        End Set
    End Property

    Public Property SplitText() As Object
        Get
            Return ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.SplitText = value
        End Set
    End Property

    Public Property rsskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.rsskin = value
        End Set
    End Property

    Public Property sqlskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.sqlskin = value
        End Set
    End Property

    Public Property show_indextemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = value
        End Set
    End Property

    Public Property show_cssjs() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = value
        End Set
    End Property

    Public Property show_header() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_header = value
        End Set
    End Property

    Public Property show_bottom() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_bottom = value
        End Set
    End Property

    Public Property show_searchtemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = value
        End Set
    End Property

    Public Property show_sitemaptemplate() As Object
        Get
            Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
        End Set
    End Property

    Public Property dataskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property

    ''' <summary>
    ''' The member-setting properties from here to IsLogin read and write ASPX_Inc_ConfigMember the
    ''' same way the site settings use their helper.
    ''' </summary>
    Public Property sqlmember() As Object
        Get
            Return ASPX_Inc_ConfigMember.sqlmember
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.sqlmember = value
        End Set
    End Property

    Public Property rsmember() As Object
        Get
            Return ASPX_Inc_ConfigMember.rsmember
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.rsmember = value
        End Set
    End Property

    Public Property cachememberdata() As Object
        Get
            Return ASPX_Inc_ConfigMember.cachememberdata
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.cachememberdata = value
        End Set
    End Property

    Public Property TermTitle() As Object
        Get
            Return ASPX_Inc_ConfigMember.TermTitle
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.TermTitle = value
        End Set
    End Property

    Public Property WelcomeInfo() As Object
        Get
            Return ASPX_Inc_ConfigMember.WelcomeInfo
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.WelcomeInfo = value
        End Set
    End Property

    Public Property TermContent() As Object
        Get
            Return ASPX_Inc_ConfigMember.TermContent
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.TermContent = value
        End Set
    End Property

    ''' <summary>
    ''' Sytavex_Net_Page_Init reads this before writing the form. A value whose Val is 0, including
    ''' Nothing or an empty string, makes it call ReturnMsgBox.
    ''' </summary>
    Public Property IsReg() As Object
        Get
            Return ASPX_Inc_ConfigMember.IsReg
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.IsReg = value
        End Set
    End Property

    Public Property RegMail() As Object
        Get
            Return ASPX_Inc_ConfigMember.RegMail
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.RegMail = value
        End Set
    End Property

    Public Property IsLock() As Object
        Get
            Return ASPX_Inc_ConfigMember.IsLock
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.IsLock = value
        End Set
    End Property

    Public Property IsLogin() As Object
        Get
            Return ASPX_Inc_ConfigMember.IsLogin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigMember.IsLogin = value
        End Set
    End Property

End Class
