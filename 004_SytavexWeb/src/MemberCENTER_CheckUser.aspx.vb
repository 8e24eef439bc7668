' Answers a user-name availability check with a bare HTML page. On Load the page stores itself as
' the host object, creates and initialises the Conn, Function and ConfigFilter modules, and runs
' each module's Page_Init. It then looks up the trimmed UserName query value in Sytavex_Member
' through a parameterised ADO command, picks one of four messages, HTML-encodes it and writes it
' straight to the response. The code after the region forwards properties and methods to those
' module instances, or to Shared members of _Conn, so they can be reached through the page object.
' The instance forwards only work between init and unload.
Partial Public Class _MemberCENTER_CheckUser
    Inherits System.Web.UI.Page

#Region " Sytavex_Net_Include file start"
    ''' <summary>
    ''' Held as Object, so any member access made through it is late-bound and resolved only at run
    ''' time.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' Each module gets the host object before its own Sytavex_Net_InitIncludeFiles runs, so that
    ''' initialisation already has the host available. The order is Conn, then Function, then
    ''' ConfigFilter.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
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
    ''' The modules are unloaded in the same order they were loaded. Each field is set to Nothing
    ''' after its unload, so a second call, or a call before Sytavex_Net_InitIncludeFiles, throws a
    ''' NullReferenceException.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
        ASPX_Inc_ConfigFilter.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigFilter = Nothing
    End Sub
    '注册名称检查: 空, 保留名称(过滤设置 Nostr)或已注册时不可用
    Public Sub Sytavex_Net_Page_Init()
        ' The Conn property read a few lines below goes through ASPX_Conn, so it returns whatever
        ' the Conn module holds once its own Page_Init has run.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigFilter.Sytavex_Net_Page_Init()
        ' Appending an empty string turns a missing query value (Nothing) into "", so Trim always
        ' gets a string and a request without UserName falls into the empty-name branch. cmd and
        ' msg have no declared type, so cmd is used late-bound as a COM object.
        Dim UserName = Trim(Request.QueryString("UserName") & ""), cmd = CreateObject("ADODB.Command"), msg
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ID from Sytavex_Member where UserName=?"
        ' By ADO's CreateParameter signature the arguments are name, type, direction, size and
        ' value. 202 is adVarWChar, 1 is adParamInput, and the size is 50 characters. The single ?
        ' placeholder in CommandText is filled by this parameter by position.
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, UserName))
        ' The query runs before any check, even for an empty name, and its recordset is kept in
        ' the Public rs field. It is closed at the end whichever branch is taken.
        rs = cmd.Execute()
        ' The branches are tested in order and the first match wins. A name that is listed in
        ' Nostr and also has a Sytavex_Member row is therefore reported as not usable rather than
        ' as taken.
        If UserName = "" Then
            msg = "Please enter a user name."
        ElseIf StopReg(UserName, Nostr) Then
            msg = "The name " & UserName & " may not be used."
        ElseIf Not rs.EOF Then
            msg = "The name " & UserName & " is already taken."
        Else
            msg = "The name " & UserName & " is free."
        End If
        ' Only the recordset is closed here; this method leaves the connection read from Conn
        ' open.
        rs.Close()
        ' msg contains the raw user name, so it goes through Server.HtmlEncode; a name such as <b>
        ' is sent as &lt;b&gt;. The charset markup comes from the Shared _Inc_Const.Charsetutf8,
        ' not from this page's own Charsetutf8 property, which reads _Conn.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & LangUserName & "</title></head><body><p>" & Server.HtmlEncode(msg) & "</p></body></html>")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be set before the modules are created, because Sytavex_Net_InitIncludeFiles
        ' copies this field into every module.
        Sytavex_Net_Host_Class_Object = Me
        ' Initialisation must finish before Sytavex_Net_Page_Init, because that method calls into
        ' all three module fields, and they are Nothing until then.
        Call Sytavex_Net_InitIncludeFiles()
        Call Me.Sytavex_Net_Page_Init()
    End Sub
#End Region

    ''' <summary>
    ''' Public late-bound fields with no initial value. rs is the only one this page's own code
    ''' assigns, holding the recordset from the name lookup. Being Public on the host object, they
    ''' can be read or written by any code that holds a reference to the page.
    ''' </summary>
    Public rs, IsSqlDataBase, HttpUrl, SytavexLanguage, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName As Object
    Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, sql As Object
    ''' <summary>
    ''' Of the Lang fields only LangUserName is read here, as the response title. If it was never
    ''' assigned it stays Nothing, which the &amp; join treats as an empty string, giving an empty
    ''' title.
    ''' </summary>
    Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext As Object
    Public LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg As Object
    Public LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel As Object
    Public LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6 As Object
    Public LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp As Object
    Public LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn As Object
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount As Object
    Public LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode As Object
    Public LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle As Object
    Public LangFeedProName, LangFeedProNum, LangFeedBoxMsg As Object
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' This forwards to the Conn module instance. It throws a NullReferenceException if used before
    ''' Sytavex_Net_InitIncludeFiles or after Sytavex_Net_UnloadIncludeFiles. The same holds for every
    ''' instance property and method below that goes through ASPX_Conn, ASPX_Function or
    ''' ASPX_Inc_ConfigFilter.
    ''' </summary>
    Public Property [Conn]() As Object
        Get
            [Conn] = ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property [ConnStr]() As Object
        Get
            [ConnStr] = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property [DB]() As Object
        Get
            [DB] = ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs have no As clause, so they return Object and hand back whatever the
    ''' Conn module's methods return.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These read Shared members of _Conn, so they work without an instance and even before
    ''' Sytavex_Net_InitIncludeFiles has run.
    ''' </summary>
    Public Shared ReadOnly Property [CE_Conn]() As Object
        Get
            [CE_Conn] = _Conn.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property [CE_RS]() As Object
        Get
            [CE_RS] = _Conn.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property [CE_FSO]() As Object
        Get
            [CE_FSO] = _Conn.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property [CE_HTTP]() As Object
        Get
            [CE_HTTP] = _Conn.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property [Charsetutf8]() As Object
        Get
            [Charsetutf8] = _Conn.Charsetutf8
        End Get
    End Property

    Public ASPX_Function As _Function
    ''' <summary>
    ''' The ByRef parameters pass the caller's own variables through, so if the module method
    ''' assigns to message or gourl, the caller sees the change.
    ''' </summary>
    Public Sub [ReturnMsgBox](ByRef [message], ByRef [gourl])
        ASPX_Function.ReturnMsgBox([message], [gourl])
    End Sub
    Public Sub [ReturnMsgBoxB2](ByRef [message])
        ASPX_Function.ReturnMsgBoxB2([message])
    End Sub
    Public Sub [ReturnMsgBoxB3](ByRef [message])
        ASPX_Function.ReturnMsgBoxB3([message])
    End Sub
    Public Sub [ReturnMsgBoxB4](ByRef [message])
        ASPX_Function.ReturnMsgBoxB4([message])
    End Sub

    ''' <summary>
    ''' These constants are Shared and need no module. BITS_TO_A_WORD equals BITS_TO_A_BYTE times
    ''' BYTES_TO_A_WORD (8 × 4 = 32), but each is a separate literal, so changing one means keeping
    ''' the others in step by hand.
    ''' </summary>
    Public Shared ReadOnly Property [BITS_TO_A_BYTE]() As Object
        Get
            [BITS_TO_A_BYTE] = 8
        End Get
    End Property
    Public Shared ReadOnly Property [BYTES_TO_A_WORD]() As Object
        Get
            [BYTES_TO_A_WORD] = 4
        End Get
    End Property
    Public Shared ReadOnly Property [BITS_TO_A_WORD]() As Object
        Get
            [BITS_TO_A_WORD] = 32
        End Get
    End Property

    ''' <summary>
    ''' This goes two levels deep, through ASPX_Function and then its ASPX_Inc_MD5 field, so that
    ''' inner field must be set as well as ASPX_Function.
    ''' </summary>
    Public Property [m_lOnBits]() As Object
        Get
            [m_lOnBits] = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property [m_l2Power]() As Object
        Get
            [m_l2Power] = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' Also two levels deep, through ASPX_Function.ASPX_Inc_Language, with the same need for the
    ''' inner field to be set.
    ''' </summary>
    Public Property [SytavexLangText]() As Object
        Get
            [SytavexLangText] = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property

    ''' <summary>
    ''' Being Subs, these return nothing directly. Because every parameter is ByRef, any value the
    ''' MD5 module writes back into a, b, c or d reaches the caller's variables.
    ''' </summary>
    Public Sub [md5_FF](ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        ASPX_Function.ASPX_Inc_MD5.md5_FF([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub [md5_GG](ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        ASPX_Function.ASPX_Inc_MD5.md5_GG([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub [md5_HH](ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        ASPX_Function.ASPX_Inc_MD5.md5_HH([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    Public Sub [md5_II](ByRef [a], ByRef [b], ByRef [c], ByRef [d], ByRef [x], ByRef [s], ByRef [ac])
        ASPX_Function.ASPX_Inc_MD5.md5_II([a], [b], [c], [d], [x], [s], [ac])
    End Sub
    ''' <summary>
    ''' Unlike the MD5 and helper forwards around it, this calls a method on ASPX_Function itself
    ''' rather than on one of its inner modules.
    ''' </summary>
    Public Function [SendMyMail](ByRef [mailsend], ByRef [tomail], ByRef [title], ByRef [content])
        [SendMyMail] = ASPX_Function.SendMyMail([mailsend], [tomail], [title], [content])
    End Function
    ''' <summary>
    ''' Each of these Functions returns exactly what the MD5 module's method returns, typed as
    ''' Object, with the ByRef arguments forwarded unchanged.
    ''' </summary>
    Public Function [LShift](ByRef [lValue], ByRef [iShiftBits])
        [LShift] = ASPX_Function.ASPX_Inc_MD5.LShift([lValue], [iShiftBits])
    End Function
    Public Function [RShift](ByRef [lValue], ByRef [iShiftBits])
        [RShift] = ASPX_Function.ASPX_Inc_MD5.RShift([lValue], [iShiftBits])
    End Function
    Public Function [RotateLeft](ByRef [lValue], ByRef [iShiftBits])
        [RotateLeft] = ASPX_Function.ASPX_Inc_MD5.RotateLeft([lValue], [iShiftBits])
    End Function
    Public Function [AddUnsigned](ByRef [lX], ByRef [lY])
        [AddUnsigned] = ASPX_Function.ASPX_Inc_MD5.AddUnsigned([lX], [lY])
    End Function
    Public Function [md5_F](ByRef [x], ByRef [y], ByRef [z])
        [md5_F] = ASPX_Function.ASPX_Inc_MD5.md5_F([x], [y], [z])
    End Function
    Public Function [md5_G](ByRef [x], ByRef [y], ByRef [z])
        [md5_G] = ASPX_Function.ASPX_Inc_MD5.md5_G([x], [y], [z])
    End Function
    Public Function [md5_H](ByRef [x], ByRef [y], ByRef [z])
        [md5_H] = ASPX_Function.ASPX_Inc_MD5.md5_H([x], [y], [z])
    End Function
    Public Function [md5_I](ByRef [x], ByRef [y], ByRef [z])
        [md5_I] = ASPX_Function.ASPX_Inc_MD5.md5_I([x], [y], [z])
    End Function
    Public Function [ConvertToWordArray](ByRef [sMessage])
        [ConvertToWordArray] = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray([sMessage])
    End Function
    Public Function [WordToHex](ByRef [lValue])
        [WordToHex] = ASPX_Function.ASPX_Inc_MD5.WordToHex([lValue])
    End Function
    Public Function [MD5](ByRef [sMessage], ByRef [stype])
        [MD5] = ASPX_Function.ASPX_Inc_MD5.MD5([sMessage], [stype])
    End Function
    ''' <summary>
    ''' These helper forwards take ByVal parameters, so an assignment inside the helper only changes
    ''' the wrapper's copy, never the caller's variable.
    ''' </summary>
    Public Function [InStrCheck](ByVal cValue, ByVal iValue)
        [InStrCheck] = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function [CheckRadio](ByVal sValue, ByVal cValue)
        [CheckRadio] = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function [MCheckRadio](ByVal sValue, ByVal cValue)
        [MCheckRadio] = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function [CheckSelect](ByVal sValue, ByVal cValue)
        [CheckSelect] = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function [CheckNull](ByVal sValue, ByVal cValue)
        [CheckNull] = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function [CheckIsNo](ByVal sValue, ByVal isValue, ByVal noValue)
        [CheckIsNo] = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function [CheckIsValue](ByVal cValue, ByVal tValue, ByVal isValue)
        [CheckIsValue] = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    ''' <summary>
    ''' From here to cutStr the parameters are ByRef again, except for TitleSignIcon, so writes made
    ''' by those helpers flow back to the caller as with the MD5 forwards.
    ''' </summary>
    Public Function [FormatDate](ByRef [sTime], ByRef [Types])
        [FormatDate] = ASPX_Function.ASPX_Inc_Function.FormatDate([sTime], [Types])
    End Function
    Public Function [DateToStr](ByRef [Sytavex_Net_DateTime], ByRef [ShowType])
        [DateToStr] = ASPX_Function.ASPX_Inc_Function.DateToStr([Sytavex_Net_DateTime], [ShowType])
    End Function
    Public Function [TitleSignIcon](ByVal tValue)
        [TitleSignIcon] = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function [DiffDay](ByRef [sTime])
        [DiffDay] = ASPX_Function.ASPX_Inc_Function.DiffDay([sTime])
    End Function
    Public Function [IsNewIcon](ByRef [sTime], ByRef [sShow], ByRef [sDay])
        [IsNewIcon] = ASPX_Function.ASPX_Inc_Function.IsNewIcon([sTime], [sShow], [sDay])
    End Function
    Public Function [MyState](ByRef [s])
        [MyState] = ASPX_Function.ASPX_Inc_Function.MyState([s])
    End Function
    Public Function [FilterBadWord](ByRef [c], ByRef [b])
        [FilterBadWord] = ASPX_Function.ASPX_Inc_Function.FilterBadWord([c], [b])
    End Function
    Public Function [StopBadWord](ByRef [c], ByRef [b])
        [StopBadWord] = ASPX_Function.ASPX_Inc_Function.StopBadWord([c], [b])
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init uses this to test the requested name against Nostr. Its Object result
    ''' is used directly as an If condition, so it must convert to Boolean; a string such as "abc"
    ''' would raise an InvalidCastException there.
    ''' </summary>
    Public Function [StopReg](ByRef [c], ByRef [b])
        [StopReg] = ASPX_Function.ASPX_Inc_Function.StopReg([c], [b])
    End Function
    Public Function [htmlencode2](ByRef [Sytavex_Net_Str])
        [htmlencode2] = ASPX_Function.ASPX_Inc_Function.htmlencode2([Sytavex_Net_Str])
    End Function
    Public Function [cutStr](ByRef [Sytavex_Net_Str], ByRef [strlen])
        [cutStr] = ASPX_Function.ASPX_Inc_Function.cutStr([Sytavex_Net_Str], [strlen])
    End Function

    Public ASPX_Inc_ConfigFilter As _Inc_ConfigFilter
    ''' <summary>
    ''' These properties keep no copy of their own. Each get and set goes straight to the
    ''' ConfigFilter instance, so the page and the module always see the same value.
    ''' </summary>
    Public Property [sqlfilter]() As Object
        Get
            [sqlfilter] = ASPX_Inc_ConfigFilter.sqlfilter
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.sqlfilter = value
        End Set
    End Property
    Public Property [rsfilter]() As Object
        Get
            [rsfilter] = ASPX_Inc_ConfigFilter.rsfilter
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.rsfilter = value
        End Set
    End Property
    Public Property [cachefilterdata]() As Object
        Get
            [cachefilterdata] = ASPX_Inc_ConfigFilter.cachefilterdata
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.cachefilterdata = value
        End Set
    End Property
    ''' <summary>
    ''' Sytavex_Net_Page_Init reads Nostr as the reserved-name list passed to StopReg. Setting it
    ''' here replaces the value inside the ConfigFilter module, so the change applies to every
    ''' reader of that module's Nostr, not just this page.
    ''' </summary>
    Public Property [Nostr]() As Object
        Get
            [Nostr] = ASPX_Inc_ConfigFilter.Nostr
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.Nostr = value
        End Set
    End Property
    Public Property [Badstr]() As Object
        Get
            [Badstr] = ASPX_Inc_ConfigFilter.Badstr
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.Badstr = value
        End Set
    End Property
    Public Property [LimitUser]() As Object
        Get
            [LimitUser] = ASPX_Inc_ConfigFilter.LimitUser
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.LimitUser = value
        End Set
    End Property
    Public Property [LimitIP]() As Object
        Get
            [LimitIP] = ASPX_Inc_ConfigFilter.LimitIP
        End Get
        Set(ByVal value As Object)
            ASPX_Inc_ConfigFilter.LimitIP = value
        End Set
    End Property
End Class
