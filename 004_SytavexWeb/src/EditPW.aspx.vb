Partial Public Class _MemberCENTER_EditPW
    Inherits System.Web.UI.Page

    '修改密码表单: 登录会员的名称, 原密码与新密码, 提交到 EditPWSave.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' Page_Init first runs each include's own page setup, then writes the form. Response.Write
        ' appends in call order, so anything the header and left includes write lands above the
        ' form and anything the footer writes lands below it. Moving a setup call past the form
        ' markup moves its output with it.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' The field names UserID, OldUserPW and UserPW are the keys under which the browser posts
        ' these values to EditPWSave.aspx. Renaming one here changes what the receiving page gets
        ' under that key.
        Response.Write("<h2>Change password</h2><form method=""post"" action=""EditPWSave.aspx"">")
        ' Appending "" to UserName turns Nothing into an empty string before it reaches
        ' HtmlEncode. Encoding matters twice here: once for the visible text and once inside the
        ' value attribute, where an unencoded quote would end the attribute early. For example a<b
        ' is written as a&lt;b in both places. The name goes to the form only as a hidden field,
        ' and LangUserName is written as it stands.
        Response.Write("<p>" & LangUserName & ": " & Server.HtmlEncode(ASPX_MemberCENTER_Admin.UserName & "") & "<input type=""hidden"" name=""UserID"" value=""" & Server.HtmlEncode(ASPX_MemberCENTER_Admin.UserName & "") & """ /></p>")
        ' The maxlength of 50 is enforced by the browser only. A request built by hand can post a
        ' longer value.
        Response.Write("<p>Old password: <input type=""password"" name=""OldUserPW"" maxlength=""50"" /></p>")
        ' The new password has a single field. The form asks for no second entry to compare it
        ' with.
        Response.Write("<p>New password: <input type=""password"" name=""UserPW"" maxlength=""50"" /></p>")
        ' The button caption comes from this page's LangSubmit field, read at the moment the form
        ' is written.
        Response.Write("<p><input type=""submit"" value=""" & LangSubmit & """ /></p></form>")
        ' The footer setup runs after the closing form tag, so whatever it writes follows the
        ' form.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Page where signed-in members change their password. It owns one instance of each include and
    ''' forwards most of its members to them, so behaviour sits in the includes rather than here.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load
        ' This must run before the include setup on the next line, because that setup hands this
        ' field to every include. If the two lines were swapped, each include would receive
        ' Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        ' Page-level setup runs only after all seven includes exist and know their host, so
        ' anything it does through the forwarding members below finds them in place.
        Call Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' Set to this page in Page_Load and handed to every include. All fields here are typed Object,
    ''' so calls through them are late bound and a wrong member or type shows up only at run time.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' The fields from here to the include declarations are this page's own storage, unlike the
    ''' properties further down, which forward to an include. With no initializer, each starts as
    ''' Nothing.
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
    ''' <summary>
    ''' sql and rs belong to this page. The Conn, ConnStr and DB properties, and CloseRs, go to
    ''' ASPX_Conn instead and do not pass or read these two fields.
    ''' </summary>
    Public sql As Object
    Public rs As Object
    ''' <summary>
    ''' The Lang fields are plain fields on the page. Page_Init reads two of them, LangUserName and
    ''' LangSubmit, when it builds the form.
    ''' </summary>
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
    Public LangNothing As Object
    ''' <summary>
    ''' Used as the label before the member name in Page_Init.
    ''' </summary>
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
    ''' <summary>
    ''' Used as the submit button caption in Page_Init.
    ''' </summary>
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

    ''' <summary>
    ''' These stay Nothing until Sytavex_Net_InitIncludeFiles fills them. Every forwarding property
    ''' and method in this class dereferences one of them, so none may be used before that setup has
    ''' run.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Page_Init reads UserName from this include to fill both the visible name and the hidden
    ''' UserID field.
    ''' </summary>
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_MemberCENTER_Header As _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left As _MemberCENTER_Left
    ''' <summary>
    ''' The footer is the last include created, so it is the only one whose setup runs with all six
    ''' others already assigned on the host.
    ''' </summary>
    Public ASPX_MemberCENTER_Footer As _MemberCENTER_Footer

    ''' <summary>
    ''' The includes are created one at a time in a fixed order. When an include's own setup runs,
    ''' the includes above it already exist, but those below it are still Nothing. For example,
    ''' while ASPX_Conn's setup runs, reading m_lOnBits through the host fails, because that
    ''' property goes through ASPX_Function, which is created third.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles() '初始化包含文件
        ' Each call builds fresh instances. Calling this method a second time replaces all seven
        ' includes without calling their unload.
        ASPX_Conn = New _Conn
        ' The host is assigned before the include's own setup call, so that setup can already
        ' reach back to this page through it. The same pair of steps repeats for every include
        ' below and should keep this order.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' The Admin include is created second, so its setup can reach ASPX_Conn through the host
        ' but not ASPX_Function or any later include.
        ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin
        ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
        ' Created third. Every MD5, language and text helper forwarded below goes through this
        ' include, so none of them work before this point.
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
        ' Created fourth. Every setting property at the end of the class forwards here.
        ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Header = New _MemberCENTER_Header
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Left = New _MemberCENTER_Left
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
        ' The footer comes last, so when its setup runs, every forwarding member on the host can
        ' reach its include.
        ASPX_MemberCENTER_Footer = New _MemberCENTER_Footer
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Releases the includes in the order they were created. Only valid after
    ''' Sytavex_Net_InitIncludeFiles has run, and only once: a second call, or a call before setup,
    ''' meets a field that is Nothing and throws NullReferenceException.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles() '卸载包含文件
        ' Each include unloads before its field is cleared, so it is still reachable through the
        ' host while it unloads. The includes unload in creation order, though, which means that
        ' by the time the footer unloads, all six fields above it are already Nothing.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Once this field is cleared, Conn, ConnStr, DB, CloseConn and CloseRs fail until setup
        ' runs again.
        ASPX_Conn = Nothing
        ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Admin = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = Nothing
        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = Nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = Nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = Nothing
    End Sub

    ''' <summary>
    ''' Connection state lives on the ASPX_Conn include and this page holds none of its own. A read
    ''' before include setup fails, and a write replaces the include's value.
    ''' </summary>
    Public Property Conn() As Object
        Get
            ' Nothing is cached. Each read goes to the include, so a change made on the include is
            ' seen here at once.
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Uses the same include as Conn. Reading and writing here act on ASPX_Conn's ConnStr member,
    ''' not on a copy.
    ''' </summary>
    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Same pattern as Conn and ConnStr: both the getter and the setter act on the connection
    ''' include's member.
    ''' </summary>
    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever the connection include returns, unchanged.
    ''' </summary>
    Function CloseConn() As Object
        Return ASPX_Conn.CloseConn()
    End Function

    ''' <summary>
    ''' Takes no arguments, so the page's own rs field is not handed to the include.
    ''' </summary>
    Function CloseRs() As Object
        Return ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Shared members, readable without a page instance; they do not touch any include.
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

    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' The three word-size values agree with each other: 4 bytes per word times 8 bits per byte
    ''' gives 32 bits per word. Changing one without the others breaks that relation. They are
    ''' Shared, so they can be read without a page instance.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            ' The value is returned as an Object, so callers receive a boxed Integer. Arithmetic
            ' on it is late bound.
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
            ' The 32 is a literal, not 4 × 8 computed from the two properties above. That relation
            ' holds only while all three literals are edited together.
            Return 32
        End Get
    End Property
    ''' <summary>
    ''' The page keeps no copy of this value. Both reading and writing go to the field on the MD5
    ''' helper inside ASPX_Function, so a write here changes what that helper holds.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            ' The value is reached through two links, ASPX_Function and then its ASPX_Inc_MD5
            ' member. If either is Nothing, both the read and the write throw.
            Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    ''' <summary>
    ''' Follows the same two-link path as m_lOnBits, to the same helper instance.
    ''' </summary>
    Public Property m_l2Power() As Object
        Get
            Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the language helper held under ASPX_Function, not to a field of this page.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            ' The language text lives two levels down. Setting it here changes what every other
            ' user of that helper instance sees.
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    ''' <summary>
    ''' Arguments are passed ByRef, so if the helper reassigns message or gourl, the caller's
    ''' variables change too.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
        Call ASPX_Function.ReturnMsgBox(message, gourl)
        Exit Sub
    End Sub

    Sub ReturnMsgBoxB2(ByRef message As Object)
        ' Unlike ReturnMsgBox, this variant and the next two forward only the message, with no URL
        ' argument.
        Call ASPX_Function.ReturnMsgBoxB2(message)
        Exit Sub
    End Sub
    Sub ReturnMsgBoxB3(ByRef message As Object)
        Call ASPX_Function.ReturnMsgBoxB3(message)
        Exit Sub
    End Sub
    Sub ReturnMsgBoxB4(ByRef message As Object)
        Call ASPX_Function.ReturnMsgBoxB4(message)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Every argument stays ByRef so that any value the helper assigns to a, b or the others
    ''' reaches the caller's own variable. Passing them ByVal would silently drop such writes.
    ''' </summary>
    Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        ' In the MD5 standard, steps of this kind compute a new value for a from b, c, d, a
        ' message word x, a shift amount s and an additive constant ac. The other six arguments
        ' are also ByRef, so the helper could change any of them in the caller's variables.
        Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
        Exit Sub
    End Sub
    Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
        Exit Sub
    End Sub
    Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
        Exit Sub
    End Sub
    Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
        Call ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
        Exit Sub
    End Sub
    ''' <summary>
    ''' Forwards all four arguments ByRef and returns the mail helper's result unchanged.
    ''' </summary>
    Function SendMyMail(ByRef mailsend As Object, ByRef tomail As Object, ByRef title As Object, ByRef content As Object) As Object
        ' mailsend, tomail, title and content reach the helper as the caller's own variables. Any
        ' reassignment inside it is visible afterwards.
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    ''' <summary>
    ''' The bit and word helpers below all forward to the same MD5 helper instance whose fields
    ''' m_lOnBits and m_l2Power expose.
    ''' </summary>
    Function LShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        ' Shifts and rotations in MD5 act on 32-bit words, which matches BITS_TO_A_WORD above.
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Function RShift(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    ''' <summary>
    ''' In the MD5 standard, a left rotation by s moves the top s bits to the bottom. For example,
    ''' rotating &amp;H80000000 left by 1 gives &amp;H00000001.
    ''' </summary>
    Function RotateLeft(ByRef lValue As Object, ByRef iShiftBits As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    ''' <summary>
    ''' MD5 adds 32-bit words modulo 2^32, so &amp;HFFFFFFFF plus 1 wraps to 0. The page forwards
    ''' both operands ByRef and adds no range checks of its own.
    ''' </summary>
    Function AddUnsigned(ByRef lX As Object, ByRef lY As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' In the MD5 standard, F picks bits of y where x is 1 and bits of z where x is 0: (x And y) Or
    ''' (Not x And z).
    ''' </summary>
    Function md5_F(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    ''' <summary>
    ''' The standard G is (x And z) Or (y And Not z), which lets z choose between x and y.
    ''' </summary>
    Function md5_G(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    ''' <summary>
    ''' The standard H is x Xor y Xor z.
    ''' </summary>
    Function md5_H(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Function md5_I(ByRef x As Object, ByRef y As Object, ByRef z As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    ''' <summary>
    ''' MD5 pads a message to a whole number of 512-bit blocks, which is 16 words of 32 bits each.
    ''' For example, a 3-byte message of 24 bits fits in one block, so it becomes 16 words.
    ''' </summary>
    Function ConvertToWordArray(ByRef sMessage As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    ''' <summary>
    ''' One 32-bit word gives 8 hex digits. The four words of an MD5 digest therefore give 32 hex
    ''' characters.
    ''' </summary>
    Function WordToHex(ByRef lValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Returns the MD5 helper's result unchanged; both arguments are passed ByRef.
    ''' </summary>
    Function MD5(ByRef sMessage As Object, ByRef stype As Object) As Object
        ' Each call forwards to the same helper instance that m_lOnBits and m_l2Power expose. A
        ' value written through those properties stays on that instance for later calls.
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' These take their arguments ByVal, unlike the date and text helpers further down, so a helper
    ''' that reassigns a parameter leaves the caller's variable untouched.
    ''' </summary>
    Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object) As Object
        ' ByVal on an Object parameter copies only the reference. If a caller passes a mutable
        ' object, a change made inside the helper to that object is still seen by the caller.
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Function CheckNull(ByVal sValue As Object, ByVal cValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ''' <summary>
    ''' ByRef here, so a reassignment inside the helper is seen by the caller's sTime and Types.
    ''' </summary>
    Function FormatDate(ByRef sTime As Object, ByRef Types As Object) As Object
        ' The arguments are late bound, so a sTime that the helper cannot use as a date fails only
        ' at run time.
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function

    ''' <summary>
    ''' Like FormatDate, this passes both arguments ByRef to the same text helper.
    ''' </summary>
    Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    ''' <summary>
    ''' The only ByVal member among these date and text helpers.
    ''' </summary>
    Function TitleSignIcon(ByVal tValue As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    ''' <summary>
    ''' The single ByRef argument lets the helper rebind the caller's sTime.
    ''' </summary>
    Function DiffDay(ByRef sTime As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    ''' <summary>
    ''' Takes the time, a show flag and a day count, all ByRef, and returns the helper's result
    ''' unchanged.
    ''' </summary>
    Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Function MyState(ByRef s As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function

    ''' <summary>
    ''' FilterBadWord, StopBadWord and StopReg share the same (c, b) ByRef shape and the same target
    ''' helper.
    ''' </summary>
    Function FilterBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Function StopBadWord(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Function StopReg(ByRef c As Object, ByRef b As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' Page_Init calls Server.HtmlEncode directly, not this helper, so changing the helper does not
    ''' change how the form encodes the member name.
    ''' </summary>
    Function htmlencode2(ByRef Sytavex_Net_Str As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' Both the text and the length go ByRef to the helper, and the page adds no bounds check on
    ''' strlen.
    ''' </summary>
    Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object) As Object
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    ''' <summary>
    ''' Every setting from here down lives on ASPX_Inc_ConfigSetting and this page keeps no copy. A
    ''' write here changes that include's value, and reads return it from there.
    ''' </summary>
    Public Property sqlsetting() As Object
        Get
            ' The getter and setter act on the same member of ASPX_Inc_ConfigSetting. A value set
            ' through the page is the same one the include, and anything reading it there, sees.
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
    ''' Like every setting here, this returns Object. A caller testing it as a Boolean relies on a
    ''' late-bound conversion at run time.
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
    ''' <summary>
    ''' PerPageInfo and the five PerPage properties after it each forward to their own member of the
    ''' config include. Setting one leaves the others as they were.
    ''' </summary>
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
    ''' <summary>
    ''' rsskin and sqlskin sit on the config include beside rssetting and sqlsetting. They are
    ''' separate members, and writing one pair does not touch the other.
    ''' </summary>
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
    ''' <summary>
    ''' The show_ properties forward to their own members of the config include in the same way, one
    ''' member per property.
    ''' </summary>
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
    ''' <summary>
    ''' The last forwarding property. Like the others, it throws if read or written before
    ''' Sytavex_Net_InitIncludeFiles or after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Property dataskin() As Object
        Get
            Return ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigSetting.dataskin = value
        End Set
    End Property

End Class
