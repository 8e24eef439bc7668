Imports System.Web.UI
Imports System.Web
Imports Microsoft.VisualBasic
Imports System
Partial Public Class _SubmitMailList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and then copied into both helpers by
    ''' Sytavex_Net_InitIncludeFiles, so all three objects share one host.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object '对宿主页面的引用
    ''' <summary>
    ''' Filled from the Action request value in Sytavex_Net_Page_Init; the value "Del" switches that
    ''' method to removing the address.
    ''' </summary>
    Public Sytavex_Net_Action As Object
    ''' <summary>
    ''' Untyped fields are Object and start as Nothing until something assigns them.
    ''' </summary>
    Public rs, sql
    ''' <summary>
    ''' CIDStr holds the category list from the request with its spaces stripped, and is set to "0"
    ''' when empty before being split.
    ''' </summary>
    Public CIDStr, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, SytavexLanguage
    Public LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing
    Public LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro
    Public LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear
    Public LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro
    Public LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn
    Public LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB, LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail
    Public LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue, LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg
    ''' <summary>
    ''' Created and initialised in Sytavex_Net_InitIncludeFiles and set back to Nothing in
    ''' Sytavex_Net_UnloadIncludeFiles; every connection pass-through member reads it.
    ''' </summary>
    Public ASPX_Conn As _Conn
    ''' <summary>
    ''' Same lifetime as ASPX_Conn; the MD5, language, message-box and string members reach their
    ''' helpers through this field, so it must be set before any of them is called.
    ''' </summary>
    Public ASPX_Function As _Function

    ''' <summary>
    ''' Helpers are not built here but in Page_Load, so pass-through members used before Load find
    ''' Nothing and throw.
    ''' </summary>
    Sub New()
        MyBase.New()
    End Sub
    '初始化页面所需的各个类的对象
    Sub Sytavex_Net_InitIncludeFiles()
        ' Both helpers share the one host reference and are initialised in this order: connection
        ' first, then functions.
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()

    End Sub

    ''' <summary>
    ''' After this runs both helper fields are Nothing, so any later call to a pass-through member
    ''' throws NullReferenceException. Each helper is unloaded before its field is released, because
    ''' the call needs the live object.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub
    '访客订阅邮件列表: Email 为地址, CID 为所选类别(逗号分隔, 不选为 0); Action=Del 退订该地址
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' own page setup runs first, in the same connection-then-functions order used
        ' at init, before any command below uses Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        Sytavex_Net_Action = Request("Action") & ""
        ' Spaces are removed so "1, 2" becomes "1,2" and each piece after the split is a bare
        ' number.
        CIDStr = Replace(Request("CID") & "", " ", "")
        ' Appending "" turns a missing Email value into an empty string, so Trim and Like get a
        ' string; added starts at zero and later counts rows.
        Dim Email = Trim(Request("Email") & ""), added = 0
        Dim cmd, c
        If Not Email Like "*?@?*.?*" Then ReturnMsgBox("Please enter a valid e-mail address.", "")
        If Sytavex_Net_Action = "Del" Then
            ' A new command is made for each statement so its Parameters collection holds only
            ' that statement's values; appending to a reused command would add to the ones already
            ' there.
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = "delete from Sytavex_MailList where Email=?"
            ' The "?" placeholder is filled by position from the appended parameters, so the
            ' address is not written into the SQL text; the length given is 255.
            cmd.Parameters.Append(cmd.CreateParameter("email", 202, 1, 255, Email))
            ' added is passed as the records-affected argument, so after the delete it holds how
            ' many rows matching this address were removed, across all categories.
            cmd.Execute(added)
            ' Zero deleted rows means no row matched the address in any category.
            If added = 0 Then ReturnMsgBox("This address is not on the mailing list.", "")
            ReturnMsgBox("You have left the mailing list.", "")
        End If
        ' An empty selection becomes a single "0", so one row with ClassID 0 is written.
        If CIDStr = "" Then CIDStr = "0"
        ' Each piece goes through Val, which reads the leading number: "3" gives 3, "12x" gives
        ' 12, and "" or "abc" give 0, so "1,,2" subscribes to 1, 0 and 2.
        For Each c In Split(CIDStr, ",")
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Checks whether this address already has a row for this category, so a repeated
            ' submission does not insert the same pair again; with CID "2,2" the first pass
            ' inserts and the second finds that row.
            cmd.CommandText = "select ID from Sytavex_MailList where Email=? and ClassID=?"
            cmd.Parameters.Append(cmd.CreateParameter("email", 202, 1, 255, Email))
            cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, Val(c)))
            rs = cmd.Execute()
            If rs.EOF Then
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                ' AddTime comes from the database's own Now() in the SQL text, not from the web
                ' server's clock.
                cmd.CommandText = "insert into Sytavex_MailList (Email,ClassID,IP,AddTime) values (?,?,?,Now())"
                cmd.Parameters.Append(cmd.CreateParameter("email", 202, 1, 255, Email))
                cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, Val(c)))
                ' REMOTE_ADDR is the client address as the server sees it; appending "" keeps a
                ' missing value as an empty string, and the parameter allows up to 50 characters.
                cmd.Parameters.Append(cmd.CreateParameter("ip", 202, 1, 50, Request.ServerVariables("REMOTE_ADDR") & ""))
                cmd.Execute()
                ' Counts only new rows; categories the address already had are not counted.
                added = added + 1
            End If
            ' The recordset from this pass is closed before the next pass's Execute replaces rs.
            rs.Close()
        Next
        ' In the subscribe path added stays zero when every requested category already had a row;
        ' with CID "1,2" and only 1 present, added ends at 1 and the thank-you message is chosen
        ' instead.
        If added = 0 Then ReturnMsgBox("This address is already on the mailing list.", "")
        ReturnMsgBox("Thank you, you are now on the mailing list.", "")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Must be set before Sytavex_Net_InitIncludeFiles, which copies this reference into both
        ' helpers; the other order would hand them Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' Helpers must exist before Sytavex_Net_Page_Init, since every pass-through member below
        ' dereferences ASPX_Conn or ASPX_Function.
        Sytavex_Net_InitIncludeFiles()
        ' Runs the whole request: address check, then removal or subscription, then the result
        ' message.
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' No value is stored on the page; reads and writes go straight to ASPX_Conn, so they only work
    ''' between init and unload.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Like Conn, stores nothing on the page and forwards to ASPX_Conn.
    ''' </summary>
    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to ASPX_Conn in the same way, so it also needs the helper to exist.
    ''' </summary>
    Public Property DB() As Object
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property

    ''' <summary>
    ''' Returns whatever the connection helper returns; the page adds no handling of its own.
    ''' </summary>
    Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' No recordset is passed; closing is left to the connection helper, and its return value is
    ''' passed back unchanged.
    ''' </summary>
    Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '------- ASP.Include File="File/Const.asp" -------

    '--- Server component program IDs ---- 
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            ' The CE_ members return program-ID strings for CreateObject; being Shared, they can
            ' be read without a page instance or helpers.
            CE_Conn = "ADODB.Connection"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            CE_RS = "ADODB.Recordset"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            CE_FSO = "Scripting.FileSystemObject"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            CE_HTTP = "Scripting.Dictionary"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Charsetutf8 = "Scripting.Dictionary"
        End Get
    End Property
    '----- System Parameters ----
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            ' Shared and read-only like the program IDs above, so every caller sees the same fixed
            ' value.
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    ''' <summary>
    ''' Kept equal to BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 × 4 = 32. Change the three together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property

    '------- ASP.Include File="File/MD5.asp" -------
    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The MD5 members forward to the MD5 helper inside ASPX_Function; every parameter is
        ' ByRef, so any value the helper assigns to a parameter reaches the caller's variable.
        ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' Shift results come wholly from the helper; the page adds no range checks on lValue or
    ''' iShiftBits.
    ''' </summary>
    Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    ''' <summary>
    ''' Like the other MD5 members, this throws if called before Page_Load has built ASPX_Function.
    ''' </summary>
    Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' Both arguments are handed on as they are; what stype selects is decided inside the helper.
    ''' </summary>
    Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' Held in the MD5 helper, not the page. Setting it replaces the helper's value for every later
    ''' caller of that helper instance during the request.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    ''' <summary>
    ''' Same arrangement as m_lOnBits: the value lives on the MD5 helper and is shared by its
    ''' callers.
    ''' </summary>
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    ''' <summary>
    ''' Text is stored on the language helper; the page only forwards gets and sets.
    ''' </summary>
    Public Property SytavexLangText()
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = value
        End Set
    End Property


    ''' <summary>
    ''' Every outcome of Sytavex_Net_Page_Init reports through this member with an empty gourl; the
    ''' page forwards both arguments as given.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Function.ReturnMsgBox(message, gourl)
    End Sub

    ''' <summary>
    ''' The B2 to B4 variants take only the message and forward it to ASPX_Function.
    ''' </summary>
    Sub ReturnMsgBoxB2(ByRef message)
        ASPX_Function.ReturnMsgBoxB2(message)
    End Sub

    Sub ReturnMsgBoxB3(ByRef message)
        ASPX_Function.ReturnMsgBoxB3(message)
    End Sub

    Sub ReturnMsgBoxB4(ByRef message)
        ASPX_Function.ReturnMsgBoxB4(message)
    End Sub

    ''' <summary>
    ''' All four arguments are passed ByRef to ASPX_Function.SendMyMail, and its return value comes
    ''' back unchanged.
    ''' </summary>
    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function


    ''' <summary>
    ''' These check functions take ByVal, so the helper cannot alter the caller's variables. The
    ''' date, filter and string members below take ByRef and can.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    ''' <summary>
    ''' FormatDate and DateToStr pass their arguments ByRef, so the helper can write back into
    ''' sTime, Types or the date variable.
    ''' </summary>
    Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function

    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    ''' <summary>
    ''' Unlike its neighbours this takes ByVal, so the helper works on a copy of tValue.
    ''' </summary>
    Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Function MyState(ByRef s)
        MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
    End Function

    ''' <summary>
    ''' Both filter members forward their two arguments ByRef and return the helper's result.
    ''' </summary>
    Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    ''' <summary>
    ''' The string is passed ByRef, so a change made by the helper shows up in the caller's
    ''' variable.
    ''' </summary>
    Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    ''' <summary>
    ''' cutStr forwards both the string and strlen ByRef; the cutting itself happens in the helper.
    ''' </summary>
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
End Class
