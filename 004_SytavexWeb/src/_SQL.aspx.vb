' Runs the database step of the install wizard as an ASP.NET page. Page_Load makes the page its
' own host, builds a _Conn and a _Function helper, and then calls Sytavex_Net_Page_Init. That
' method checks that the database file exists and probes for a Sytavex_Setting table. Only when
' the probe fails does it execute data/Sytavex.sql statement by statement and redirect to step 3.
' Most other members forward straight to the two helpers, so they work only between
' Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles. Conn, ConnStr and DB live in
' ASPX_Conn, and the MD5 and language members live in objects under ASPX_Function.
Partial Public Class _SQL
    Inherits System.Web.UI.Page
#Region "基本参数"
    ''' <summary>
    ''' Page_Load sets this to the page itself, and Sytavex_Net_InitIncludeFiles copies it into each
    ''' helper, which gives the helpers a way back to this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public Steps, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName As Object
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword As Object
    ''' <summary>
    ''' sql is also the loop variable in Sytavex_Net_Page_Init, so after a run it holds the last
    ''' split piece of the script.
    ''' </summary>
    Public sql, rs As Object

    Public SytavexLanguage As Object
    Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing As Object
    Public LangUserName, LangPassword, LangMemberReg As Object
    Public LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr As Object
    Public LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg As Object
    Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood As Object
    Public LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction As Object
    Public LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro As Object
    Public LangMale, LangFemale, LangAge As Object
    Public LangMobile, LangTel, LangEmail, LangQQ, LangMSN As Object
    Public LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp As Object
    Public LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo As Object
    Public LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn As Object
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB As Object
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount As Object
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply As Object
    Public LangdownNum, LangdownFile As Object
    Public LangProCode, LangClickSelect As Object
    Public LangNavHome As Object
    Public LangMailSubmit, LangMailCancel, LangMailValue As Object
    Public LangVCodeName, LangVCode, LangVCodeTitle As Object
    Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg As Object


    ''' <summary>
    ''' Both helper fields are Nothing until Sytavex_Net_InitIncludeFiles runs and again after
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
#End Region

    ''' <summary>
    ''' Each call builds new helper objects and overwrites the fields. The previous ones are not
    ''' unloaded here, so pair every call with Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ' Each helper gets the host before its own Sytavex_Net_InitIncludeFiles runs, so that init
        ' can already reach the page.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Me.Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' This needs Sytavex_Net_InitIncludeFiles to have run first, or the first line throws on a
    ''' Nothing field. Afterwards every pass-through member on this page fails until init runs
    ''' again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub

    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be set before the helpers are created, because Sytavex_Net_InitIncludeFiles
        ' copies this field into each helper. If these two lines were swapped, the helpers would
        ' get Nothing as their host.
        Sytavex_Net_Host_Class_Object = Me
        Me.Sytavex_Net_InitIncludeFiles()
        ' This runs last so the page's own init can already use Conn, DB and the pass-through
        ' functions. Any of them called before Sytavex_Net_InitIncludeFiles throws a
        ' NullReferenceException.
        Me.Sytavex_Net_Page_Init()
    End Sub

    '安装向导的数据库步骤: 在 Install.aspx 建立的空数据库中执行 data/Sytavex.sql (每组以 ; 结尾的行为一条语句),
    '数据库中已有表时拒绝, 不覆盖已有数据
    Public Sub Sytavex_Net_Page_Init()
        Dim fso, HasTables
        ' The object is created late-bound from a constant, so FileExists, OpenTextFile and
        ' ReadAll below are resolved only at run time.
        fso = CreateObject(_Inc_Const.CE_FSO)
        ' DB is read through ASPX_Conn and is taken as a path relative to the site root. Nothing
        ' has been opened yet, so this branch needs no CloseConn.
        If Not fso.FileExists(Server.MapPath("~/" & DB)) Then
            ' Exit Sub follows ReturnMsgBox so that the rest of the step is skipped whatever
            ' ReturnMsgBox itself does with the response.
            ReturnMsgBox("Create the database first.", "Install.aspx")
            Exit Sub
        End If
        ' The helper's own init runs before Conn is first used by the probe query below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ' Any error from the probe counts as "no tables", so a missing table and a failed query
        ' both lead on to the script. An existing but empty Sytavex_Setting still counts as
        ' installed.
        On Error Resume Next
        Conn.Execute("select ID from Sytavex_Setting")
        HasTables = (Err.Number = 0)
        ' Normal error handling is back on before the script runs, so a failing statement throws
        ' out of the loop. The statements already executed are not rolled back here.
        On Error GoTo 0
        If HasTables Then
            CloseConn()
            ReturnMsgBox("The database already holds the tables: the site is installed.", "/Admin/Login.aspx")
            Exit Sub
        End If
        ' CR characters are removed first, so CRLF and LF files split the same way. For example,
        ' "create table A(x int);\r\ncreate table B(y int);\r\n" becomes "create table A(x int)",
        ' "create table B(y int)" and an empty last piece. A semicolon that is not followed by a
        ' line break stays inside its statement. If the file ends in ";" without a newline, that
        ' last piece keeps its semicolon.
        For Each sql In Split(Replace(fso.OpenTextFile(Server.MapPath("~/data/Sytavex.sql")).ReadAll(), vbCr, ""), ";" & vbLf)
            ' This skips the empty or blank pieces left by trailing or blank lines.
            If Trim(sql) <> "" Then Conn.Execute(sql)
        Next
        ' The connection is closed before Response.Redirect, because the default Redirect overload
        ' ends the response.
        CloseConn()
        Response.Redirect("Install.aspx?Steps=3")
    End Sub


#Region "数据库公共引用"


    ''' <summary>
    ''' Conn, ConnStr and DB store nothing on the page. Each get and set goes to ASPX_Conn, so a
    ''' value set here is what the helper sees, and the reverse also holds.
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
    ''' Returns whatever the helper's CloseConn returns, unchanged.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function


#End Region




#Region "公共函数"
#Region "公共函数引用变量"

    ''' <summary>
    ''' These are shared, so they can be read as _SQL.CE_Conn without a page instance. The codes are
    ''' returned as stored and are not interpreted here.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            Return "08087"
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS
        Get
            Return "08105"
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO
        Get
            Return "08132"
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP
        Get
            Return "08170"
        End Get
    End Property

    ''' <summary>
    ''' The value is reached through two levels of helper objects, so both get and set throw a
    ''' NullReferenceException once ASPX_Function has been unloaded.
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

    Public Shared ReadOnly Property Charsetutf8
        Get
            Return "08207"
        End Get
    End Property

    ''' <summary>
    ''' The three sizes agree: BYTES_TO_A_WORD 4 times BITS_TO_A_BYTE 8 gives BITS_TO_A_WORD 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            Return 8
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property

#End Region

#Region "前台分页处理"




#End Region


#Region "内部"


    Public Property SytavexLangText() As Object
        Get
            ' The language text is held by the language object under ASPX_Function, not on the
            ' page.
            Return ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property


#End Region
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The message and URL are passed ByRef, so any change the helper makes to them reaches the
        ' caller's variables if the helper's own parameters are also ByRef.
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


#Region "Gan基本组件"

    '// 函数作用：md5算法
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The four round subs return nothing. Any result comes back only through the ByRef
        ' arguments, such as a, so callers must pass variables, not expressions.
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


    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' The sender, recipient, title and content go to ASPX_Function unchanged, and its return
        ' value is handed back as is.
        Return ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    '// 功能说明：lshift 
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' LShift, RShift and RotateLeft take the value and the bit count ByRef and return the
        ' helper's result directly.
        Return ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    '// 功能说明：rshift 
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    '// 功能说明：rotateleft
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    '// 功能说明：AddUnsigned
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        ' lX and lY pass ByRef to the MD5 helper, which computes the sum.
        Return ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    '// 功能说明：F
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        ' md5_F through md5_I are pure forwards. They keep no state on the page between calls.
        Return ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    '// 功能说明：G       
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    '// 功能说明：H       
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    '// 功能说明：I        
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    '// 功能说明：convert to wordarray
    Public Function ConvertToWordArray(ByRef sMessage)
        ' sMessage is forwarded ByRef, and the helper builds the word array from it.
        Return ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    '// 功能说明：wordtohex
    Public Function WordToHex(ByRef lValue)
        ' lValue is forwarded as is, and the hex text comes from the helper.
        Return ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    '// 功能说明：MD5 
    '// 输入参数说明： smessage 字符串表达式          
    Public Function MD5(ByRef sMessage, ByRef stype)

        ' Both the message and stype go to the MD5 object, and the page adds no processing of its
        ' own.
        Return ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

#End Region

    Public Function InStrCheck(cValue, iValue)
        ' These parameters have no modifier, which makes them ByVal in VB.NET. Unlike the MD5
        ' forwards, changes the helper makes to them never reach the caller.
        Return ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Function CheckNull(sValue, cValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(sValue, isValue, noValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Function CheckIsValue(cValue, tValue, isValue)
        Return ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' FormatDate and DateToStr pass the time and the format selector ByRef to the general
        ' helper and return its string unchanged.
        Return ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function


    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Function TitleSignIcon(tValue)
        Return ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime)
        ' The day difference is computed by the helper from sTime, and this page does nothing more
        ' with it.
        Return ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s)
        Return ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Function FilterBadWord(ByRef c, ByRef b)
        ' FilterBadWord, StopBadWord and StopReg pass both arguments ByRef. What they return and
        ' whether they change c comes entirely from the helper.
        Return ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        ' Both the string and the length are handed over ByRef, and the helper decides how the
        ' string is cut.
        Return ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

#End Region

End Class
