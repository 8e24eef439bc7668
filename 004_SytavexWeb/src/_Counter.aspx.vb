' Answers a request by bumping a stored hit count and returning the new count as a JavaScript
' statement. Page_Load stores the page in Sytavex_Net_Host_Class_Object, builds the connection and
' function helpers that read it, and then runs Sytavex_Net_Page_Init. That method reads the query
' string, picks a table, updates and reads the count through one ADO command, and writes the
' script. Most other members only forward to the two helpers, so they work only while those
' helpers exist; the shared constants need no instance.
Imports System.Web

Partial Public Class _Counter
  Inherits System.Web.UI.Page

  ''' <summary>
  ''' Untyped and late-bound. It holds this page once Page_Load runs, and each helper gets a copy so
  ''' helper code can reach back into the page.
  ''' </summary>
  Public Sytavex_Net_Host_Class_Object
  Public ASPX_Conn As _Conn
  Public ASPX_Function As _Function

  Public Sub Sytavex_Net_InitIncludeFiles()

    ASPX_Conn = New _Conn
    ' The host object is copied in before the helper's own init call, so that init can already use
    ' it.
    ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Conn.Sytavex_Net_InitIncludeFiles()

    ASPX_Function = New _Function
    ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
    ASPX_Function.Sytavex_Net_InitIncludeFiles()

  End Sub


  ''' <summary>
  ''' This must follow Sytavex_Net_InitIncludeFiles. Both fields are used here without a check for
  ''' Nothing, and both are cleared after their own unload call.
  ''' </summary>
  Public Sub Sytavex_Net_UnloadIncludeFiles()

    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn = Nothing

    ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Function = Nothing

  End Sub


  ''' <summary>
  ''' The members from here to cutStr only forward to the helpers. Each needs the matching field to
  ''' be set, and so works only between Sytavex_Net_InitIncludeFiles and
  ''' Sytavex_Net_UnloadIncludeFiles.
  ''' </summary>
  Public Property [Conn]()
    Get
      ' Reads the helper's field on every access, so the value is whatever the helper holds now.
      ' Sytavex_Net_Page_Init passes it to ADODB.Command.ActiveConnection and calls Execute on it.
      [Conn] = ASPX_Conn.Conn
    End Get
    Set(value)
      ASPX_Conn.Conn = value
    End Set
  End Property

  Public Property [ConnStr]()
    Get
      [ConnStr] = ASPX_Conn.ConnStr
    End Get
    Set(value)
      ASPX_Conn.ConnStr = value
    End Set
  End Property

  Public Property [DB]()
    Get
      [DB] = ASPX_Conn.DB
    End Get
    Set(value)
      ASPX_Conn.DB = value
    End Set
  End Property

  Public Function [CloseConn]()
    CloseConn = ASPX_Conn.CloseConn
  End Function

  Public Function [CloseRs]()
    CloseRs = ASPX_Conn.CloseRs
  End Function

  ''' <summary>
  ''' Shared and read-only, so these can be read without an instance and before the helpers are
  ''' built, unlike the forwarders above.
  ''' </summary>
  Public Shared ReadOnly Property CE_Conn()
    Get
      CE_Conn = 1115236
    End Get
  End Property
  Public Shared ReadOnly Property CE_RS()
    Get
      CE_RS = 1115272
    End Get
  End Property
  Public Shared ReadOnly Property CE_FSO()
    Get
      CE_FSO = 1115306
    End Get
  End Property
  Public Shared ReadOnly Property CE_HTTP()
    Get
      CE_HTTP = 1115362
    End Get
  End Property
  Public Shared ReadOnly Property Charsetutf8()
    Get
      Charsetutf8 = 1115400
    End Get
  End Property
  ''' <summary>
  ''' BITS_TO_A_WORD (32) equals BYTES_TO_A_WORD (4) times BITS_TO_A_BYTE (8), but each is its own
  ''' literal, so changing one does not change the others.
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
  ''' Goes two levels deep, so both ASPX_Function and its ASPX_Inc_MD5 member must be set.
  ''' </summary>
  Public Property [m_lOnBits]()
    Get
      [m_lOnBits] = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(value)
      ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
    End Set
  End Property
  Public Property [m_l2Power]()
    Get
      [m_l2Power] = ASPX_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(value)
      ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
    End Set
  End Property
  Public Property [SytavexLangText]()
    Get
      [SytavexLangText] = ASPX_Function.ASPX_Inc_Language.SytavexLangText
    End Get
    Set(value)
      ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
    End Set
  End Property

  Public Sub [ReturnMsgBox](ByRef message, ByRef gourl)
    Call ASPX_Function.ReturnMsgBox(message, gourl)
  End Sub
  Public Sub [ReturnMsgBoxB2](ByRef message)
    Call ASPX_Function.ReturnMsgBoxB2(message)
  End Sub
  Public Sub [ReturnMsgBoxB3](ByRef message)
    Call ASPX_Function.ReturnMsgBoxB3(message)
  End Sub
  Public Sub [ReturnMsgBoxB4](ByRef message)
    Call ASPX_Function.ReturnMsgBoxB4(message)
  End Sub
  ''' <summary>
  ''' The ByRef parameters are passed on ByRef, so any change the helper makes to a, b, c or d
  ''' reaches the caller's own variables.
  ''' </summary>
  Public Sub [md5_FF](ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
  End Sub
  Public Sub [md5_GG](ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
  End Sub
  Public Sub [md5_HH](ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
  End Sub
  Public Sub [md5_II](ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Call ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
  End Sub
  Public Function [SendMyMail](ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
    SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
  End Function
  Public Function [LShift](ByRef lValue, ByRef iShiftBits)
    LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
  End Function
  Public Function [RShift](ByRef lValue, ByRef iShiftBits)
    RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
  End Function
  Public Function [RotateLeft](ByRef lValue, ByRef iShiftBits)
    RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
  End Function
  Public Function [AddUnsigned](ByRef lX, ByRef lY)
    AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
  End Function
  Public Function [md5_F](ByRef x, ByRef y, ByRef z)
    md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
  End Function
  Public Function [md5_G](ByRef x, ByRef y, ByRef z)
    md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
  End Function
  Public Function [md5_H](ByRef x, ByRef y, ByRef z)
    md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
  End Function
  Public Function [md5_I](ByRef x, ByRef y, ByRef z)
    md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
  End Function
  Public Function [ConvertToWordArray](ByRef sMessage)
    ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
  End Function
  Public Function [WordToHex](ByRef lValue)
    WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
  End Function
  Public Function [MD5](ByRef sMessage, ByRef stype)
    MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
  End Function
  
  ''' <summary>
  ''' These parameters are ByVal, so changes the helper makes to them do not reach the caller,
  ''' unlike the ByRef forwarders above.
  ''' </summary>
  Public Function [InStrCheck](ByVal cValue, ByVal iValue)
    InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
  End Function
  
  Public Function [CheckRadio](ByVal sValue, ByVal cValue)
    CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
  End Function
  
  Public Function [MCheckRadio](ByVal sValue, ByVal cValue)
    MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
  End Function
  
  Public Function [CheckSelect](ByVal sValue, ByVal cValue)
    CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
  End Function
  
  Public Function [CheckNull](ByVal sValue, ByVal cValue)
    CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
  End Function
  
  Public Function [CheckIsNo](ByVal sValue, ByVal isValue, ByVal noValue)
    CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
  End Function
  
  Public Function [CheckIsValue](ByVal cValue, ByVal tValue, ByVal isValue)
    CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
  End Function
  
  Public Function [FormatDate](ByRef sTime, ByRef Types)
    FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
  End Function
  
  Public Function [DateToStr](ByRef Sytavex_Net_DateTime, ByRef ShowType)
    DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
  End Function
  
  Public Function [TitleSignIcon](ByVal tValue)
    TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
  End Function
  
  Public Function [DiffDay](ByRef sTime)
    DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
  End Function
  
  Public Function [IsNewIcon](ByRef sTime, ByRef sShow, ByRef sDay)
    IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
  End Function
  
  Public Function [MyState](ByRef s)
    MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
  End Function
  
  Public Function [FilterBadWord](ByRef c, ByRef b)
    FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
  End Function
  
  Public Function [StopBadWord](ByRef c, ByRef b)
    StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
  End Function
  
  Public Function [StopReg](ByRef c, ByRef b)
    StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
  End Function
  
  Public Function [htmlencode2](ByRef Sytavex_Net_Str)
    htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
  End Function
  
  Public Function [cutStr](ByRef Sytavex_Net_Str, ByRef strlen)
    cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
  End Function
  
  ''' <summary>
  ''' ID, SID, tablename, sqlStr, sql, rs and clicks are all set by Sytavex_Net_Page_Init on each
  ''' request.
  ''' </summary>
  Public ID
  Public sqlStr, clicks
  
  
  
  Public SID, tablename
  
  Public IsSqlDataBase
  Public HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName
  
  Public ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
  Public sql, rs

  Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg
  
  Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale
  Public LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp
  Public LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice
  Public LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome
  
  Public LangMailSubmit, LangMailCancel, LangMailValue
  Public LangVCodeName, LangVCode, LangVCodeTitle
  Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg
  



  '点击计数: ID 为条目号, SID 为种类(1 文章, 2 产品, 3 下载, 4 职位), 条目的 Hits 加一; 不带 ID 时计入本站访问数(Sytavex_Counter); 以 document.write 输出点击数
  Public Sub Sytavex_Net_Page_Init()
    ' The helpers run their own page setup before Conn is first used below.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Function.Sytavex_Net_Page_Init()
    ' Val gives 0 for a missing or non-numeric value, so a request with no ID takes the site-total
    ' branch. Val("12abc") gives 12.
    ID = Val(Request.QueryString("ID"))
    SID = Val(Request.QueryString("SID"))
    ' Clamps SID into 1 to 4, so SID 0 or a missing SID picks Sytavex_Info and SID 9 picks
    ' Sytavex_Job. The table name spliced into the SQL text below is always one of these four
    ' literals.
    tablename = Choose(Math.Max(1, Math.Min(4, SID)), "Sytavex_Info", "Sytavex_Product", "Sytavex_Down", "Sytavex_Job")
    ' A single late-bound ADO command runs both the update and the select, so both share the one
    ' parameter appended below.
    Dim cmd = CreateObject("ADODB.Command")
    cmd.ActiveConnection = Conn
    If ID > 0 Then
      sqlStr = "update " & tablename & " set Hits=Hits+1 where ID=?"
      sql = "select Hits from " & tablename & " where ID=?"
    Else
      ' Creates the site-total row (SID 0, PostID 0) on the first visit, so the update that
      ' follows has a row to change.
      rs = Conn.Execute("select ID from Sytavex_Counter where SID=0 and PostID=0")
      If rs.EOF Then Conn.Execute("insert into Sytavex_Counter (SID,PostID,Clicks) values (0,0,0)")
      rs.Close()
      ' The ? is bound to ID, which is 0 or less in this branch. ID 0 hits the row made above; a
      ' negative ID such as -5 matches only a row with that PostID, and if none exists clicks
      ' stays 0.
      sqlStr = "update Sytavex_Counter set Clicks=Clicks+1,LastTime=Now() where SID=0 and PostID=?"
      sql = "select Clicks from Sytavex_Counter where SID=0 and PostID=?"
    End If
    cmd.CommandText = sqlStr
    ' In ADO, type 3 is adInteger and direction 1 is adParamInput, with size 4. It is appended
    ' once and reused by both command texts, since each has exactly one ? placeholder.
    cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
    ' The update runs before the select, so the returned count already includes this request; a
    ' count of 41 is written out as 42.
    cmd.Execute()
    cmd.CommandText = sql
    rs = cmd.Execute()
    ' clicks stays 0 when no row matches, for example an ID that is not in the table. Appending ""
    ' turns a Null Hits into an empty string, which Val reads as 0.
    clicks = 0
    If Not rs.EOF Then clicks = Val(rs(0) & "")
    rs.Close()
    ' The response is a script rather than HTML. The count is always a number from Val, and with
    ' 42 the body is document.write('42');.
    Response.ContentType = "application/x-javascript"
    Response.Write("document.write('" & clicks & "');")
  End Sub
  Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
    ' This must be set before Sytavex_Net_InitIncludeFiles, which copies it into each helper.
    ' Moving it later would hand the helpers an unset value.
    Sytavex_Net_Host_Class_Object = Me

    Sytavex_Net_InitIncludeFiles()
    ' Sytavex_Net_Page_Init reads ASPX_Conn and ASPX_Function directly, so it must run after the
    ' helpers are built.
    Sytavex_Net_Page_Init()

  End Sub

End Class
