' Serves a poll page that can record a vote and then shows the poll's results as an HTML table.
' Page_Load makes the page the host object, creates and initialises the connection and function
' helpers, and then runs Sytavex_Net_Page_Init. That method looks up a visible poll by its
' query-string id. Unless Action is View, it counts the posted option numbers, limited by a
' per-poll cookie time stamp. It then writes each option's count and rounded percentage. Most
' other members forward calls and property access to the two helpers, so they work only between
' init and unload; the shared properties return fixed numbers.
Partial Public Class _SubmitVote
    Inherits System.Web.UI.Page
    Public Sytavex_Net_Host_Class_Object
    Public Sytavex_Net_Action
    '---------------------------------------------------
    'Sytavex.Net Begin
    '--------------------------------------------------- 
    Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper gets the host reference before its own init call, so the host must already
        ' be set (see Page_Load) or the helpers receive Nothing.
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = New _Function()
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    '-------------------------------------------------
    Sub Sytavex_Net_UnloadIncludeFiles()
        ' Reverses InitIncludeFiles: each helper unloads itself before its reference is cleared,
        ' after which every forwarding member below would fail with a null reference.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = Nothing
    End Sub
    '---------------------------------------------------
    'Sytavex.Net End 
    '---------------------------------------------------




    '读取参数 
    Public id, v, chk, ltime, cookid, t_interval, t_intervaltype
    ''' <summary>
    ''' Working state for Page_Init: v_radio holds the single-choice flag, vv the split option list,
    ''' ii the loop index, vvv the vote total and t_vv one row's count.
    ''' </summary>
    Public vvv, vv, i, mcookid, v_id, v_radio, m_id, t_v_id, t_v_radio, t_v, t_vv, ii
    '读取配置变量
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName
    Public SqlUsername, SqlPassword
    '读取语言变量
    Public sql, rs
    ''' <summary>
    ''' Of these, Page_Init reads LangNothing, LangSelectDefault, LangVoteView and LangPageTotal for
    ''' its messages and page text.
    ''' </summary>
    Public SytavexLanguage, LangSkinResult, LangSkinMessage, LangRunSubErr, LangBarMessage, LangSource, LangAuthor, LangPreNextNo, LangInfoPre, LangInfoNext, LangProPre, LangProNext, LangNothing, LangUserName, LangPassword, LangMemberReg, LangSearchHigh, LangSearchLow, LangSearchNumber, LangSelectDefault, LangSelectClass, LangSearchInfo, LangSearchPro, LangSInfoDefault, LangSProDefault, LangSearchErr, LangSearchAdv, LangSAdvIntro, LangSystemErr, LangSystemMsg, LangTrueName, LangGender, LangBirthday, LangIDNum, LangMarry, LangMarryNo, LangMarryYes, LangHeight, LangHeightUnit, LangLocation, LangWorkYear, LangEnLevel, LangNormal, LangGood, LangVeryGood, LangEnClass, LangEnClassRem, LangLanguage, LangPCLevel, LangEduLevel, LangEdu1, LangEdu2, LangEdu3, LangEdu4, LangEdu5, LangEdu6, LangEduIntro, LangWorkIntro, LangSpecial, LangJobFunction, LangSalary, LangSalaryRem, LangAvaliDay, LangAvaliDay1, LangAvaliDay2, LangAvaliDay3, LangAvaliDay4, LangAvaliDay5, LangAvaliDay6, LangSelfIntro, LangMale, LangFemale, LangAge, LangMobile, LangTel, LangEmail, LangQQ, LangMSN, LangIndustry, LangPosition, LangCompany, LangAddress, LangPostCode, LangHttp, LangTitle, LangContent, LangIsMasterShow, LangYes, LangNo, LangReset, LangSubmit, LangVoteSubmit, LangVoteView, LangVoteViewBtn, LangCodeID, LangPrice, LangMPrice, LangDetail, LangOrder, LangSPrice, LangRMB
    Public LangPageFirst, LangPagePrev, LangPageNext, LangPageLast, LangPageTotal, LangPageUnit, LangPageCount, LangJobSalary, LangJobDetail, LangJobName, LangJobNum, LangJobZone, LangJobEnd, LangJobStart, LangJobManage, LangApplyName, LangApply, LangdownNum, LangdownFile, LangProCode, LangClickSelect, LangNavHome, LangMailSubmit, LangMailCancel, LangMailValue
    Public LangVCodeName, LangVCode, LangVCodeTitle, LangFeedProName, LangFeedProNum, LangFeedBoxMsg

    ''' <summary>
    ''' Both helpers are Nothing until Sytavex_Net_InitIncludeFiles runs and again after unload;
    ''' every wrapper below depends on them.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
    '投票: Action=View 只看结果; 否则把 v(选项号, 多选以逗号分隔)计入投票 id, 同一投票在 TimeInterval 内(Cookie 记时间)只能投一次; 之后显示结果
    Public Sub Sytavex_Net_Page_Init()
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ' Appending "" turns a missing parameter into an empty string. The test against "View" is
        ' case-sensitive, so "view" takes the voting path.
        Sytavex_Net_Action = Request.QueryString("Action") & ""
        ' Val yields 0 for a missing or non-numeric id and the leading number for input like
        ' "12abc".
        id = Val(Request.QueryString("id"))
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Vote where ID=? and IsShow<>0"
        ' Type 3 and direction 1 are the ADO codes for a 4-byte integer input parameter, which
        ' keeps the id out of the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, id))
        rs = cmd.Execute()
        ' Neither a missing ID nor a poll with IsShow = 0 returns a row; both cases report
        ' LangNothing.
        If rs.EOF Then ReturnMsgBox(LangNothing, "")
        ' True means single choice: any VoteType other than "1", including an empty one, counts
        ' only the first posted option.
        v_radio = rs("VoteType") & "" <> "1"
        t_interval = Val(rs("TimeInterval") & "")
        ' Any IntervalType other than "d" is treated as hours. Both DateDiff and DateAdd below use
        ' this unit.
        t_intervaltype = IIf(rs("IntervalType") & "" = "d", "d", "h")
        If Sytavex_Net_Action <> "View" Then
            v = Request.Form("v") & ""
            ' An empty selection is rejected before the cookie check, so it never counts as a
            ' vote.
            If v = "" Then ReturnMsgBox(LangSelectDefault, "")
            cookid = "SytavexVote" & id
            ltime = ""
            If Not Request.Cookies(cookid) Is Nothing Then ltime = Request.Cookies(cookid).Value
            ' With no cookie, or a value that does not parse as a date, voting is allowed.
            chk = Not IsDate(ltime)
            ' For example, with an interval of 24 hours and a stamp of 10:00 yesterday, at 10:00
            ' today DateDiff gives 24, which is >= 24, so the vote is allowed. An interval of 0
            ' always passes unless the clock goes backwards.
            If Not chk Then chk = DateDiff(t_intervaltype, CDate(ltime), Now()) >= t_interval
            If Not chk Then ReturnMsgBox("You have already voted in this poll.", "")
            ' For example, with v = "3,5" and VoteType "1", items 3 and 5 are each incremented;
            ' for any other type only item 3 is. A number repeated in the list is counted once for
            ' each time it appears.
            vv = Split(v, ",")
            For ii = 0 To UBound(vv)
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                ' The VoteID condition keeps a posted item number from touching an item of another
                ' poll. A number matching no item, such as Val of a non-numeric part giving 0,
                ' updates no rows.
                cmd.CommandText = "update Sytavex_VoteItem set VoteNum=VoteNum+1 where ID=? and VoteID=?"
                cmd.Parameters.Append(cmd.CreateParameter("item", 3, 1, 4, Val(vv(ii))))
                cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, id))
                cmd.Execute()
                If v_radio Then Exit For
            Next
            ' The stamp is written in a fixed sortable format so IsDate and CDate can read it back
            ' on the next request. It is set only after the updates have run.
            Response.Cookies(cookid).Value = Now().ToString("yyyy-MM-dd HH:mm:ss")
            ' The cookie expires when the voting interval does, so the browser drops it at the
            ' point the limit no longer applies.
            Response.Cookies(cookid).Expires = DateAdd(t_intervaltype, t_interval, Now())
        End If
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>" & LangVoteView & "</title></head><body>")
        ' The title is read before rs is closed, because rs is reused below for the item query.
        Response.Write("<h3>" & Server.HtmlEncode(rs("Title") & "") & "</h3><table border=""1"">")
        rs.Close()
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ItemName,VoteNum from Sytavex_VoteItem where VoteID=? order by OrderID,ID"
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, id))
        rs = cmd.Execute()
        ' Two passes over the items: the first sums all counts, because each row's percentage
        ' needs the total before it is written.
        vvv = 0
        Do While Not rs.EOF
            vvv = vvv + Val(rs("VoteNum") & "")
            rs.MoveNext()
        Loop
        ' BOF is still true after the loop only when there were no rows. In that case there is
        ' nothing to rewind, and the second loop is skipped.
        If Not rs.BOF Then rs.MoveFirst()
        Do While Not rs.EOF
            t_vv = Val(rs("VoteNum") & "")
            ' Because IIf evaluates both branches, the inner IIf keeps the divisor at least 1 even
            ' when vvv is 0. Math.Round rounds halves to even; for example, 1 vote of 8 gives
            ' 12.5, shown as 12%, and three items of 1 vote each show 33% apiece, 99% in total.
            Response.Write("<tr><td>" & Server.HtmlEncode(rs("ItemName") & "") & "</td><td>" & t_vv & "</td><td>" & IIf(vvv > 0, Math.Round(t_vv * 100 / IIf(vvv > 0, vvv, 1)), 0) & "%</td></tr>")
            rs.MoveNext()
        Loop
        rs.Close()
        ' The footer shows the same total used as the divisor for the percentages.
        Response.Write("</table><p>" & LangPageTotal & ": " & vvv & "</p></body></html>")
    End Sub
    '**************************************************
    '函数名：Page_Load
    '作  用：页面载入时事件过程
    '参  数：无
    '**************************************************
    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Must come before Sytavex_Net_InitIncludeFiles, which copies this reference into both
        ' helpers.
        Sytavex_Net_Host_Class_Object = Me  '[Host]
        Sytavex_Net_InitIncludeFiles()
        ' Runs only after the helpers exist, since its first steps call their Page_Init.
        Sytavex_Net_Page_Init() '[Host] 

    End Sub


    ''' <summary>
    ''' Conn, ConnStr and DB read and write straight through to the connection helper, so a value
    ''' set here is the one the helper uses. Page_Init passes Conn to every ADO command.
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
    ''' CloseConn and CloseRs return whatever the connection helper's methods of the same names
    ''' return.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '--------------------------------------------------
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = &H130C66
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = &H130C82
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = &H130CA4
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = &H130CBA
        End Get
    End Property
    '--------------------------------------------------
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = &H130CDA
        End Get
    End Property
    '----------------------------------------------------------
    '变量名： BITS_TO_A_BYTE
    '作  用： 定义方法 
    '作  用： 定义值：8
    '----------------------------------------------------------
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' Together with BYTES_TO_A_WORD (4), this gives BITS_TO_A_WORD: 8 × 4 = 32.
            BITS_TO_A_BYTE = 8
        End Get
    End Property

    '----------------------------------------------------------
    '变量名： BYTES_TO_A_WORD
    '作  用： 定义方法
    '作  用： 定义值：4
    '----------------------------------------------------------
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    '----------------------------------------------------------
    '变量名：BITS_TO_A_WORD
    '作  用： 定义方法
    '作  用： 定义值：32
    '----------------------------------------------------------
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    '----------------------------------------------------------
    '变量名：m_lOnBits
    '作  用：定义属性 
    '----------------------------------------------------------
    Public Property [m_lOnBits]()

        Get
            ' Reads and writes pass through to the MD5 helper held by ASPX_Function, so this page
            ' and that helper share one value.
            [m_lOnBits] = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    '----------------------------------------------------------
    '变量名：m_l2Power
    '作  用：定义属性 
    '----------------------------------------------------------
    Public Property [m_l2Power]()
        Get
            [m_l2Power] = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    '----------------------------------------------------------
    '变量名：SytavexLangText
    '作  用：定义属性
    '----------------------------------------------------------
    Public Property [SytavexLangText]()
        Get
            ' Passes through to the language helper's SytavexLangText, so a value set here is the
            ' one that helper holds.
            [SytavexLangText] = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    '--------------------------------------------------
    'AS语言附加函数
    '--------------------------------------------------
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Page_Init calls this to report a missing poll, an empty selection and a repeat vote
        ' within the interval.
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
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' The arguments are ByRef and are handed on unchanged, so any change the helper makes to
        ' a, b, c or d reaches the caller's variables. The same holds for the other three round
        ' wrappers.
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
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' LShift, RShift, RotateLeft and AddUnsigned pass their arguments straight to the MD5
        ' helper and return its result.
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
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' Forwards both the message and stype to the MD5 helper and returns its result unchanged.
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The checking and formatting wrappers from here to the end forward to ASPX_Inc_Function
        ' and return its result unchanged. The ones taking ByVal arguments cannot change the
        ' caller's variables.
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
    Public Function FilterBadWord(ByRef c, ByRef b)
        ' FilterBadWord, StopBadWord and StopReg take ByRef arguments, so any change the helper
        ' makes to c or b reaches the caller.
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
    ''' Both arguments are ByRef and are forwarded as they are; the result is the helper's return
    ''' value.
    ''' </summary>
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

End Class
