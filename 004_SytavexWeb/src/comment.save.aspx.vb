' Saves a reader's comment on an info or product entry. Page_Load makes the page the host, builds
' the four modules held in the ASPX_ fields in a fixed order, and then runs Sytavex_Net_Page_Init.
' That routine reads the target and the comment from the request and applies the empty-text and
' restriction checks through ReturnMsgBox. It then confirms the target row exists and inserts the
' comment with two parameterised ADODB commands. Nearly every other public member reads or writes
' straight through to a field or method of one of those modules, so state set through the page
' ends up in the module objects rather than on the page.
Imports Microsoft.VisualBasic
Partial Public Class _CommentSave
 inherits System.Web.UI.Page
''' <summary>
''' Host page for the comment-save request. Its members hold no logic of their own. Each one
''' forwards to one of the four modules built in Sytavex_Net_InitIncludeFiles, and the page is handed
''' to those modules as their host.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
' This must come before Sytavex_Net_InitIncludeFiles, which copies this field into each module as
' it is created. If it were set later, every module would keep Nothing as its host object.
Sytavex_Net_Host_Class_Object = Me
Sytavex_Net_InitIncludeFiles()
' This runs only after all four modules exist. The forwarding members below raise a
' NullReferenceException if they are reached before Sytavex_Net_InitIncludeFiles.
Sytavex_Net_Page_Init()
End Sub
''' <summary>
''' Reads and writes go to ASPX_Conn on every access, and nothing is cached on the page, so any
''' change the module makes to its connection shows through at once. Reaching this before
''' Sytavex_Net_InitIncludeFiles fails because ASPX_Conn is still Nothing.
''' </summary>
Public Property Conn
 Get
  Return ASPX_Conn.Conn
 End Get
 Set(ByVal value)
  ASPX_Conn.Conn = value
 End Set
End Property
Public Property ConnStr
 Get
  Return ASPX_Conn.ConnStr
 End Get
 Set(ByVal value)
  ASPX_Conn.ConnStr = value
 End Set
End Property
Public Property DB
 Get
  Return ASPX_Conn.DB
 End Get
 Set(ByVal value)
  ASPX_Conn.DB = value
 End Set
End Property
''' <summary>
''' The return value is whatever the module's CloseConn returns, passed back unchanged.
''' </summary>
Public Function CloseConn()
 CloseConn = ASPX_Conn.CloseConn()
End Function
Public Function CloseRs()
 CloseRs = ASPX_Conn.CloseRs()
End Function
    ''' <summary>
    ''' Arguments are passed ByRef, so if the module's ReturnMsgBox reassigns message or gourl, the
    ''' caller's variables change too.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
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
''' The MD5 helpers are reached two levels deep, through ASPX_Function and then its ASPX_Inc_MD5
''' member, so both objects must exist before any of these calls. Every argument is ByRef, so a
''' change the module makes to a, b, c or d lands in the caller's variables.
''' </summary>
Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub
Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub
Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
    SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
End Function
Public Function LShift(ByRef lValue,ByRef iShiftBits)
    LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function
Public Function RShift(ByRef lValue,ByRef iShiftBits)
    RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function
Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
    RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function
Public Function AddUnsigned(ByRef lX,ByRef lY)
 AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function
Public Function md5_F(ByRef x,ByRef y,ByRef z)
 md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function
Public Function md5_G(ByRef x,ByRef y,ByRef z)
 md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function
Public Function md5_H(ByRef x,ByRef y,ByRef z)
 md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function
Public Function md5_I(ByRef x,ByRef y,ByRef z)
 md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function
Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Function WordToHex(ByRef lValue)
 WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
''' <summary>
''' Only the arguments are forwarded. What stype selects is decided entirely inside the module's
''' MD5.
''' </summary>
Public Function MD5(ByRef sMessage,ByRef stype)
 MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' These take their parameters with no ByRef or ByVal keyword, which Visual Basic treats as ByVal,
''' unlike the ByRef forwards around them.
''' </summary>
Public Function InStrCheck(cValue,iValue)
 InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function
Public Function CheckRadio(sValue,cValue)
 CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function
Public Function MCheckRadio(sValue,cValue)
    MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function
Public Function CheckSelect(sValue,cValue)
 CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function
Public Function CheckNull(sValue,cValue)
 CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function
Public Function CheckIsNo(sValue,isValue,noValue)
 CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function
Public Function CheckIsValue(cValue,tValue,isValue)
 CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function
Public Function FormatDate(ByRef sTime,ByRef Types)
 FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
End Function
Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
  DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function
Public Function TitleSignIcon(tValue)
 TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function
Public Function DiffDay(ByRef sTime)
 DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function
Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
 IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function
Public Function MyState(ByRef s)
 MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
End Function
''' <summary>
''' Besides any other callers, Sytavex_Net_Page_Init passes the comment's name and text here with
''' Badstr as the word list before storing them.
''' </summary>
Public Function FilterBadWord(ByRef c,ByRef b)
 FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function
Public Function StopBadWord(ByRef c,ByRef b)
 StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function
''' <summary>
''' Sytavex_Net_Page_Init calls this with the client address against LimitIP and with the posted
''' name against LimitUser. It treats the result as a Boolean combined with Or.
''' </summary>
Public Function StopReg(ByRef c,ByRef b)
 StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
End Function
Public Function htmlencode2(ByRef Sytavex_Net_Str)
 htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function
Public Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
 cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function
''' <summary>
''' These shared values are fixed literals, so they can be read without an instance and without any
''' module being built.
''' </summary>
Public Shared ReadOnly Property CE_Conn
 Get
  Return 1112926
 End Get
End Property
Public Shared ReadOnly Property CE_RS
 Get
  Return 1112962
 End Get
End Property
Public Shared ReadOnly Property CE_FSO
 Get
  Return 1112996
 End Get
End Property
Public Shared ReadOnly Property CE_HTTP
 Get
  Return 1113052
 End Get
End Property
Public Shared ReadOnly Property Charsetutf8
 Get
  Return 1113090
 End Get
End Property
''' <summary>
''' The three values are consistent with one another: 8 bits per byte times 4 bytes per word gives
''' the 32 bits per word returned below.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE
 Get
  Return 8
 End Get
End Property
Public Shared ReadOnly Property BYTES_TO_A_WORD
 Get
  Return 4
 End Get
End Property
Public Shared ReadOnly Property BITS_TO_A_WORD
 Get
  Return 32
 End Get
End Property
''' <summary>
''' Like the MD5 methods, this goes through ASPX_Function into its ASPX_Inc_MD5 member, so it fails
''' while ASPX_Function is Nothing.
''' </summary>
Public Property m_lOnBits
 Get
  Return ASPX_Function.ASPX_Inc_MD5.m_lOnBits
 End Get
 Set(ByVal value)
  ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
 End Set
End Property
Public Property m_l2Power
 Get
  Return ASPX_Function.ASPX_Inc_MD5.m_l2Power
 End Get
 Set(ByVal value)
  ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
 End Set
End Property
''' <summary>
''' The language text is held by a module nested in ASPX_Function, not in the separate setting
''' module.
''' </summary>
Public Property SytavexLangText
 Get
  Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
 End Get
 Set(ByVal value)
  ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
 End Set
End Property
''' <summary>
''' This property and those that follow, down to dataskin, forward to ASPX_Inc_ConfigSetting. They
''' are valid only between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles.
''' </summary>
Public Property sqlsetting
 Get
  Return ASPX_Inc_ConfigSetting.sqlsetting
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.sqlsetting = value
 End Set
End Property
Public Property rssetting
 Get
  Return ASPX_Inc_ConfigSetting.rssetting
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.rssetting = value
 End Set
End Property
Public Property cachesysdata
 Get
  Return ASPX_Inc_ConfigSetting.cachesysdata
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.cachesysdata = value
 End Set
End Property
Public Property TemplateHtml
 Get
  Return ASPX_Inc_ConfigSetting.TemplateHtml
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.TemplateHtml = value
 End Set
End Property
Public Property FName
 Get
  Return ASPX_Inc_ConfigSetting.FName
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.FName = value
 End Set
End Property
Public Property MainMenuID
 Get
  Return ASPX_Inc_ConfigSetting.MainMenuID
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.MainMenuID = value
 End Set
End Property
Public Property SiteName
 Get
  Return ASPX_Inc_ConfigSetting.SiteName
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.SiteName = value
 End Set
End Property
Public Property SiteIsClose
 Get
  Return ASPX_Inc_ConfigSetting.SiteIsClose
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.SiteIsClose = value
 End Set
End Property
Public Property CloseIntro
 Get
  Return ASPX_Inc_ConfigSetting.CloseIntro
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.CloseIntro = value
 End Set
End Property
Public Property CompanyName
 Get
  Return ASPX_Inc_ConfigSetting.CompanyName
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.CompanyName = value
 End Set
End Property
Public Property CreatTime
 Get
  Return ASPX_Inc_ConfigSetting.CreatTime
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.CreatTime = value
 End Set
End Property
Public Property SiteICP
 Get
  Return ASPX_Inc_ConfigSetting.SiteICP
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.SiteICP = value
 End Set
End Property
Public Property AdminMail
 Get
  Return ASPX_Inc_ConfigSetting.AdminMail
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.AdminMail = value
 End Set
End Property
Public Property HtmlPath
 Get
  Return ASPX_Inc_ConfigSetting.HtmlPath
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.HtmlPath = value
 End Set
End Property
Public Property FNExtName
 Get
  Return ASPX_Inc_ConfigSetting.FNExtName
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.FNExtName = value
 End Set
End Property
Public Property FNType
 Get
  Return ASPX_Inc_ConfigSetting.FNType
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.FNType = value
 End Set
End Property
Public Property ProFNType
 Get
  Return ASPX_Inc_ConfigSetting.ProFNType
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.ProFNType = value
 End Set
End Property
Public Property PerPageInfo
 Get
  Return ASPX_Inc_ConfigSetting.PerPageInfo
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPageInfo = value
 End Set
End Property
Public Property PerPagePic
 Get
  Return ASPX_Inc_ConfigSetting.PerPagePic
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPagePic = value
 End Set
End Property
Public Property PerPagePro
 Get
  Return ASPX_Inc_ConfigSetting.PerPagePro
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPagePro = value
 End Set
End Property
Public Property PerPageShop
 Get
  Return ASPX_Inc_ConfigSetting.PerPageShop
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPageShop = value
 End Set
End Property
Public Property PerPageDown
 Get
  Return ASPX_Inc_ConfigSetting.PerPageDown
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPageDown = value
 End Set
End Property
Public Property PerPageJob
 Get
  Return ASPX_Inc_ConfigSetting.PerPageJob
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.PerPageJob = value
 End Set
End Property
Public Property NewIsClose
 Get
  Return ASPX_Inc_ConfigSetting.NewIsClose
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.NewIsClose = value
 End Set
End Property
Public Property NewDays
 Get
  Return ASPX_Inc_ConfigSetting.NewDays
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.NewDays = value
 End Set
End Property
Public Property SysSkinID
 Get
  Return ASPX_Inc_ConfigSetting.SysSkinID
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.SysSkinID = value
 End Set
End Property
Public Property CateJobID
 Get
  Return ASPX_Inc_ConfigSetting.CateJobID
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.CateJobID = value
 End Set
End Property
Public Property IndexTitle
 Get
  Return ASPX_Inc_ConfigSetting.IndexTitle
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.IndexTitle = value
 End Set
End Property
Public Property IndexFileName
 Get
  Return ASPX_Inc_ConfigSetting.IndexFileName
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.IndexFileName = value
 End Set
End Property
Public Property IndexKeywords
 Get
  Return ASPX_Inc_ConfigSetting.IndexKeywords
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.IndexKeywords = value
 End Set
End Property
Public Property IndexDescription
 Get
  Return ASPX_Inc_ConfigSetting.IndexDescription
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.IndexDescription = value
 End Set
End Property
Public Property SplitText
 Get
  Return ASPX_Inc_ConfigSetting.SplitText
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.SplitText = value
 End Set
End Property
Public Property rsskin
 Get
  Return ASPX_Inc_ConfigSetting.rsskin
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.rsskin = value
 End Set
End Property
Public Property sqlskin
 Get
  Return ASPX_Inc_ConfigSetting.sqlskin
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.sqlskin = value
 End Set
End Property
Public Property show_indextemplate
 Get
  Return ASPX_Inc_ConfigSetting.show_indextemplate
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_indextemplate = value
 End Set
End Property
Public Property show_cssjs
 Get
  Return ASPX_Inc_ConfigSetting.show_cssjs
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_cssjs = value
 End Set
End Property
Public Property show_header
 Get
  Return ASPX_Inc_ConfigSetting.show_header
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_header = value
 End Set
End Property
Public Property show_bottom
 Get
  Return ASPX_Inc_ConfigSetting.show_bottom
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_bottom = value
 End Set
End Property
Public Property show_searchtemplate
 Get
  Return ASPX_Inc_ConfigSetting.show_searchtemplate
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_searchtemplate = value
 End Set
End Property
Public Property show_sitemaptemplate
 Get
  Return ASPX_Inc_ConfigSetting.show_sitemaptemplate
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
 End Set
End Property
Public Property dataskin
 Get
  Return ASPX_Inc_ConfigSetting.dataskin
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigSetting.dataskin = value
 End Set
End Property
''' <summary>
''' This property and those that follow forward to ASPX_Inc_ConfigFilter. Badstr, LimitUser and
''' LimitIP are the lists Sytavex_Net_Page_Init reads when filtering and checking a comment.
''' </summary>
Public Property sqlfilter
 Get
  Return ASPX_Inc_ConfigFilter.sqlfilter
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.sqlfilter = value
 End Set
End Property
Public Property rsfilter
 Get
  Return ASPX_Inc_ConfigFilter.rsfilter
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.rsfilter = value
 End Set
End Property
Public Property cachefilterdata
 Get
  Return ASPX_Inc_ConfigFilter.cachefilterdata
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.cachefilterdata = value
 End Set
End Property
Public Property Nostr
 Get
  Return ASPX_Inc_ConfigFilter.Nostr
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.Nostr = value
 End Set
End Property
Public Property Badstr
 Get
  Return ASPX_Inc_ConfigFilter.Badstr
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.Badstr = value
 End Set
End Property
Public Property LimitUser
 Get
  Return ASPX_Inc_ConfigFilter.LimitUser
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.LimitUser = value
 End Set
End Property
Public Property LimitIP
 Get
  Return ASPX_Inc_ConfigFilter.LimitIP
 End Get
 Set(ByVal value)
  ASPX_Inc_ConfigFilter.LimitIP = value
 End Set
End Property
    ''' <summary>
    ''' Page_Load sets this to the page itself, and Sytavex_Net_InitIncludeFiles copies it into each
    ''' module as it is created.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' rs holds the recordset from the existence check. CloseRs and the module's own code may also
    ''' refer to it through the host.
    ''' </summary>
    Public rs,sql
 ''' <summary>
 ''' Filled by Sytavex_Net_Page_Init from the request. SID is always 1 or 2 after that, and PostID
 ''' is always numeric.
 ''' </summary>
 Public SID,PostID,UserName,Content
    ''' <summary>
    ''' These fields and the Lang fields below are declared without a type, so each is an Object.
    ''' Sytavex_Net_Page_Init reads LangContent, LangFeedBoxMsg and LangNothing when it builds its
    ''' messages.
    ''' </summary>
    Public Sytavex_Net_Action,CheckCode,IsSqlDataBase
    Public HttpUrl,SytavexCopyRight,SytavexXMLConfig
    Public DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
    Public SytavexLanguage
    Public LangSkinResult,LangSkinMessage,LangRunSubErr,LangBarMessage,LangSource,LangAuthor,LangPreNextNo,LangInfoPre,LangInfoNext,LangProPre,LangProNext,LangNothing
    Public LangUserName,LangPassword,LangMemberReg
    Public LangSearchHigh,LangSearchLow,LangSearchNumber,LangSelectDefault,LangSelectClass,LangSearchInfo,LangSearchPro,LangSInfoDefault,LangSProDefault,LangSearchErr
    Public LangSearchAdv,LangSAdvIntro,LangSystemErr,LangSystemMsg
    Public LangTrueName,LangGender,LangBirthday,LangIDNum,LangMarry,LangMarryNo,LangMarryYes,LangHeight,LangHeightUnit,LangLocation,LangWorkYear
    Public LangEnLevel,LangNormal,LangGood,LangVeryGood,LangEnClass,LangEnClassRem,LangLanguage,LangPCLevel
    Public LangEduLevel,LangEdu1,LangEdu2,LangEdu3,LangEdu4,LangEdu5,LangEdu6,LangEduIntro
    Public LangWorkIntro,LangSpecial,LangJobFunction,LangSalary,LangSalaryRem,LangAvaliDay,LangAvaliDay1,LangAvaliDay2,LangAvaliDay3,LangAvaliDay4,LangAvaliDay5,LangAvaliDay6
    Public LangSelfIntro,LangMale,LangFemale,LangAge,LangMobile,LangTel,LangEmail,LangQQ,LangMSN,LangIndustry,LangPosition,LangCompany,LangAddress,LangPostCode,LangHttp
    Public LangTitle,LangContent,LangIsMasterShow,LangYes,LangNo,LangReset,LangSubmit,LangVoteSubmit,LangVoteView,LangVoteViewBtn
    Public LangCodeID,LangPrice,LangMPrice,LangDetail,LangOrder,LangSPrice,LangRMB,LangPageFirst,LangPagePrev,LangPageNext,LangPageLast,LangPageTotal,LangPageUnit,LangPageCount
    Public LangJobSalary,LangJobDetail,LangJobName,LangJobNum,LangJobZone,LangJobEnd,LangJobStart,LangJobManage,LangApplyName,LangApply,LangdownNum,LangdownFile,LangProCode,LangClickSelect,LangNavHome
    Public LangMailSubmit,LangMailCancel,LangMailValue,LangVCodeName,LangVCode,LangVCodeTitle,LangFeedProName,LangFeedProNum,LangFeedBoxMsg
    ''' <summary>
    ''' Each of these stays Nothing until Sytavex_Net_InitIncludeFiles runs and becomes Nothing again
    ''' after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
    Public ASPX_Inc_ConfigFilter As _Inc_ConfigFilter
'保存评论: SID 与 PostID 同 Comment.aspx; 内容不能为空, 条目须存在, 受限的 IP 与名称不能评论, 内容按坏词表过滤; 存后回到评论页
Public Sub Sytavex_Net_Page_Init()
' Each module's page init runs before any request value is read or any setting or filter list is
' used, in the same order the modules were built.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Function.Sytavex_Net_Page_Init()
ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
ASPX_Inc_ConfigFilter.Sytavex_Net_Page_Init()
' Only the value 2 selects products, and anything else falls back to 1. For example, "2" gives 2,
' while "3", "abc" or a missing value (Val gives 0) all give 1.
SID = IIf(Val(Request.QueryString("SID")) = 2, 2, 1)
' Val reads the leading digits and stops at the first other character, so "12abc" gives 12. A
' missing PostID gives 0.
PostID = Val(Request.QueryString("PostID"))
' Appending "" turns a missing form field into an empty string before Trim, so UserName and
' Content are never Nothing.
UserName = Trim(Request.Form("UserName") & "")
Content = Trim(Request.Form("Content") & "")
' The address is taken from the server variable, not from the form, and appending "" makes it a
' string even when the variable is absent.
Dim IP = Request.ServerVariables("REMOTE_ADDR") & ""
' The test runs after trimming, so text made only of spaces counts as empty.
If Content = "" Then ReturnMsgBox(LangContent & ": " & LangFeedBoxMsg, "")
' Or, unlike OrElse, evaluates both StopReg calls every time, even when the address check already
' matched.
If StopReg(IP, LimitIP) Or StopReg(UserName, LimitUser) Then ReturnMsgBox("You may not post comments.", "")
Dim cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
' Only the table name is concatenated, and it is one of two fixed literals chosen by SID. The ID
' is bound through the ? placeholder.
cmd.CommandText = "select ID from " & IIf(SID = 2, "Sytavex_Product", "Sytavex_Info") & " where ID=?"
' In ADO, type 3 is a 4-byte integer and direction 1 is an input parameter, which matches the size
' of 4 given here.
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, PostID))
rs = cmd.Execute()
' EOF is true at once when no row has the given ID, for example PostID 0 from a missing query
' value.
If rs.EOF Then ReturnMsgBox(LangNothing, "")
rs.Close()
' A fresh command is created so the ID parameter appended for the lookup does not carry over into
' the insert's parameter list.
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
' The placeholders are bound by position, so the Append calls below must stay in the same order as
' the column list. AddTime comes from the database's Now() and IsShow is stored as 1, so neither
' is taken from the request.
cmd.CommandText = "insert into Sytavex_Comment (SID,PostID,UserName,Content,IP,AddTime,IsShow) values (?,?,?,?,?,Now(),1)"
cmd.Parameters.Append(cmd.CreateParameter("sid", 3, 1, 4, SID))
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, PostID))
' The name is filtered against Badstr before storing and bound as an ADO variable-length wide
' string (type 202) of up to 50 characters.
cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, FilterBadWord(UserName, Badstr)))
' Type 203 is ADO's long wide-text type, so the size is given as 0. The text, not the raw form
' value, goes through the same bad-word filter as the name.
cmd.Parameters.Append(cmd.CreateParameter("content", 203, 1, 0, FilterBadWord(Content, Badstr)))
' The stored address is the raw REMOTE_ADDR value, with no filtering.
cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, IP))
cmd.Execute()
' The return address is built from the normalised SID and PostID. For example, SID 2 and PostID 12
' give "Comment.aspx?SID=2&PostID=12".
ReturnMsgBox("Thank you, your comment has been saved.", "Comment.aspx?SID=" & SID & "&PostID=" & PostID)
End Sub
#Region "Init Include Files Object"
''' <summary>
''' Each module receives the host object before its own Sytavex_Net_InitIncludeFiles runs, so that
''' call can already reach this page. The modules are built in a fixed order. While one module
''' initialises, only the modules created above it are set on the page, and the ones below are still
''' Nothing.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
' Each module follows the same three steps: create it, give it the host, then run its own init.
' Adding a module means repeating these steps here, adding a field, a Sytavex_Net_Page_Init call
' and an unload pair.
ASPX_Conn = New _Conn
ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles()
ASPX_Function = New _Function
ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Function.Sytavex_Net_InitIncludeFiles()
    ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
    ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
    ASPX_Inc_ConfigFilter = New _Inc_ConfigFilter
    ASPX_Inc_ConfigFilter.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Inc_ConfigFilter.Sytavex_Net_InitIncludeFiles()
End Sub
''' <summary>
''' Modules are unloaded in the same order they were built. Each one unloads before its field is
''' cleared, because once a field is Nothing its unload call raises a NullReferenceException. For
''' the same reason, a second call to this routine fails at the first line.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing
ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Function = Nothing
    Call ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Inc_ConfigSetting = Nothing
    Call ASPX_Inc_ConfigFilter.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Inc_ConfigFilter = Nothing
End Sub
#End Region
End Class
