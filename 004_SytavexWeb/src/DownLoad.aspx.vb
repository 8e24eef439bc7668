' Serves a download by ID. Page_Load points the host reference at this page, builds the _Conn and
' _Function helpers and runs their page init. Sytavex_Net_Page_Init then looks up the file path
' and the required member level, checks the signed-in member's level when one is required, and
' redirects the browser to the file. All other properties and methods, except three fixed
' word-size constants, forward to the two helpers or to _Conn's shared members. The instance ones
' only work after Sytavex_Net_InitIncludeFiles has created those helpers.
Imports System
Imports System.Web
Imports System.configuration

Partial Public Class _DownLoad
  Inherits System.Web.UI.Page
  ''' <summary>
  ''' Set to this page in Page_Load, then copied into each helper before that helper's init runs,
  ''' which gives every helper a reference back to the page.
  ''' </summary>
  Public Sytavex_Net_Host_Class_Object As Object
  ''' <summary>
  ''' ID, LevelID, FilePath and LevelName are filled by Sytavex_Net_Page_Init from the query string
  ''' and the download row; LevelName is read only to build the refusal message.
  ''' </summary>
  Public ID As Object
  Public LevelID As Object
  Public FilePath As Object
  Public LevelName As Object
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
  ''' <summary>
  ''' Holds whichever ADODB recordset the last command returned; Sytavex_Net_Page_Init closes the
  ''' first one before assigning the second.
  ''' </summary>
  Public rs As Object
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
  Public ASPX_Conn As _Conn
  Public ASPX_Function As _Function
  ''' <summary>
  ''' Each helper gets the host reference before its own init is called, so the reference is already
  ''' set if that init reads it; _Conn is created first, then _Function.
  ''' </summary>
  Public Sub Sytavex_Net_InitIncludeFiles()
    ASPX_Conn = New _Conn
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Conn.Sytavex_Net_InitIncludeFiles()
    ASPX_Function = New _Function
    ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Function.Sytavex_Net_InitIncludeFiles()
  End Sub
  ''' <summary>
  ''' Unloads each helper before dropping its reference; calling this before
  ''' Sytavex_Net_InitIncludeFiles would dereference Nothing and throw.
  ''' </summary>
  Public Sub Sytavex_Net_UnloadIncludeFiles()
    If 1 = 1 Then ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    If 1 = 1 Then ASPX_Conn = Nothing
    If 1 = 1 Then ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
    If 1 = 1 Then ASPX_Function = Nothing
  End Sub
  '下载: ID 为下载项; 所需会员等级 LevelID 为 0 时人人可下载, 否则读会员登录 Cookie, 会员等级的 Orders 低于所需等级时拒绝; 通过后转到文件地址 FilePath
  Public Sub Sytavex_Net_Page_Init()
    ' The helpers' page init runs before any command below is bound to Conn.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Function.Sytavex_Net_Page_Init()
    ' Val reads the leading number of the query value, so a missing or non-numeric ID becomes 0
    ' and "12abc" becomes 12; the result is bound as a parameter, not spliced into the SQL text.
    ID = Val(Request.QueryString("ID"))
    Dim cmd = CreateObject("ADODB.Command")
    cmd.ActiveConnection = Conn
    ' The left join keeps the download row even when its LevelID matches no level row; LevelName
    ' and Orders then come back null.
    cmd.CommandText = "select D.FilePath,D.LevelID,L.LevelName,L.Orders from Sytavex_Down D left join Sytavex_MemberLevel L on D.LevelID=L.ID where D.ID=?"
    ' ADO type 3 is adInteger and direction 1 is adParamInput, so the ? placeholder receives ID as
    ' a 4-byte integer.
    cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
    rs = cmd.Execute()
    ' An unknown ID is reported through ReturnMsgBox with an empty gourl; the field reads below
    ' rely on a row being present.
    If rs.EOF Then ReturnMsgBox("No such download.", "")
    ' Appending "" turns a null column into an empty string, and Val of that is 0; for example, a
    ' download whose LevelID is null gets LevelID 0 and skips the member check.
    FilePath = rs("FilePath") & "" : LevelID = Val(rs("LevelID") & "") : LevelName = rs("LevelName") & ""
    ' need is the Orders rank of the required level; if that level row is missing it is 0, so any
    ' matched member whose level Orders is 0 or more passes.
    Dim need = Val(rs("Orders") & "")
    rs.Close()
    ' A LevelID of 0 or less needs no sign-in, and control goes straight to the redirect.
    If LevelID > 0 Then
      cmd = CreateObject("ADODB.Command")
      cmd.ActiveConnection = Conn
      ' The member is matched on the UserName and PassWord values kept in the member cookie, and a
      ' locked account (IsLock not 0) yields no row; Orders here is the member's own level rank.
      cmd.CommandText = "select L.Orders from Sytavex_Member M inner join Sytavex_MemberLevel L on M.LevelID=L.ID where M.UserName=? and M.PassWord=? and M.IsLock=0"
      ' Type 202 is adVarWChar, an input of at most 50 characters; both cookie values come from
      ' the cookie named by the site prefix plus "_Member".
      cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserName")))
      cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "PassWord")))
      rs = cmd.Execute()
      ' Refusal covers both cases: no matching member, or a rank below need. For example, need 3
      ' with a member Orders of 2 is refused, while 3 or 5 passes, because the test is strictly
      ' less than.
      If rs.EOF OrElse Val(rs("Orders") & "") < need Then ReturnMsgBox("This download is for members of the level " & LevelName & " and above. Please sign in.", "")
      rs.Close()
    End If
    ' Sends the browser to FilePath exactly as stored; with this overload Response.Redirect also
    ' ends the response.
    Response.Redirect(FilePath)
  End Sub

  ''' <summary>
  ''' The order matters. The host reference must be set before the helpers are built, and the
  ''' helpers must exist before Page_Init uses Conn and ReturnMsgBox.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    If 1 = 1 Then Sytavex_Net_Host_Class_Object = Me
    If 1 = 1 Then Sytavex_Net_InitIncludeFiles()
    If 1 = 1 Then Sytavex_Net_Page_Init()
  End Sub
  ''' <summary>
  ''' Shared properties like this one read _Conn's shared members, so they need neither a page
  ''' instance nor the helpers.
  ''' </summary>
  Public Shared ReadOnly Property CE_Conn()
    Get
      CE_Conn = _Conn.CE_Conn
    End Get
  End Property
  ''' <summary>
  ''' Conn, ConnStr and DB read and write straight through to the _Conn helper, so a value set here
  ''' is the one the helper uses; they throw if used before Sytavex_Net_InitIncludeFiles.
  ''' </summary>
  Public Property Conn()
    Get
      Conn = ASPX_Conn.Conn
    End Get
    Set(ByVal Value)
      ASPX_Conn.Conn = Value
    End Set
  End Property
  Public Property ConnStr()
    Get
      ConnStr = ASPX_Conn.ConnStr
    End Get
    Set(ByVal Value)
      ASPX_Conn.ConnStr = Value
    End Set
  End Property
  Public Property DB()
    Get
      DB = ASPX_Conn.DB
    End Get
    Set(ByVal Value)
      ASPX_Conn.DB = Value
    End Set
  End Property
  ''' <summary>
  ''' CloseConn and CloseRs return whatever the helper's versions return.
  ''' </summary>
  Public Function CloseConn()
    CloseConn = ASPX_Conn.CloseConn()
  End Function
  Public Function CloseRs()
    CloseRs = ASPX_Conn.CloseRs()
  End Function
  Public Shared ReadOnly Property CE_RS()
    Get
      CE_RS = _Conn.CE_RS
    End Get
  End Property
  Public Shared ReadOnly Property CE_FSO()
    Get
      CE_FSO = _Conn.CE_FSO
    End Get
  End Property
  Public Shared ReadOnly Property CE_HTTP()
    Get
      CE_HTTP = _Conn.CE_HTTP
    End Get
  End Property
  Public Shared ReadOnly Property Charsetutf8()
    Get
      Charsetutf8 = _Conn.Charsetutf8
    End Get
  End Property
  ''' <summary>
  ''' Fixed word-size constants: 8 bits per byte times 4 bytes per word gives the 32 of
  ''' BITS_TO_A_WORD.
  ''' </summary>
  Public Shared ReadOnly Property BITS_TO_A_BYTE()
    Get
      BITS_TO_A_BYTE = 8
    End Get
  End Property
  Public Shared ReadOnly Property BYTES_TO_A_WORD()
    Get
      BYTES_TO_A_WORD = 4
    End Get
  End Property
  Public Shared ReadOnly Property BITS_TO_A_WORD()
    Get
      BITS_TO_A_WORD = 32
    End Get
  End Property
  ''' <summary>
  ''' m_lOnBits and m_l2Power live in the MD5 helper, so assigning here changes the value that
  ''' helper's own members read.
  ''' </summary>
  Public Property m_lOnBits() As Object
    Get
      m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
    End Set
  End Property
  Public Property m_l2Power() As Object
    Get
      m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
    End Set
  End Property
  ''' <summary>
  ''' Stored in the language helper, so a value set here replaces what every later reader of
  ''' ASPX_Inc_Language.SytavexLangText sees.
  ''' </summary>
  Public Property SytavexLangText() As Object
    Get
      SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
    End Get
    Set(ByVal Value As Object)
      ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
    End Set
  End Property
  ''' <summary>
  ''' The message wrappers pass arguments ByRef, so if the helper reassigns message or gourl the
  ''' caller's variable changes too; a literal argument goes as a temporary.
  ''' </summary>
  Public Sub ReturnMsgBox(ByRef message As Object, ByRef gourl As Object)
    Call ASPX_Function.ReturnMsgBox(message, gourl)
  End Sub
  Public Sub ReturnMsgBoxB2(ByRef message As Object)
    Call ASPX_Function.ReturnMsgBoxB2(message)
  End Sub
  Public Sub ReturnMsgBoxB3(ByRef message As Object)
    Call ASPX_Function.ReturnMsgBoxB3(message)
  End Sub
  Public Sub ReturnMsgBoxB4(ByRef message As Object)
    Call ASPX_Function.ReturnMsgBoxB4(message)
  End Sub
  ''' <summary>
  ''' The MD5 step wrappers also pass every argument ByRef, so any reassignment the helper makes to
  ''' a through ac reaches the caller's variables.
  ''' </summary>
  Public Sub md5_FF(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
    Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_GG(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
    Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_HH(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
    Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
  End Sub
  Public Sub md5_II(ByRef a As Object, ByRef b As Object, ByRef c As Object, ByRef d As Object, ByRef x As Object, ByRef s As Object, ByRef ac As Object)
    Call ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
  End Sub
  ''' <summary>
  ''' Returns the helper's result unchanged.
  ''' </summary>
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
  Public Function MD5(ByRef sMessage As Object, ByRef stype As Object)
    MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
  End Function
  ''' <summary>
  ''' These wrappers, through CheckIsValue, take ByVal arguments, so reassigning a parameter inside
  ''' the helper leaves the caller's variable untouched.
  ''' </summary>
  Public Function InStrCheck(ByVal cValue As Object, ByVal iValue As Object)
    InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
  End Function
  Public Function CheckRadio(ByVal sValue As Object, ByVal cValue As Object)
    CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
  End Function
  Public Function MCheckRadio(ByVal sValue As Object, ByVal cValue As Object)
    MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
  End Function
  Public Function CheckSelect(ByVal sValue As Object, ByVal cValue As Object)
    CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
  End Function
  Public Function CheckNull(ByVal sValue As Object, ByVal cValue As Object)
    CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
  End Function
  Public Function CheckIsNo(ByVal sValue As Object, ByVal isValue As Object, ByVal noValue As Object)
    CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
  End Function
  Public Function CheckIsValue(ByVal cValue As Object, ByVal tValue As Object, ByVal isValue As Object)
    CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
  End Function
  ''' <summary>
  ''' From FormatDate through cutStr the parameters are ByRef again, so a helper's reassignment of
  ''' them flows back to the caller.
  ''' </summary>
  Public Function FormatDate(ByRef sTime As Object, ByRef Types As Object)
    FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
  End Function
  Public Function DateToStr(ByRef Sytavex_Net_DateTime As Object, ByRef ShowType As Object)
    DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
  End Function
  Public Function TitleSignIcon(ByVal tValue As Object)
    TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
  End Function
  Public Function DiffDay(ByRef sTime As Object)
    DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
  End Function
  Public Function IsNewIcon(ByRef sTime As Object, ByRef sShow As Object, ByRef sDay As Object)
    IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
  End Function
  Public Function MyState(ByRef s As Object)
    MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
  End Function
  Public Function FilterBadWord(ByRef c As Object, ByRef b As Object)
    FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
  End Function
  Public Function StopBadWord(ByRef c As Object, ByRef b As Object)
    StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
  End Function
  Public Function StopReg(ByRef c As Object, ByRef b As Object)
    StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
  End Function
  Public Function htmlencode2(ByRef Sytavex_Net_Str As Object)
    htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
  End Function
  Public Function cutStr(ByRef Sytavex_Net_Str As Object, ByRef strlen As Object)
    cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
  End Function
End Class
