''' <summary>
''' Helpers for page output: " checked"/" selected" attributes, truthiness tests, word filtering,
''' HTML encoding, width-based cutting and date formatting. Arguments are late-bound and usually
''' joined with "" first, so Nothing reads as an empty string. The helpers call each other:
''' CheckRadio and CheckSelect use CheckIsValue, MCheckRadio uses InStrCheck and CheckIsNo,
''' FormatDate uses DateToStr, and IsNewIcon uses DiffDay. The constructor reads
''' HttpContext.Current, so the class needs a live request.
''' </summary>
Public Class _Inc_Function
    Public Sytavex_Net_Host_Class_Object
    Public Const Charsetutf8 = _Inc_Const.Charsetutf8
    Public Const _CE_Conn = _Inc_Const.CE_Conn, _CE_RS = _Inc_Const.CE_RS, _CE_FSO = _Inc_Const.CE_FSO, _CE_HTTP = _Inc_Const.CE_HTTP
    Public Const _Charsetutf8 = _Inc_Const.Charsetutf8, _BASE_64_CHARACTERS = _Inc_Const.BASE_64_CHARACTERS
    Dim Response As System.Web.HttpResponse
    Dim Request As System.Web.HttpRequest
    Public Sub Sytavex_Net_InitIncludeFiles()
    End Sub
    Public Sub Sytavex_Net_UnloadIncludeFiles()
    End Sub
    Public Sub Sytavex_Net_Page_Init()
    End Sub
    Public Sub New()
        Sytavex_Net_InitIncludeFiles()
        Response = System.Web.HttpContext.Current.Response
        Request = System.Web.HttpContext.Current.Request
    End Sub

    '字符指定匹配: iValue 是否为逗号分隔的 cValue 中的一项
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' Commas around both sides let only whole items match, so "1, 12,3" holds 12 but not 2.
        ' Spaces are removed from the list only, not from iValue.
        InStrCheck = InStr("," & Replace(cValue & "", " ", "") & ",", "," & iValue & ",") > 0
    End Function
    '单选按钮默认选择
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = CheckIsValue(sValue, cValue, " checked")
    End Function
    '复选框默认选择: sValue 为逗号分隔的已选值
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = CheckIsNo(InStrCheck(sValue, cValue), " checked", "")
    End Function
    '下拉菜单默认选择
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = CheckIsValue(sValue, cValue, " selected")
    End Function
    '为空时返回 cValue
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = IIf(sValue & "" = "", cValue, sValue)
    End Function
    '真值(True 或非零数)返回 isValue, 否则 noValue
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        ' "True", "5" and "-1" give isValue. "0", "", "False" and non-numeric text give noValue.
        CheckIsNo = IIf(LCase(sValue & "") = "true" Or Val(sValue & "") <> 0, isValue, noValue)
    End Function
    '两值相等返回 isValue, 否则空
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        ' Compared as text, so 1 and "1" match, but "1" and "01" do not.
        CheckIsValue = IIf(cValue & "" = tValue & "", isValue, "")
    End Function
    '附带标签标题: 标签不为空时显示为 [标签]
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = IIf(tValue & "" = "", "", "[" & tValue & "] ")
    End Function
    '距 sTime 的天数
    Public Function DiffDay(ByRef sTime)
        ' Counts calendar-day boundaries, so a time late yesterday gives 1, and a future time
        ' gives a negative count.
        DiffDay = DateDiff("d", sTime, Now())
    End Function
    '在 sDay 天以内显示 sShow
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ""
        ' With sDay 3, a time 3 days back shows sShow and one 4 days back does not. A future time
        ' also shows it, and a non-date gives "".
        If IsDate(sTime) Then If DiffDay(sTime) <= Val(sDay & "") Then IsNewIcon = sShow
    End Function
    '会员状态
    Public Function MyState(ByRef s)
        MyState = CheckIsNo(s, "Normal", "Locked")
    End Function
    '把 b 中("|"分隔)的词替换为同长的 *
    Public Function FilterBadWord(ByRef c, ByRef b)
        Dim w
        FilterBadWord = c & ""
        For Each w In Split(b & "", "|")
            ' The match ignores case, and words are applied in list order, so an earlier mask can
            ' hide a later word. Empty entries, as in "a||b", are skipped.
            If w <> "" Then FilterBadWord = Replace(FilterBadWord, w, New String("*"c, Len(w)), , , CompareMethod.Text)
        Next
    End Function
    'c 是否含有 b 中的词
    Public Function StopBadWord(ByRef c, ByRef b)
        Dim w
        StopBadWord = False
        For Each w In Split(b & "", "|")
            If w <> "" And InStr(1, c & "", w, CompareMethod.Text) > 0 Then StopBadWord = True
        Next
    End Function
    'c 是否为 b 中保留的名称
    Public Function StopReg(ByRef c, ByRef b)
        ' Matches whole names only, ignoring case. With b "admin|root", "Admin" is stopped but
        ' "administrator" is not, and an empty name never is.
        StopReg = c & "" <> "" And InStr(1, "|" & b & "|", "|" & c & "|", CompareMethod.Text) > 0
    End Function
    '显示用的 HTML 编码
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Dim s = Sytavex_Net_Str & ""
        s = Replace(Replace(Replace(Replace(s, ">", "&gt;"), "<", "&lt;"), Chr(34), "&quot;"), Chr(39), "&#39;")
        ' The entities made above contain no spaces, so the &nbsp; step leaves them intact. CRLF
        ' is replaced before LF, so it yields one <br />.
        htmlencode2 = Replace(Replace(Replace(s, " ", "&nbsp;"), vbCrLf, "<br />"), vbLf, "<br />")
    End Function
    '按显示宽度(宽字符计 2)截取, 超长时加 "..."
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Dim s = Sytavex_Net_Str & "", n = 0, i
        For i = 1 To Len(s)
            n = n + IIf(AscW(Mid(s, i, 1)) > 255, 2, 1)
            ' With strlen 5, "ab中文c" reaches widths 1, 2, 4, 6, so it returns "ab中..."; the dots
            ' are not counted in the limit.
            If n > Val(strlen & "") Then Return Left(s, i - 1) & "..."
        Next
        cutStr = s
    End Function
    '时间格式: 1 年-月-日 时:分:秒, 2 年-月-日, 3 时:分:秒, 4 月-日
    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' Choose gives Nothing for Types outside 1 to 4, and DateToStr then uses its full default
        ' format.
        FormatDate = DateToStr(sTime, Choose(Val(Types & ""), "Y-m-d H:I:S", "Y-m-d", "H:I:S", "m-d"))
    End Function
    '时间转字符串: ShowType 中 Y 年 m 月 d 日 H 时 I 分 S 秒, 空则 Y-m-d H:I:S
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        If Not IsDate(Sytavex_Net_DateTime) Then Return ""
        Dim t As Date = CDate(Sytavex_Net_DateTime), s = IIf(ShowType & "" = "", "Y-m-d H:I:S", ShowType & "")
        s = Replace(Replace(Replace(s, "Y", Year(t)), "m", Format(t, "MM")), "d", Format(t, "dd"))
        DateToStr = Replace(Replace(Replace(s, "H", Format(t, "HH")), "I", Format(t, "mm")), "S", Format(t, "ss"))
    End Function
End Class
