' Renders an admin list of job openings as one HTML page, newest ID first and Max rows per page,
' with each job's application count and links to edit, delete and view its applications. On Load
' the page stores itself as host, builds four helper modules that each take that host and run
' their own init, and then writes the list. The list takes its connection from ASPX_Conn and its
' pager markup from ASPX_Admin_Page. Most other members hand their call or value to one of the
' four modules or to a helper object inside ASPX_Admin_Function, so the page keeps almost none of
' that state itself. Only the Shared constants are usable without those modules.
Partial Public Class _Admin_JobList
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page state lives in the fields at the end of the class. Helper calls are forwarded to the
    ''' modules built in Sytavex_Net_InitIncludeFiles. Every forwarding member throws a
    ''' NullReferenceException until those modules exist.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Setting ASPX_Conn.Sytavex_Net_Host_Class_Object after its Sytavex_Net_InitIncludeFiles
        ' call would let that init run with the previous host value.
        ASPX_Conn = New _Conn : ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' Each module is built, given the host and initialised on one line, so no module runs its
        ' init without a host. ASPX_Conn is ready before the other three start theirs.
        ASPX_Admin_Admin = New _Admin_Admin : ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function : ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
        ' ASPX_Admin_Page is the only module the list uses for paging, through ShowPage.
        ASPX_Admin_Page = New _Admin_Page : ASPX_Admin_Page.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object : ASPX_Admin_Page.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each module unloads before its field is set to Nothing. A second call, or a call before
    ''' Sytavex_Net_InitIncludeFiles, dereferences Nothing and throws.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Modules are released in the same order they were built, starting with ASPX_Conn.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles() : ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_Function = Nothing
        ASPX_Admin_Page.Sytavex_Net_UnloadIncludeFiles() : ASPX_Admin_Page = Nothing
    End Sub
    '招聘职位列表, 每页 Max 条; 修改 JobEdit.aspx?ID=, 应聘 JobApplyList.aspx?JobID=, 删除 JobUpdate.aspx?Action=Del&ID=
    Public Sub Sytavex_Net_Page_Init()
        ' Three module inits run before any output is written. ASPX_Admin_Page gets no Page_Init
        ' call here and is reached only through ShowPage.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Job openings</title></head><body>")
        Response.Write("<p><a href=""JobAdd.aspx"">Add job opening</a> | <a href=""JobApplyList.aspx"">All applications</a></p>")
        ' The correlated subquery counts applications per job. A job with no applications still
        ' appears, with Applies = 0, because count(*) over no rows is 0.
        sql = "select J.ID,J.Title,J.JobNum,J.JobZone,J.JobEnd,(select count(*) from Sytavex_JobApply A where A.JobID=J.ID) as Applies from Sytavex_Job J order by J.ID desc"
        rs = Conn.Execute(sql)
        ' Max is 12, so 30 jobs split into pages of 12, 12 and 6 rows.
        rs.PageSize = Max
        ' Val turns the page query value into a number. A missing or non-numeric value gives 0,
        ' "2x" gives 2, and "-2" gives -2. Values below 2 never set AbsolutePage, so they show the
        ' first rows. Num is reset to 0 before ShowPage gets it.
        P = Val(Request.QueryString("page")) : Total = rs.RecordCount : Num = 0
        ' ShowPage receives P and Num by reference and runs before the clamp below. The pager sees
        ' the requested page, and whatever ShowPage leaves in Num becomes the cap for P.
        Response.Write("<p>" & ShowPage(Total, rs.PageSize, P, Num) & "</p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Job title</th><th>Openings</th><th>Location</th><th>Ends</th><th>Applications</th><th></th></tr>")
        ' If Num is still 0 after ShowPage, any positive P drops to 0 and the list starts at the
        ' first record.
        If P > Num Then P = Num
        ' The EOF check keeps AbsolutePage from being set on an empty result. With 30 rows and P =
        ' 3, the cursor moves to record 25, which is (3 - 1) * 12 + 1.
        If Not rs.EOF And P > 1 Then rs.AbsolutePage = P
        iii = 0
        ' iii counts the rows written on this page, so the loop stops after PageSize rows or at
        ' the end of the data. In the P = 3 example it writes records 25 to 30, six rows.
        Do While Not rs.EOF And iii < rs.PageSize
            i = rs("ID")
            ' Appending "" turns a database null into an empty string before Server.HtmlEncode.
            ' The ID and the end date go into the cell through default string conversion only.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>" & Server.HtmlEncode(rs("JobNum") & "") & "</td><td>" & Server.HtmlEncode(rs("JobZone") & "") & "</td><td>" & rs("JobEnd"))
            ' &amp; in the delete href is the HTML form of the ampersand, so the browser requests
            ' JobUpdate.aspx with both Action=Del and ID. The same job ID i feeds all three links.
            Response.Write("</td><td><a href=""JobApplyList.aspx?JobID=" & i & """>" & rs("Applies") & "</a></td><td><a href=""JobEdit.aspx?ID=" & i & """>Edit</a> <a href=""JobUpdate.aspx?Action=Del&amp;ID=" & i & """>Delete</a></td></tr>")
            iii = iii + 1
            rs.MoveNext()
        Loop
        ' Only the recordset is closed here. The connection stays open on ASPX_Conn.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub

    ''' <summary>
    ''' Runs on every request: set the host, build the modules, write the page.
    ''' Sytavex_Net_UnloadIncludeFiles is not part of this sequence.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' If this comes after Sytavex_Net_InitIncludeFiles, every module receives the earlier host
        ' value, which is Nothing on a fresh page instance.
        Sytavex_Net_Host_Class_Object = Me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' The four module fields are filled by Sytavex_Net_InitIncludeFiles and set back to Nothing by
    ''' Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Public ASPX_Admin_Page As _Admin_Page
    ''' <summary>
    ''' Each get and set goes to ASPX_Conn at the moment of the call, so a connection replaced on
    ''' that module is what the job query in Sytavex_Net_Page_Init uses.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Both close helpers return whatever ASPX_Conn's version returns. Sytavex_Net_Page_Init closes
    ''' its recordset directly and calls neither.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' These Shared read-only values return fixed literals and need no instance and no module init.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = "#C/Qb.Net#"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = "#R/Qb.Net#"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = "#F/Qb.Net#"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = "#H/Qb.Net#"
        End Get
    End Property
    ''' <summary>
    ''' Sytavex_Net_Page_Init writes _Inc_Const.Charsetutf8 into the page head, not this property.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = "utf-8"
        End Get
    End Property
    ''' <summary>
    ''' The three word-size constants agree: 8 bits per byte times 4 bytes per word gives the 32 in
    ''' BITS_TO_A_WORD.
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
    ''' 64 characters: 26 upper-case letters, 26 lower-case letters, 10 digits, then + and /. A
    ''' 6-bit value 0 maps to A and 63 maps to /.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    ''' <summary>
    ''' InstalledObjects and o are stored on ASPX_Admin_Function, so their values last only as long
    ''' as that module instance does.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    ''' <summary>
    ''' This property goes two levels down, through ASPX_Inc_MD5 on ASPX_Admin_Function, so it also
    ''' needs that inner object to be set on the module.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    ''' <summary>
    ''' The server and CSB_NoSqlHack values all live on ASPX_Inc_NoHack inside ASPX_Admin_Function.
    ''' A set here changes the value that object holds.
    ''' </summary>
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    ''' <summary>
    ''' Unlike the Shared BASE_64_CHARACTERS above, this alphabet is writable and is held by
    ''' ASPX_Inc_Base64.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' The arguments are passed ByRef all the way through, so if the helper changes message or
    ''' gourl, the caller's own variables change too.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        call ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        call ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub
    ''' <summary>
    ''' The MD5 round helpers take a to ac ByRef and forward them unchanged, so any update the MD5
    ''' object makes to a is seen by the caller.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
    End Function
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
    ''' RD and Path take sPath ByVal, so a change the helper makes stays local, unlike the ByRef
    ''' members around them.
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
        getcode = ASPX_Admin_Function.getcode()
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
    ''' <summary>
    ''' The shift, rotate and add helpers forward to the same ASPX_Inc_MD5 object as the round
    ''' functions, so they share its m_lOnBits and m_l2Power state.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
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
    ''' <summary>
    ''' The ASPX_Inc_Function helpers from here to CheckIsValue take their arguments ByVal, so the
    ''' caller's variables cannot be changed through them.
    ''' </summary>
    Public Function InStrCheck(ByVal cValue, ByVal iValue)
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
    ''' <summary>
    ''' DiffDay through cutStr take their arguments ByRef again, matching the other helpers that
    ''' reach into ASPX_Inc_Function.
    ''' </summary>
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
    ''' <summary>
    ''' The Base64 helpers run on ASPX_Inc_Base64, whose alphabet is the sBASE_64_CHARACTERS value
    ''' forwarded above.
    ''' </summary>
    Public Function Base64Encode(ByVal asContents)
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
    ''' <summary>
    ''' Inside this method the parameter Max hides the class constant Max. Sytavex_Net_Page_Init
    ''' passes rs.PageSize in that place, and gets back any change the helper makes to P and Num.
    ''' </summary>
    Public Function ShowPage(ByRef Total, ByRef Max, ByRef P, ByRef Num)
        ShowPage = ASPX_Admin_Page.ShowPage(Total, Max, P, Num)
    End Function
    ''' <summary>
    ''' Rows per page. Changing this changes both the recordset page size and the pager's page
    ''' count, since both come from rs.PageSize.
    ''' </summary>
    Public Const Max = 12
    ''' <summary>
    ''' These untyped page fields hold the query, recordset, row counter, current ID and paging
    ''' values for Sytavex_Net_Page_Init. Because they are fields, their values remain after the
    ''' method ends.
    ''' </summary>
    Public sql
    Public rs
    Public iii
    Public i
    Public P
    Public Num
    Public Total
    ''' <summary>
    ''' Public and untyped. Sytavex_Net_Page_Init reads none of the fields from here to the end of
    ''' the class.
    ''' </summary>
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
    ''' <summary>
    ''' These fields stay Nothing unless some caller sets them, since nothing in this class assigns
    ''' them.
    ''' </summary>
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
End Class
