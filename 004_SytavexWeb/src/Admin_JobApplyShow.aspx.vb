' Shows one job application to an administrator as a labelled HTML table and then marks that
' application as read. Page_Load points the host reference at the page, builds three helper
' objects and runs Sytavex_Net_Page_Init. That method fetches the row by the ID query-string value
' through a parameterized ADO command, writes each column, and runs a second command that sets
' StateID to 1. Most of the class forwards properties, functions and subs to those helpers so code
' written against the page can call them directly. Each forward needs the helpers built by
' Sytavex_Net_InitIncludeFiles and fails once Sytavex_Net_UnloadIncludeFiles has cleared them.
Partial Public Class _Admin_JobApplyShow
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Set to the page itself in Page_Load and copied into each helper during
    ''' Sytavex_Net_InitIncludeFiles; it must hold the page before that init runs, or every helper
    ''' receives Nothing as its host.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    Public sql As Object
    ''' <summary>
    ''' Holds the ADO recordset from the select in Sytavex_Net_Page_Init; the table rows, JobID and
    ''' ID are all read from it, and it is closed near the end of that method.
    ''' </summary>
    Public rs As Object
    Public IsSqlDataBase As Object
    Public HttpUrl As Object
    Public SytavexCopyRight As Object
    Public SytavexXMLConfig As Object
    Public DataBaseName As Object
    Public ExtName As Object
    Public SqlLocalName As Object
    Public SqlDatabaseName As Object
    Public SqlUsername As Object
    Public SqlPassword As Object
    Public AdminCheckID As Object
    Public AdminCheckUserName As Object
    Public AdminCheckPassWord As Object
    Public AdminCheckIsAdmin As Object
    Public AdminCheckLoginState As Object
    ''' <summary>
    ''' These are built fresh in Sytavex_Net_InitIncludeFiles for each request and set to Nothing in
    ''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below throws a NullReferenceException
    ''' outside that window.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Each helper is created, given the host reference, then told to run its own init, in the
    ''' order _Conn, _Admin_Admin, _Admin_Function; the host is assigned before each init call so
    ''' that call already sees the page, and Conn and the other forwards to ASPX_Conn work only once
    ''' the first block has finished.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Fields are dereferenced with no check, so this must run only after
    ''' Sytavex_Net_InitIncludeFiles has finished. A second call, or a call after a failed init,
    ''' throws a NullReferenceException because the fields are already Nothing. Each helper is
    ''' unloaded before its reference is dropped.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '查看一份应聘(ID), 打开后标为已读(StateID=1)
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page init runs in the same order they were built, before this page touches
        ' the database through Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Conn is the forwarding property below, so this connection is really ASPX_Conn.Conn.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The ? placeholder is positional and is filled by the single parameter appended next; the
        ' row is read with select *, so every column named in the fields array must exist in
        ' Sytavex_JobApply or the lookup by name fails.
        cmd.CommandText = "select * from Sytavex_JobApply where ID=?"
        ' In ADO, type 3 is a 4-byte integer and direction 1 is input, matching the size 4. Val
        ' reads the leading number of the query string, so ?ID=42 gives 42, ?ID=42x also gives 42,
        ' and an absent or non-numeric ID gives 0.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID"))))
        rs = cmd.Execute()
        ' With no matching row the recordset starts at EOF, and the reader is sent back to the
        ' list with a message through the ReturnMsgBox forward.
        If rs.EOF Then ReturnMsgBox("No such application.", "JobApplyList.aspx")
        ' The charset markup comes from the _Inc_Const class, not from this class's own
        ' Charsetutf8 constant.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Job application</title></head><body><table border=""1"">")
        ' Entries come in pairs: an even index holds a column name of Sytavex_JobApply and the
        ' next index holds the label shown for it, so a word such as Gender appears twice on
        ' purpose, once as the column and once as the label.
        Dim fields = New String() {"JobName", "Job", "TrueName", "Name", "Gender", "Gender", "Birthday", "Birthday", "IDNum", "ID number", "Marry", "Married", "Height", "Height", "Location", "Location", _
            "WorkYear", "Years of work", "EnLevel", "English level", "EnClass", "English certificate", "Language", "Other languages", "PCLevel", "Computer skills", "EduLevel", "Education", _
            "EduIntro", "Education history", "WorkIntro", "Work history", "Special", "Special skills", "JobFunction", "Job wanted", "Salary", "Salary wanted", "AvaliDay", "Available from", _
            "SelfIntro", "About me", "Mobile", "Mobile", "Tel", "Phone", "Email", "E-mail", "QQ", "QQ", "MSN", "MSN", "Address", "Address", "PostCode", "Post code", "AddTime", "Sent", "AddIP", "Sent from"}
        ' Step 2 visits only the column names; because the array holds whole pairs, UBound is odd
        ' and fields(n + 1) never runs past the end. For n = 0 the column JobName is shown under
        ' the label Job.
        For n = 0 To UBound(fields) Step 2
            ' Appending an empty string turns the field into text, so a null column becomes an
            ' empty cell.
            Dim value = rs(fields(n)) & ""
            ' Only a stored 0 reads as Female; 1, an empty value or anything else shows Male.
            If fields(n) = "Gender" Then value = If(value = "0", "Female", "Male")
            ' Only a stored 1 reads as Yes, so 0, empty or any other value shows No.
            If fields(n) = "Marry" Then value = If(value = "1", "Yes", "No")
            ' Encoding comes first so stored text cannot form markup, and line feeds are swapped
            ' for <br /> afterwards so those tags survive: "a<b", LF, "c" becomes a&lt;b<br />c.
            ' Carriage returns stay in place and render as white space.
            Response.Write("<tr><th>" & fields(n + 1) & "</th><td>" & Replace(Server.HtmlEncode(value), vbLf, "<br />") & "</td></tr>")
        Next
        ' JobID is read here while the recordset is still open, so the link goes back to the list
        ' for the same job.
        Response.Write("</table><p><a href=""JobApplyList.aspx?JobID=" & rs("JobID") & """>Back to the applications</a></p></body></html>")
        ' A fresh Command starts with an empty Parameters collection, so the single placeholder in
        ' the update lines up with the one parameter appended next.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "update Sytavex_JobApply set StateID=1 where ID=?"
        ' The ID comes from the fetched row, not from the query string again, so the update hits
        ' exactly the record just shown; it has to be read before rs.Close on the next line.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, rs("ID")))
        rs.Close()
        ' The read flag is set only after the whole page has been written, so an exception while
        ' rendering leaves the application with its old StateID.
        cmd.Execute()
    End Sub

    ''' <summary>
    ''' Order matters here. The host reference must be set before the helpers are built, because
    ''' init copies it into each one. The helpers then exist before Sytavex_Net_Page_Init runs, so
    ''' anything reached through the forwarding members below finds them set.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    ''''================================================复制类
    Public Property Conn() As Object
        Get
            ' Each forwarding property reads or writes the helper's own member, so the value lives
            ' in the helper and a change made through the page is seen by the helper as well.
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Conn.Conn = vNewValue
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Conn.ConnStr = vNewValue
        End Set
    End Property
    Public Property DB() As Object
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Conn.DB = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' CloseConn and CloseRs hand back whatever the _Conn helper returns for them.
    ''' </summary>
    Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''''================================================复制类
    ''''================================================复制类 Function
    Public Function CheckSytavexDomain()
        ' The functions in this section pass their arguments straight through and return the
        ' helper's result unchanged; none adds checks of its own.
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
    End Function
    ''' <summary>
    ''' Because the parameter is ByRef and is handed on ByRef, any value the helper assigns to
    ''' FilePath is written back into the caller's variable.
    ''' </summary>
    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        DelFile = ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        rannumkey = ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        getPathList = ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        FileExist = ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        DisI = ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most of their neighbours, so a change the
    ''' helper makes to sPath does not reach the caller.
    ''' </summary>
    Public Function RD(ByVal sPath)
        RD = ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Path = ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        bc = ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        getcode = ASPX_Admin_Function.getcode
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' From here the MD5 forwards go one level deeper, through
        ' ASPX_Admin_Function.ASPX_Inc_MD5, so they also depend on that helper having its
        ' ASPX_Inc_MD5 member set.
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' These forwards go through ASPX_Admin_Function.ASPX_Inc_Function in the same way and
        ' carry the same dependency on that member being set.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Public Function TitleSignIcon(ByVal tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function
    Public Function Base64Encode(ByVal asContents)
        ' The Base64 forwards go through ASPX_Admin_Function.ASPX_Inc_Base64; Base64Encode and
        ' Base64Decode take their input ByVal, so the caller's string is never replaced.
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''''================================================复制类 Function
    ''''================================================复制类 Sub
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Page_Init calls this when the requested row is missing, passing the list page as gourl.
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' All seven arguments are ByRef, so whatever the helper assigns to a, or to any other
    ''' argument, is written back into the caller's variables rather than returned.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''''================================================复制类 Sub
    ''''================================================复制类 Dim 和 Const
    Public Const CE_Conn = ""
    Public Const CE_RS = ""
    Public Const CE_FSO = ""
    Public Const CE_HTTP = ""
    Public Const Charsetutf8 = ""
    ''' <summary>
    ''' The three sizes stay consistent only as 8 × 4 = 32, that is, BITS_TO_A_WORD equals
    ''' BITS_TO_A_BYTE times BYTES_TO_A_WORD.
    ''' </summary>
    Public Const BITS_TO_A_BYTE = 8
    Public Const BYTES_TO_A_WORD = 4
    Public Const BITS_TO_A_WORD = 32
    Public Const BASE_64_CHARACTERS = ""
    ''' <summary>
    ''' From here on the members are properties whose backing value sits in a helper; reading or
    ''' writing one after Sytavex_Net_UnloadIncludeFiles throws because the helper reference is
    ''' Nothing.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.InstalledObjects = vNewValue
        End Set
    End Property
    Public Property o() As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.o = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power read and write the members of ASPX_Inc_MD5 directly, so an
    ''' assignment here replaces the value held by that helper.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = vNewValue
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' The server_v and CSB_NoSqlHack properties forward to ASPX_Admin_Function.ASPX_Inc_NoHack,
    ''' with each get and set touching the same member there.
    ''' </summary>
    Public Property server_v1() As Object
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = vNewValue
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = vNewValue
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = vNewValue
        End Set
    End Property
    ''' <summary>
    ''' The last forward goes into ASPX_Inc_Base64; like the others, it needs both
    ''' ASPX_Admin_Function and its ASPX_Inc_Base64 member to be set.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal vNewValue As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = vNewValue
        End Set
    End Property
    ''''================================================复制类 Dim 和 Const
End Class
