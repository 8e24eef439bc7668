' Adds one to the download counter of the item named by the ID query-string value, reads the new
' count back and writes it as a JavaScript document.write statement, so a script tag elsewhere can
' show the number. Page_Load stores the page as the host object, builds the connection and
' function helpers, and then runs the counting step. Most other members only forward to those
' helpers: the database connection, the MD5 routines, message boxes, and the date and text
' helpers. Code that holds the host object can therefore reach them under the page's own names.
' The counting step itself uses only ID, clicks and rs among the page fields.
Imports System.Web
Imports System.Object
Imports System.Math
Imports System.Web.HttpUtility

Partial Public Class _DownLoadNum
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to Me in Page_Load and copied into each helper, which gives the helpers a reference back
    ''' to this page instance.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Holds the numeric result of Val on the query string. "?ID=25" gives 25, "?ID=7x" gives 7,
    ''' and a missing or non-numeric value gives 0.
    ''' </summary>
    Public ID
    ''' <summary>
    ''' Receives the count after the increment and is echoed to the client; it is always numeric
    ''' because it comes from Val or the literal 0.
    ''' </summary>
    Public clicks
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public SytavexXMLConfig
    Public DataBaseName
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public sql
    ''' <summary>
    ''' Receives the recordset from the select command and is closed before the response is written.
    ''' </summary>
    Public rs
    ''' <summary>
    ''' Like every field above, these Lang slots are declared without a type, so they are Object.
    ''' Being public, any code given this page as host can read or set them late-bound.
    ''' </summary>
    Public SytavexLanguage
    Public LangSkinResult
    Public LangSkinMessage
    Public LangRunSubErr
    Public LangBarMessage
    Public LangSource
    Public LangAuthor
    Public LangPreNextNo
    Public LangInfoPre
    Public LangInfoNext
    Public LangProPre
    Public LangProNext
    Public LangNothing
    Public LangUserName
    Public LangPassword
    Public LangMemberReg
    Public LangSearchHigh
    Public LangSearchLow
    Public LangSearchNumber
    Public LangSelectDefault
    Public LangSelectClass
    Public LangSearchInfo
    Public LangSearchPro
    Public LangSInfoDefault
    Public LangSProDefault
    Public LangSearchErr
    Public LangSearchAdv
    Public LangSAdvIntro
    Public LangSystemErr
    Public LangSystemMsg
    Public LangTrueName
    Public LangGender
    Public LangBirthday
    Public LangIDNum
    Public LangMarry
    Public LangMarryNo
    Public LangMarryYes
    Public LangHeight
    Public LangHeightUnit
    Public LangLocation
    Public LangWorkYear
    Public LangEnLevel
    Public LangNormal
    Public LangGood
    Public LangVeryGood
    Public LangEnClass
    Public LangEnClassRem
    Public LangLanguage
    Public LangPCLevel
    Public LangEduLevel
    Public LangEdu1
    Public LangEdu2
    Public LangEdu3
    Public LangEdu4
    Public LangEdu5
    Public LangEdu6
    Public LangEduIntro
    Public LangWorkIntro
    Public LangSpecial
    Public LangJobFunction
    Public LangSalary
    Public LangSalaryRem
    Public LangAvaliDay
    Public LangAvaliDay1
    Public LangAvaliDay2
    Public LangAvaliDay3
    Public LangAvaliDay4
    Public LangAvaliDay5
    Public LangAvaliDay6
    Public LangSelfIntro
    Public LangMale
    Public LangFemale
    Public LangAge
    Public LangMobile
    Public LangTel
    Public LangEmail
    Public LangQQ
    Public LangMSN
    Public LangIndustry
    Public LangPosition
    Public LangCompany
    Public LangAddress
    Public LangPostCode
    Public LangHttp
    Public LangTitle
    Public LangContent
    Public LangIsMasterShow
    Public LangYes
    Public LangNo
    Public LangReset
    Public LangSubmit
    Public LangVoteSubmit
    Public LangVoteView
    Public LangVoteViewBtn
    Public LangCodeID
    Public LangPrice
    Public LangMPrice
    Public LangDetail
    Public LangOrder
    Public LangSPrice
    Public LangRMB
    Public LangPageFirst
    Public LangPagePrev
    Public LangPageNext
    Public LangPageLast
    Public LangPageTotal
    Public LangPageUnit
    Public LangPageCount
    Public LangJobSalary
    Public LangJobDetail
    Public LangJobName
    Public LangJobNum
    Public LangJobZone
    Public LangJobEnd
    Public LangJobStart
    Public LangJobManage
    Public LangApplyName
    Public LangApply
    Public LangdownNum
    Public LangdownFile
    Public LangProCode
    Public LangClickSelect
    Public LangNavHome
    Public LangMailSubmit
    Public LangMailCancel
    Public LangMailValue
    Public LangVCodeName
    Public LangVCode
    Public LangVCodeTitle
    Public LangFeedProName
    Public LangFeedProNum
    Public LangFeedBoxMsg
    ''' <summary>
    ''' Both stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding member
    ''' dereferences them, so calling one before Page_Load or after unloading throws a
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper is built and initialised before the function helper. Each helper
        ' gets the host reference before its own Sytavex_Net_InitIncludeFiles call, so that call
        ' can already see this page.
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Tears down in the same order as setup, connection helper first. Each helper unloads
        ' itself before the page drops its reference to it.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub
    '下载次数: ID 为下载项, 次数 Clicks 加一后以 document.write 显示
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page init runs before any command is built, because Conn below is read
        ' through the forwarding property from ASPX_Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ' Val accepts anything in the query string and never throws. The result is then bound as a
        ' 4-byte integer parameter.
        ID = Val(Request.QueryString("ID"))
        ' The ADODB.Command is created late-bound through COM. The ? placeholder binds ID as a
        ' parameter instead of pasting it into the SQL text.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "update Sytavex_Down set Clicks=Clicks+1 where ID=?"
        ' The CreateParameter arguments are the ADO values adInteger (3), adParamInput (1) and a
        ' size of 4 bytes. The same parameter shape is repeated for the select below.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
        cmd.Execute()
        ' A fresh command object is used so that the update's parameter does not stay in the
        ' collection. The select runs after the update, so a row at Clicks=9 is reported as 10.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select Clicks from Sytavex_Down where ID=?"
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
        rs = cmd.Execute()
        ' If no row has this ID, EOF is true and 0 is shown. Appending "" turns a database Null
        ' into an empty string, and Val of that is 0. A stored 42 gives 42.
        clicks = If(rs.EOF, 0, Val(rs("Clicks") & ""))
        rs.Close()
        ' The response is JavaScript and not HTML; for a count of 10 the body is
        ' document.write('10');. Because clicks is a number, it cannot break out of the quoted
        ' string.
        Response.Write("document.write('" & clicks & "');")
    End Sub

    ''' <summary>
    ''' Me must be stored before Sytavex_Net_InitIncludeFiles runs, because that sub copies this
    ''' field's current value into each helper. If the two lines were swapped, the helpers would
    ''' receive Nothing. Sytavex_Net_Page_Init runs last so it can rely on both helpers and on every
    ''' forwarding member below.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    Public Property Conn
        Get
            ' Reads and writes go straight to the connection helper, so the commands above use the
            ' helper's connection object under the short name Conn.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal Value)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr
        Get
            ' Forwards the connection string to and from the connection helper without changing
            ' it.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB
        Get
            ' Forwards DB to and from the connection helper.
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal Value)
            ASPX_Conn.DB = Value
        End Set
    End Property
    Public Function CloseConn()
        ' Returns whatever the connection helper's CloseConn returns. It acts on the helper's
        ' objects, not on this page's rs field.
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        ' Returns whatever the connection helper's CloseRs returns.
        CloseRs = ASPX_Conn.CloseRs
    End Function


    Public Shared ReadOnly Property CE_Conn
        Get
            ' These Shared read-only properties return the empty string. Being Shared, they can be
            ' read without a page instance.
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            CE_HTTP = ""
        End Get
    End Property
    '//编码集
    Public Shared ReadOnly Property Charsetutf8
        Get
            ' Returns the empty string, like the CE_ properties above.
            Charsetutf8 = ""
        End Get
    End Property
    '//md5_Inc
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            ' The three MD5 sizing constants are consistent with each other: 8 bits per byte times
            ' 4 bytes per word gives the 32 of BITS_TO_A_WORD.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Property m_lOnBits
        Get
            ' m_lOnBits and m_l2Power hold no storage on the page. Setting either one replaces the
            ' value inside the MD5 helper that ASPX_Function holds.
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    '//language_Inc
    Public Property SytavexLangText
        Get
            ' Forwards to the language helper reached through ASPX_Function, so the value lives in
            ' that helper and not on the page.
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    '//功能函数
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The arguments are ByRef all the way through, so if the helper reassigns message or
        ' gourl, the caller's variables change too.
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
    '//MD5
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The MD5 round subs pass a through ByRef, so the helper's update of a reaches the
        ' caller's variable through this extra layer.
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
    '//Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Returns the helper's result unchanged. The four arguments pass ByRef and can be modified
        ' by the helper.
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The shift, rotate and unsigned-add functions return the MD5 helper's result with no
        ' checks on lValue or iShiftBits here.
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
        ' ConvertToWordArray and WordToHex are exposed on the page as well, so callers can reach
        ' the intermediate steps of the MD5 helper and not just its final result.
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' Passes sMessage and stype through to the MD5 helper and returns its result as is.
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' Unlike most forwarders here, these checks take their arguments ByVal, so the helper
        ' cannot change the caller's variables.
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
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' FormatDate and DateToStr pass their arguments ByRef to the function helper and return
        ' its text.
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        ' DiffDay and IsNewIcon forward the date arguments to the function helper and return its
        ' result.
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        ' The word-filter functions return the helper's result. Since c and b are ByRef, the
        ' helper can also change them.
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        ' The string helpers forward ByRef and return the helper's output unchanged.
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

End Class
