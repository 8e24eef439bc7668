' Logs a member out. On page load it points the host-object reference at the page itself, builds
' the connection and function helpers, expires the member cookie and redirects to the login page.
' The many public fields and pass-through members expose the helpers' state and routines on the
' page. Code holding the host object can therefore reach the connection, MD5, language and
' formatting routines through one object. Every instance member that forwards to ASPX_Conn or
' ASPX_Function needs Sytavex_Net_InitIncludeFiles to have run first, or it throws a
' NullReferenceException; the shared properties do not.
Partial Public Class _MemberCENTER_LogOut
  Inherits System.Web.UI.Page
  ''' <summary>
  ''' Holds the page itself once Page_Load runs. It is copied into both helpers during init, so it
  ''' must be set before Sytavex_Net_InitIncludeFiles, or the helpers receive Nothing.
  ''' </summary>
  Public Sytavex_Net_Host_Class_Object As Object
  ''' <summary>
  ''' These are untyped public fields, so members used on them are resolved at run time, not checked
  ''' at compile time.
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
  ''' <summary>
  ''' These Lang-prefixed slots are public Object fields, so code holding the host-object reference
  ''' given to the helpers can read and assign them.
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
  ''' <summary>
  ''' Both helper fields stay Nothing until Sytavex_Net_InitIncludeFiles creates them and are set
  ''' back to Nothing by Sytavex_Net_UnloadIncludeFiles. Every forwarding member below depends on
  ''' them.
  ''' </summary>
  Public ASPX_Conn As _Conn
  Public ASPX_Function As _Function
  ''' <summary>
  ''' Builds ASPX_Conn first and ASPX_Function second. Each helper gets the host object before its
  ''' own Sytavex_Net_InitIncludeFiles is called, so the reference is already in place when that
  ''' init runs.
  ''' </summary>
  Public Sub Sytavex_Net_InitIncludeFiles()
    ASPX_Conn = New _Conn()
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Conn.Sytavex_Net_InitIncludeFiles()
    ASPX_Function = New _Function()
    ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Function.Sytavex_Net_InitIncludeFiles()
  End Sub
  ''' <summary>
  ''' Must run only after Sytavex_Net_InitIncludeFiles and only once. Both helper fields are
  ''' cleared here, so a second call, or a call before init, throws a NullReferenceException on
  ''' the first line.
  ''' </summary>
  Public Sub Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn = Nothing
    ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Function = Nothing
  End Sub
  '会员退出: 清除会员 Cookie 后回到登录页
  Public Sub Sytavex_Net_Page_Init()
    ' The helpers' Page_Init steps run before the cookie is touched. Reordering would dereference
    ' a helper before its own page setup.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Function.Sytavex_Net_Page_Init()
    ' Setting Expires to one day before Now makes the browser discard the cookie instead of
    ' keeping it. For example, a logout at noon gives noon of the previous day. The cookie name is
    ' the configured public prefix plus _Member, so it must match the name used when the member
    ' cookie was written.
    Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Member").Expires = DateAdd("d", -1, Now())
    ' Redirect with only a URL ends the current response after sending the redirect, so nothing
    ' placed after this call in the request would run.
    Response.Redirect("Login.aspx")
  End Sub
  ''' <summary>
  ''' The order matters. The host object must be set before init copies it, and init must precede
  ''' Sytavex_Net_Page_Init, which dereferences both helpers.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Sytavex_Net_Host_Class_Object = Me
    Sytavex_Net_InitIncludeFiles()
    Sytavex_Net_Page_Init()
  End Sub
  ''' <summary>
  ''' Conn, ConnStr and DB keep no backing field of their own. They read and write ASPX_Conn
  ''' directly, so a value set here is the value the connection helper sees. Any access before init
  ''' throws.
  ''' </summary>
  Public Property Conn() As Object
    Get
      Return ASPX_Conn.Conn
    End Get
    Set(ByVal Value As Object)
      ASPX_Conn.Conn = Value
    End Set
  End Property
  Public Property ConnStr() As Object
    Get
      Return ASPX_Conn.ConnStr
    End Get
    Set(ByVal Value As Object)
      ASPX_Conn.ConnStr = Value
    End Set
  End Property
  Public Property DB() As Object
    Get
      Return ASPX_Conn.DB
    End Get
    Set(ByVal Value As Object)
      ASPX_Conn.DB = Value
    End Set
  End Property
  ''' <summary>
  ''' With no As clause, CloseConn and CloseRs return Object, carrying whatever the ASPX_Conn method
  ''' returns.
  ''' </summary>
  Public Function CloseConn()
    CloseConn = ASPX_Conn.CloseConn()
  End Function
  Public Function CloseRs()
    CloseRs = ASPX_Conn.CloseRs()
  End Function
  ''' <summary>
  ''' Shared, so this property and the others like it need no instance and work even before init.
  ''' Each one assembles its string one character at a time with Chr.
  ''' </summary>
  Public Shared ReadOnly Property CE_Conn() As Object
    Get
      Return Chr(67) & Chr(111) & Chr(110) & Chr(110)
    End Get
  End Property
  Public Shared ReadOnly Property CE_RS() As Object
    Get
      Return Chr(82) & Chr(83)
    End Get
  End Property
  Public Shared ReadOnly Property CE_FSO() As Object
    Get
      Return Chr(70) & Chr(83) & Chr(79)
    End Get
  End Property
  Public Shared ReadOnly Property CE_HTTP() As Object
    Get
      Return Chr(77) & Chr(83) & Chr(88) & Chr(77) & Chr(76) & Chr(50) & Chr(46) & Chr(83) & Chr(101) & Chr(114) & Chr(118) & Chr(101) & Chr(114) & Chr(88) & Chr(77) & Chr(76) & Chr(72) & Chr(84) & Chr(84) & Chr(80)
    End Get
  End Property
  Public Shared ReadOnly Property Charsetutf8() As Object
    Get
      Return Chr(78) & Chr(117) & Chr(108) & Chr(108)
    End Get
  End Property
  ''' <summary>
  ''' These word-size constants agree with each other: 8 bits per byte times 4 bytes per word gives
  ''' the 32 returned by BITS_TO_A_WORD.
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
  ''' The value is reached through two levels, ASPX_Function and then its ASPX_Inc_MD5 member, so
  ''' both must be non-null. Reads and writes go straight to that object's state.
  ''' </summary>
  Public Property m_lOnBits() As Object
    Get
      Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
    End Set
  End Property
  Public Property m_l2Power() As Object
    Get
      Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
    End Set
  End Property
  ''' <summary>
  ''' Passes through to the language helper under ASPX_Function. Assigning here changes the text
  ''' that helper holds, and nothing is cached on the page.
  ''' </summary>
  Public Property SytavexLangText() As Object
    Get
      Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
    End Set
  End Property
  ''' <summary>
  ''' Because message and gourl are ByRef, any change the helper makes to them is written back to
  ''' the caller's variables.
  ''' </summary>
  Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
    ASPX_Function.ReturnMsgBox(message, gourl)
  End Sub
  Public Sub ReturnMsgBoxB2(ByRef message)
    ASPX_Function.ReturnMsgBoxB2(message)
  End Sub
  Public Sub ReturnMsgBoxB3(ByRef message)
    ASPX_Function.ReturnMsgBoxB3(message)
  End Sub
  Public Sub ReturnMsgBoxB4(ByRef message)
    ASPX_Function.ReturnMsgBoxB4(message)
  End Sub
  ''' <summary>
  ''' md5_FF, md5_GG, md5_HH and md5_II are Subs. Their only way to hand results back is through the
  ''' ByRef arguments, which are written back to the caller's variables.
  ''' </summary>
  Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
  End Sub
  ''' <summary>
  ''' Returns whatever the helper's SendMyMail returns, typed as Object because there is no As
  ''' clause.
  ''' </summary>
  Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
    SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
  End Function
  ''' <summary>
  ''' LShift, RShift, RotateLeft and AddUnsigned forward both arguments ByRef to the MD5 helper. The
  ''' shift and rotate arithmetic is done there, not on the page.
  ''' </summary>
  Public Function LShift(ByRef lValue, ByRef iShiftBits)
    LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
  End Function
  Public Function RShift(ByRef lValue, ByRef iShiftBits)
    RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
  End Function
  Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
    RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
  End Function
  Public Function AddUnsigned(ByRef lX, ByRef lY)
    AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
  End Function
  ''' <summary>
  ''' md5_F through md5_I return the helper's result unchanged. Like every MD5 wrapper, they throw
  ''' if ASPX_Function or its ASPX_Inc_MD5 member is Nothing.
  ''' </summary>
  Public Function md5_F(ByRef x, ByRef y, ByRef z)
    md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
  End Function
  Public Function md5_G(ByRef x, ByRef y, ByRef z)
    md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
  End Function
  Public Function md5_H(ByRef x, ByRef y, ByRef z)
    md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
  End Function
  Public Function md5_I(ByRef x, ByRef y, ByRef z)
    md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
  End Function
  Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
  End Function
  Public Function WordToHex(ByRef lValue)
    WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
  End Function
  ''' <summary>
  ''' Passes sMessage and stype straight to the MD5 helper. How stype shapes the output is decided
  ''' inside that helper.
  ''' </summary>
  Public Function MD5(ByRef sMessage, ByRef stype)
    MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
  End Function
  ''' <summary>
  ''' From here the Check helpers take ByVal arguments, so the helper works on copies and cannot
  ''' change the caller's variables, unlike the ByRef wrappers above.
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
  ''' <summary>
  ''' CheckIsNo and CheckIsValue take three values each and forward them in the same order, so their
  ''' meaning depends on the helper's parameter order.
  ''' </summary>
  Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
    CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
  End Function
  Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
    CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
  End Function
  ''' <summary>
  ''' FormatDate and DateToStr take ByRef arguments again, so the helper may write back into the
  ''' caller's date and format variables.
  ''' </summary>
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
  ''' FilterBadWord, StopBadWord and StopReg pass c and b ByRef. A change the helper makes to either
  ''' argument is visible to the caller after the call.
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
  ''' Forwards the string ByRef to htmlencode2 in the function helper and returns its result as
  ''' Object.
  ''' </summary>
  Public Function htmlencode2(ByRef Sytavex_Net_Str)
    htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
  End Function
  ''' <summary>
  ''' Forwards the string and strlen ByRef to cutStr in the function helper. The rule for cutting to
  ''' strlen is applied there, and the result returns as Object.
  ''' </summary>
  Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
    cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
  End Function
End Class
