'后台公共函数: 提示与跳转, 文件操作(路径均相对站点, 经 Server.MapPath), 字符串, 邮件, 授权验证
Public Class _Admin_Function
    ''' <summary>
    ''' Host page object set by the caller. Sytavex_Net_InitIncludeFiles copies it into each helper,
    ''' and showcount, CatalogOptions and PermitLevelIF read its Conn and LevelID, so it must be
    ''' assigned before init.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public ASPX_Inc_MD5 As _Inc_MD5
    Public ASPX_Inc_NoHack As _Inc_NoHack
    Public ASPX_Inc_Function As _Inc_Function
    Public ASPX_Inc_Base64 As _Inc_Base64
    Public InstalledObjects, o

    Private Response As HttpResponse
    Private Request As HttpRequest
    Private Server As HttpServerUtility

    ''' <summary>
    ''' Takes Response, Request and Server from HttpContext.Current, so the object only works inside
    ''' a running HTTP request; outside one, HttpContext.Current is Nothing and this throws.
    ''' </summary>
    Public Sub New()
        Response = HttpContext.Current.Response
        Request = HttpContext.Current.Request
        Server = HttpContext.Current.Server
    End Sub

    ''' <summary>
    ''' Each helper gets the host object before its own init runs. FormatDate, DateToStr, gotTopic,
    ''' PermitLevelIF and Sytavex_Net_Page_Init depend on these helpers, so this must be called
    ''' first.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_MD5 = New _Inc_MD5()
        ASPX_Inc_MD5.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_MD5.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_NoHack = New _Inc_NoHack()
        ASPX_Inc_NoHack.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_NoHack.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_Function = New _Inc_Function()
        ASPX_Inc_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_Function.Sytavex_Net_InitIncludeFiles()
        ASPX_Inc_Base64 = New _Inc_Base64()
        ASPX_Inc_Base64.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_Base64.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Unloads the helpers in the order they were created and sets each to Nothing; a second call,
    ''' or a call before init, fails on a Nothing reference.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_MD5.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_MD5 = Nothing
        ASPX_Inc_NoHack.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_NoHack = Nothing
        ASPX_Inc_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Function = Nothing
        ASPX_Inc_Base64.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_Base64 = Nothing
    End Sub

    '防注入过滤
    Public Sub Sytavex_Net_Page_Init()
        ' The NoHack helper exists only after Sytavex_Net_InitIncludeFiles.
        ASPX_Inc_NoHack.Sytavex_Net_Page_Init()
    End Sub

    '提示 message 后转到 gourl(为空则返回上一页), 结束页面
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Call New _Function().ReturnMsgBox(message, gourl)
    End Sub
    '不提示, 转到 gourl(为空则返回上一页), 结束页面
    Public Sub ReturnNoBox(ByRef gourl)
        Call New _Function().ReturnMsgBox(Nothing, gourl)
    End Sub
    '标准信息框: 标题 title, 内容 info, 底部 gourl(一段 HTML, 如返回链接); 结束页面
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ' title, info and gourl are written as raw HTML with no encoding, so callers can pass
        ' markup such as the Back link but must encode any user text themselves. Response.End
        ' stops the page, so code after a call does not run.
        Response.Write("<table align=""center"" width=""500"" cellpadding=""5"" class=""tableBorder""><tr><th>" & title & "</th></tr><tr><td>" & info & "</td></tr><tr><td align=""center"">" & gourl & "</td></tr></table>")
        Response.End()
    End Sub
    '信息框, 不带跳转
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ReturnHtmlInfo(title, info, "")
    End Sub
    '出错信息框, 带返回链接
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ReturnHtmlInfo(title, info, "<a href=""javascript:history.back();"">Back</a>")
    End Sub

    '授权验证: 本站域名须有授权码(getcode)且通过 bc 比对, 或为免授权域名; 未授权时返回 "Unlicensed" 供页面显示
    Public Function CheckSytavexDomain()
        ' IIf evaluates both branches and Or does not short-circuit, so getcode and bc run even
        ' for a free domain. With the members shown, both checks are False and the result is
        ' "Unlicensed"; an empty string would mean licensed.
        CheckSytavexDomain = IIf(SytavexDomainFree() Or bc(getcode(), Request.Url.Host), "", "Unlicensed")
    End Function
    '免授权域名: 没有
    Public Function SytavexDomainFree()
        SytavexDomainFree = False
    End Function
    '本站的授权码: 本源码不带授权码
    Public Function getcode()
        getcode = ""
    End Function
    '授权码比对: t 是否为域名 s 的授权码; 没有授权密钥, 任何码都不符
    Public Function bc(ByRef t, ByRef s)
        bc = False
    End Function

    '物理路径(空则站点根目录)
    Public Function Path(ByVal sPath)
        ' sPath & "" turns Nothing into "", so both Nothing and "" map to the site root;
        ' "/upload/a.txt" maps to that file under the site's physical folder.
        Path = Server.MapPath(IIf(sPath & "" = "", "/", sPath))
    End Function
    '删除文件夹及其内容, 不存在时返回 False
    Public Function RD(ByVal sPath)
        ' The Exists check makes a missing folder return False instead of throwing; Delete with
        ' True also removes every subfolder and file.
        Dim p = Path(sPath)
        RD = System.IO.Directory.Exists(p)
        If RD Then System.IO.Directory.Delete(p, True)
    End Function
    '删除文件, 不存在时返回 False
    Public Function DelFile(ByRef fPath)
        Dim p = Path(fPath)
        DelFile = System.IO.File.Exists(p)
        If DelFile Then System.IO.File.Delete(p)
    End Function
    '删除文件或文件夹
    Public Function DeleteFiles(ByRef FilePath)
        ' OrElse tries a file first and tries a folder only when no such file exists; the result
        ' is False when neither exists.
        DeleteFiles = DelFile(FilePath) OrElse RD(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = System.IO.File.Exists(Path(FilePath))
    End Function
    '文件存在返回 1, 否则 0
    Public Function CheckFile(ByRef FilePath)
        CheckFile = IIf(FileExist(FilePath), 1, 0)
    End Function
    '建立文件夹(含上级)
    Public Function CreateFolder(ByRef sPATH)
        ' CreateDirectory builds every missing parent and leaves an existing folder as it is, so
        ' the result is True in both cases.
        CreateFolder = System.IO.Directory.CreateDirectory(Path(sPATH)).Exists
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = CreateFolder(sPATH)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        ' True overwrites an existing target. A missing source throws instead of returning False,
        ' so the function can only return True.
        System.IO.File.Copy(Path(TempSource), Path(TempEnd), True)
        CopyFiles = True
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        ' Copies the whole tree and overwrites files that share a name.
        Microsoft.VisualBasic.FileIO.FileSystem.CopyDirectory(Path(fromfile), Path(tofile), True)
        CopyFolders = True
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        Dim p = Path(filepath)
        ' ORs Archive into the current attributes so flags such as ReadOnly stay set.
        System.IO.File.SetAttributes(p, System.IO.File.GetAttributes(p) Or System.IO.FileAttributes.Archive)
        SetArchiveBit = True
    End Function
    '读取文本文件(Charset 为空按 utf-8), 不存在时为空
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        If Not FileExist(Fileurl) Then Return ""
        ' Charset & "" covers Nothing; an unknown charset name makes GetEncoding throw.
        ReadText = System.IO.File.ReadAllText(Path(Fileurl), System.Text.Encoding.GetEncoding(IIf(Charset & "" = "", "utf-8", Charset & "")))
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ReadText(filePath, CharSet)
    End Function
    '文件信息: 大小(字节), 建立时间, 修改时间
    Public Function getFileInfo(ByRef FileName)
        Dim f As New System.IO.FileInfo(Path(FileName))
        ' The array order is size, created, modified; for a missing file, reading Length throws.
        getFileInfo = New Object() {f.Length, f.CreationTime, f.LastWriteTime}
    End Function
    '子文件夹名列表
    Public Function getPathList(ByRef pathName)
        ' GetFileName reduces each full folder path to its last segment, so ".../upload/img" gives
        ' "img".
        getPathList = Array.ConvertAll(Of String, String)(System.IO.Directory.GetDirectories(Path(pathName)), AddressOf System.IO.Path.GetFileName)
    End Function
    '文件类型图标
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        ' Mid from 2 drops the dot: "a.Jpg" gives "images/file/file_JPG.gif", and a name with no
        ' extension gives "file_.gif".
        getFileIcons = "images/file/file_" & UCase(Mid(System.IO.Path.GetExtension(Sytavex_Net_Str & ""), 2)) & ".gif"
    End Function
    '文件大小, 或文件夹内全部文件的总大小(Sytavex_Net_GetType 为 "Num" 时为文件个数)
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Dim p = Path(GetLocal), f
        ' A file returns its own size whatever the type argument is.
        If System.IO.File.Exists(p) Then Return New System.IO.FileInfo(p).Length
        ' AllDirectories includes files in every subfolder. For two files of 100 and 250 bytes the
        ' result is 350, or 2 with "Num".
        Dim files = New System.IO.DirectoryInfo(p).GetFiles("*", System.IO.SearchOption.AllDirectories)
        If Sytavex_Net_GetType & "" = "Num" Then Return files.Length
        GetTotalSize = 0
        For Each f In files
            GetTotalSize = GetTotalSize + f.Length
        Next
    End Function
    '组件能否建立
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = False
        ' If CreateObject fails, On Error Resume Next skips the assignment, so the earlier False
        ' stays.
        On Error Resume Next
        IsObjInstalled = Not CreateObject(strClassString) Is Nothing
    End Function
    '采集网页: 取回网址 sPath 的内容
    Public Function LoadHtmlStr(ByRef sPath)
        Using client As New System.Net.WebClient()
            ' The body is decoded as UTF-8 whatever charset the server sends; network errors
            ' throw.
            client.Encoding = System.Text.Encoding.UTF8
            LoadHtmlStr = client.DownloadString(sPath & "")
        End Using
    End Function

    'digits 位随机数字(用作文件名)
    Public Function rannumkey(ByRef digits)
        rannumkey = RandomOf("0123456789", digits)
    End Function
    'intLength 位随机字母数字
    Public Function randomStr(ByRef intLength)
        randomStr = RandomOf("abcdefghijklmnopqrstuvwxyz0123456789", intLength)
    End Function
    Private Function RandomOf(chars, n)
        Dim i
        RandomOf = ""
        ' Randomize reseeds from the timer on each call.
        Randomize()
        For i = 1 To Val(n & "")
            ' Int(Rnd() * Len) gives 0 to Len-1, and +1 turns it into Mid's 1-based index. With 10
            ' digits and Rnd 0.95: Int(9.5)+1 = 10, which gives "9". If n is not a number, Val
            ' gives 0, the loop does not run and "" is returned.
            RandomOf = RandomOf & Mid(chars, Int(Rnd() * Len(chars)) + 1, 1)
        Next
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Inc_Function.FormatDate(sTime, Types)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    '截取标题, 超长加省略号
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    '截取 start 与 last 之间的文本: n = 0 含两端文本, 1 不含
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        ' Example: s = "a<b>x</b>c", start "<b>", last "</b>". i = 2, and the search from 2+3 = 5
        ' finds j = 6.
        Dim s = Sytavex_Net_Str & "", i = InStr(s, start & ""), j = 0
        If i > 0 Then j = InStr(i + Len(start & ""), s, last & "")
        ' If start or last is missing, the result is "".
        If j = 0 Then Return ""
        ' For n = 0: Mid(s, 2, 6+4-2) = "<b>x</b>". For n = 1: Mid(s, 5, 6-2-3) = "x".
        GetContent = IIf(Val(n & "") = 0, Mid(s, i, j + Len(last & "") - i), Mid(s, i + Len(start & ""), j - i - Len(start & "")))
    End Function
    '不到 10 时前面加 0
    Public Function addzero(ByRef ID)
        ' Val("7") is below 10, so "7" becomes "07" while "12" stays "12"; Val("") is 0, so ""
        ' becomes "0".
        addzero = IIf(Val(ID & "") < 10, "0" & ID, ID & "")
    End Function
    'TheChar 在 TheString 中出现的次数
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        ' Split returns one more piece than there are separators: "a,b,c" with "," gives 3 pieces,
        ' and UBound gives 2.
        CheckShowTimes = UBound(Split(TheString & "", TheChar & ""))
    End Function
    '只留数字、小数点和负号
    Public Function DisI(ByRef b)
        ' Digits, "." and "-" stay wherever they occur, so "-1.2.3" passes unchanged and the
        ' result may not parse as a number.
        DisI = System.Text.RegularExpressions.Regex.Replace(b & "", "[^0-9.\-]", "")
    End Function
    '去掉可用于注入或脚本的字符
    Public Function ReplaceBadChar(ByRef strChar)
        ' Removes each "--" pair and each listed single character, including the null character:
        ' "a'b--c(d)" becomes "abcd".
        ReplaceBadChar = System.Text.RegularExpressions.Regex.Replace(strChar & "", "--|[+'%^&?()<>\[\]{}/\\;:""*,\x00]", "")
    End Function

    '发送邮件(见 _Function.SendMyMail)
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Dim f As New _Function()
        ' The host object is passed on before the mail call.
        f.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        SendMyMail = f.SendMyMail(mailsend, tomail, title, content)
    End Function
    '权限判定: 主页面的会员级别 LevelID 是否在 levelstr(逗号分隔的级别编号)中
    Public Function PermitLevelIF(ByRef levelstr)
        ' LevelID is read from the host object at call time.
        PermitLevelIF = ASPX_Inc_Function.InStrCheck(levelstr, Sytavex_Net_Host_Class_Object.LevelID)
    End Function
    '统计 datatable 的记录数; wherestr 为日期(10 位以上, 如 "#2006-4-1 0:0:0#")时只统计该日以来(AddTime)的
    Public Function showcount(ByRef datatable, ByRef wherestr)
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Sytavex_Net_Host_Class_Object.Conn
        ' Removing "]" keeps the name inside its brackets. The table name is joined into the SQL
        ' text, while the date goes in as a parameter.
        cmd.CommandText = "SELECT COUNT(*) FROM [" & Replace(datatable & "", "]", "") & "]"
        ' A string of 10 or more characters is treated as a date. A shorter one counts the whole
        ' table, and a long string that is not a date makes CDate throw.
        If Len(wherestr & "") >= 10 Then
            cmd.CommandText = cmd.CommandText & " WHERE [AddTime] >= ?"
            ' In ADO, 7 is adDate and 1 is adParamInput. The "#" marks are removed before CDate.
            cmd.Parameters.Append(cmd.CreateParameter("since", 7, 1, 0, CDate(Replace(wherestr, "#", ""))))
        End If
        ' Column 0 of the returned recordset holds the count.
        showcount = cmd.Execute()(0)
    End Function
    '栏目下拉框的各项: 按后台排定的次序(ShowOrders), 编号为 selected 的一项选中
    Public Function CatalogOptions(ByVal selected)
        Dim rs = Sytavex_Net_Host_Class_Object.Conn.Execute("select ID,title from sytavex_catalog order by MainID,ShowOrders,ID")
        CatalogOptions = ""
        Do While Not rs.EOF
            ' Only the title is HTML-encoded. The option whose ID equals selected gets the
            ' selected attribute.
            CatalogOptions = CatalogOptions & "<option value=""" & rs("ID") & """" & If(rs("ID") = selected, " selected=""selected""", "") & ">" & HttpUtility.HtmlEncode(rs("title") & "") & "</option>"
            rs.MoveNext()
        Loop
        rs.Close()
    End Function
End Class
