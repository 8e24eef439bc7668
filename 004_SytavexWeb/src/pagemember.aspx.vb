Partial Public Class _MemberCENTER_EditSave
    Inherits System.Web.UI.Page
    Public Sytavex_Net_Host_Class_Object '作为最大的调用类传入到其他类中
    ''' <summary>
    ''' Fields declared without As are Object and late-bound, which requires Option Strict Off. They
    ''' start as Nothing until something assigns them.
    ''' </summary>
    Public rs, sql, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig
    Public DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage
    Public LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext
    Public LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow
    Public LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro
    Public LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro
    Public LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum
    Public LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation
    Public LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem
    Public LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6
    Public LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem
    Public LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6
    Public LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN
    Public LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent
    Public LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage
    Public LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome
    Public LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle
    Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg
    '调入公共模块类
    Public ASPX_Conn As _Conn
     '调入公共模块类
    Public ASPX_MemberCENTER_Admin As _MemberCENTER_Admin
    '调入公共模块类
    Public ASPX_Function As _Function
    '定义类运行时加载函数
    Public Sub Sytavex_Net_InitIncludeFiles()      '初始化类中的文件类
        ASPX_Conn = New _Conn
        ' The host is assigned before the helper's own init call so that its init can already
        ' reach this page. Keep that order for each helper.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Admin = New _MemberCENTER_Admin
        ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    '定义类运行时释放内存函数 
    Public Sub Sytavex_Net_UnloadIncludeFiles()      '释放类使用之后的引用
        ' Each helper is unloaded first, then its field is set to Nothing. Calling this twice, or
        ' before init, throws NullReferenceException. After it runs, every pass-through member
        ' fails the same way.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Admin = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub

    '修改资料保存: 登录会员的资料(E-mail 不能为空)
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ' Appending & "" turns a missing form field into an empty string before Trim, so an absent
        ' Email field and one holding only spaces both raise this message.
        If Trim(Request.Form("Email") & "") = "" Then ReturnMsgBox("Please enter your e-mail address.", "")
        ' The command is created late-bound through COM, so its members are resolved at run time.
        ' f is the loop variable for the text fields below.
        Dim cmd = CreateObject("ADODB.Command"), f
        ' Conn reads ASPX_Conn.Conn through the pass-through property, so the command runs on
        ' whatever connection that helper holds after the Page_Init calls above.
        cmd.ActiveConnection = Conn
        ' The ? placeholders are positional, so parameters must be appended in column order:
        ' Gender, then the ten text columns in the order listed, then ID. Reordering either this
        ' statement or the appends below writes values into the wrong columns.
        cmd.CommandText = "update Sytavex_Member set Gender=?,TrueName=?,Email=?,Tel=?,Mobile=?,QQ=?,MSN=?,Company=?,Address=?,PostCode=?,Http=? where ID=?"
        ' In ADO, type 3 is an integer and direction 1 is an input parameter. Val turns a missing
        ' Gender into 0, and Val("2x") into 2, so the column always gets a number.
        cmd.Parameters.Append(cmd.CreateParameter("gender", 3, 1, 4, Val(Request.Form("Gender") & "")))
        ' Each name serves as both the form field name and the parameter name. The list order must
        ' match the placeholders from TrueName through Http.
        For Each f In Split("TrueName,Email,Tel,Mobile,QQ,MSN,Company,Address,PostCode,Http", ",")
            ' Type 202 is a variable-length Unicode string with size 255. Each value is trimmed,
            ' and a missing field is stored as an empty string rather than NULL.
            cmd.Parameters.Append(cmd.CreateParameter(f, 202, 1, 255, Trim(Request.Form(f) & "")))
        Next
        ' The WHERE ID=? parameter is appended last because it is the last placeholder. Its value
        ' is ASPX_MemberCENTER_Admin.UserID, so the update touches only the row with that ID, and
        ' none if no row matches.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
        ' Execute runs the UPDATE with the twelve parameters appended above, in order.
        cmd.Execute()
        ' After the update, the message is shown with Member.aspx as the target, unlike the e-mail
        ' check, which passes an empty target.
        ReturnMsgBox("Your profile is saved.", "Member.aspx")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must run before Sytavex_Net_InitIncludeFiles, which copies this field into each
        ' helper. In the other order every helper would receive Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        ' Creates the helpers before page init runs. Every pass-through member below dereferences
        ' ASPX_Conn or ASPX_Function and throws NullReferenceException until this has run.
        Me.Sytavex_Net_InitIncludeFiles()
        ' Page init does the whole save in one request, from the helpers' own init through the
        ' UPDATE to the closing message.
        Me.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB hold no state here. Reads and writes go straight to ASPX_Conn, so the
    ''' page and that helper always see the same value.
    ''' </summary>
    Public Property Conn()
        Get
            ' Assigning to the property name sets the Get result. The property is declared without
            ' As, so the value is an Object.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ' Reads ASPX_Conn.ConnStr on every access and keeps no copy.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            ' Reads ASPX_Conn.DB on every access and keeps no copy.
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    '关闭数据库资源
    Public Function CloseConn()
        ' Returns whatever ASPX_Conn.CloseConn returns. The page adds no handling of its own, so
        ' errors from the helper reach the caller.
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    '关闭记录资源
    Public Function CloseRs()
        ' VB names ignore case, so CloseRS sets this function's return value.
        CloseRS = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These shared members read the _Conn and _Function types, not the instance fields. They work
    ''' before Page_Load and after the helpers are unloaded.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            ' Reads the shared CE_Conn member of the _Conn type, so no helper instance is needed.
            Return _Conn.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            Return _Conn.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            Return _Conn.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            Return _Conn.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            ' Reads the shared Charsetutf8 member of the _Function type, not the ASPX_Function
            ' instance.
            Return _Function.Charsetutf8
        End Get
    End Property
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
    ''' <summary>
    ''' Kept equal to BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. Change all three together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            Return 32
        End Get
    End Property
    
    '===============================================

    '===============================================
    Public Property m_lOnBits()
        Get
            ' The value is read from the helper's ASPX_Inc_MD5 member at call time. This property
            ' works only while ASPX_Function is loaded.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            ' Same pattern as m_lOnBits. Every get and set goes to ASPX_Inc_MD5 inside the live
            ' ASPX_Function.
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    '=============================================
    Public Property SytavexLangText()
        Get
            ' Reads and writes the language text held by ASPX_Function.ASPX_Inc_Language, so this
            ' page stores nothing of its own.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property
    '=============================================
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Both parameters are ByRef, so a caller's variables are passed on by reference. Literal
        ' arguments, such as those in Sytavex_Net_Page_Init, go through temporaries.
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnMsgBoxB2(ByRef message)
        ' Unlike ReturnMsgBox, the B2, B3 and B4 variants take only a message and no target URL.
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub
    Public Sub ReturnMsgBoxB3(ByRef message)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub
    Public Sub ReturnMsgBoxB4(ByRef message)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    '=================================================
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' All seven arguments are passed on ByRef. If the helper reassigns any of them, for
        ' example a, the caller's variable changes too. md5_GG, md5_HH and md5_II follow the same
        ' pattern.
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
        ' Returns the helper's result unchanged, as an Object, so callers get whatever SendMyMail
        ' in ASPX_Function produces.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    '=================================================
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' LShift, RShift and RotateLeft forward the value and the shift count to ASPX_Inc_MD5
        ' unchanged and add no range checks.
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    ''' <summary>
    ''' Forwards both operands ByRef to the MD5 helper and returns its sum.
    ''' </summary>
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' md5_F through md5_I each take three values and return the helper's result without change.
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
    ''' <summary>
    ''' The message is passed ByRef to the MD5 helper's ConvertToWordArray, and its result is
    ''' returned as an Object.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Both arguments go straight to ASPX_Inc_MD5.MD5, so how stype changes the output is decided
    ''' there.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    '==================================================
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The check functions here take ByVal parameters, so the helper cannot change the caller's
        ' variables through them, unlike the ByRef forwards such as FormatDate.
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
    ''' Passes the value with both alternatives to the helper's CheckIsNo in the same order and
    ''' returns its result.
    ''' </summary>
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ''' <summary>
    ''' Parameters here are ByRef, so any reassignment of sTime or Types in the helper reaches the
    ''' caller's variables.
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
    ''' FilterBadWord, StopBadWord and StopReg each pass both arguments ByRef to ASPX_Inc_Function
    ''' and return its result unchanged.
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
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    ''' <summary>
    ''' The string and the length are forwarded as given. Any limit on strlen is applied in
    ''' ASPX_Inc_Function.cutStr.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function


    '==================================================

End Class
