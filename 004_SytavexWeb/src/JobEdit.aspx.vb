' Renders the admin form for editing one job opening, and forwards a large set of shared helper
' members to three module objects. Page_Load makes the page the host object, builds the
' connection, admin and function modules through Sytavex_Net_InitIncludeFiles, then runs
' Sytavex_Net_Page_Init. Sytavex_Net_Page_Init lets each module run its own setup, loads the job
' row matching the ID query value and writes the HTML form. The properties and functions after it
' only forward to ASPX_Conn, ASPX_Admin_Function or that module's nested modules, so state such as
' Conn lives in the modules and is shared with them. The modules must exist before any of those
' forwarding members is touched.
Imports System.Web
Imports System.Web.UI
Public Partial Class _Admin_JobEdit
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Reference to the page itself, set in Page_Load and handed to each module before that
    ''' module's own init runs.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Creates the three modules in a fixed order, giving each one the host reference before
    ''' calling its Sytavex_Net_InitIncludeFiles, so a module's init can already reach the page.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Lets each module release its resources and then drops the reference to it. It assumes
    ''' Sytavex_Net_InitIncludeFiles has run; otherwise the first call fails on a module that is
    ''' Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '修改招聘职位表单, 提交到 JobUpdate.aspx?Action=Edit&ID=
    Public Sub Sytavex_Net_Page_Init()
        ' Module setup runs before the query because Conn below is read through ASPX_Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The ADODB.Command is created late bound, so every member call on cmd and rs is resolved
        ' at run time.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The ID is bound through a ? placeholder rather than concatenated into the SQL text.
        cmd.CommandText = "select * from Sytavex_Job where ID=?"
        ' In ADO, parameter type 3 is adInteger, direction 1 is adParamInput and the size is 4
        ' bytes. Val reads only the leading number of the ID query value, so "12abc" gives 12, and
        ' a missing or non-numeric ID gives 0, which matches a row only if a job has ID 0.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID"))))
        ' The result goes into the page-level rs field, which the v lambda and the form output
        ' below read.
        rs = cmd.Execute()
        ' When no row matches, ReturnMsgBox receives the message and JobList.aspx. Whether
        ' rendering continues after that depends on what ReturnMsgBox does with the response.
        If rs.EOF Then ReturnMsgBox("No such job opening.", "JobList.aspx")
        ' Reads one column of the current row for output. JobStart and JobEnd pass through
        ' FormatDate with type 2 when they hold a date, and every value is HTML-encoded so quotes
        ' and angle brackets in stored text stay inside the value attribute or textarea.
        Dim v = Function(name)
                    Dim value = rs(name)
                    ' Or is used rather than OrElse, so both sides are evaluated. A JobStart or
                    ' JobEnd value that IsDate rejects is written out unformatted.
                    If (name = "JobStart" Or name = "JobEnd") And IsDate(value) Then value = FormatDate(value, 2)
                    ' Concatenating with "" coerces the column value to text before it is encoded.
                    Return Server.HtmlEncode(value & "")
                End Function
        ' The charset markup from _Inc_Const.Charsetutf8 is written into the head before any form
        ' content.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit job opening</title></head><body>")
        ' The form posts back with the row's own ID, not the raw query value, so a request with
        ' ID=12abc posts to ID=12. The &amp; is the HTML-escaped ampersand inside the attribute.
        Response.Write("<form method=""post"" action=""JobUpdate.aspx?Action=Edit&amp;ID=" & rs("ID") & """><table>")
        ' Builds one labelled text input named after the column, so the posted fields carry the
        ' same names as the columns they came from.
        Dim row = Function(name, label) "<tr><td>" & label & "</td><td><input type=""text"" name=""" & name & """ value=""" & v(name) & """ /></td></tr>"
        ' Six text inputs in this order: title, openings, location, salary, start date and end
        ' date.
        Response.Write(row("Title", "Job title") & row("JobNum", "Openings") & row("JobZone", "Location") & row("JobSalary", "Salary") & row("JobStart", "Starts") & row("JobEnd", "Ends"))
        ' The description goes in a 15-row, 80-column textarea and is still encoded through v.
        Response.Write("<tr><td>Description</td><td><textarea name=""Content"" rows=""15"" cols=""80"">" & v("Content") & "</textarea></td></tr>")
        Response.Write("</table><p><input type=""submit"" value=""Save job opening"" /></p></form>")
        ' The applications link passes the same row ID as JobID.
        Response.Write("<p><a href=""JobApplyList.aspx?JobID=" & rs("ID") & """>Applications for this opening</a></p></body></html>")
        ' Closes the recordset, but the rs field still refers to the closed object afterwards.
        rs.Close()
    End Sub

    ''' <summary>
    ''' Runs on every load, postbacks included, since nothing here checks IsPostBack.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must be assigned before the modules are built, because Sytavex_Net_InitIncludeFiles
        ' hands this reference to each of them.
        Sytavex_Net_Host_Class_Object = Me
        ' The modules are built before the page's own setup, so every proxy member below can be
        ' used from Sytavex_Net_Page_Init onward.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
#Region "数据库全局变量申明"
    ''' <summary>
    ''' The connection lives in ASPX_Conn; this property reads and writes that field, so the page
    ''' and the module always refer to the same object.
    ''' </summary>
    Public Property Conn() '数据库连接
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to ASPX_Conn in the same way as Conn.
    ''' </summary>
    Public Property ConnStr() '数据库连接
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to ASPX_Conn in the same way as Conn.
    ''' </summary>
    Public Property DB() '数据库连接
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property
    ''' <summary>
    ''' Returns whatever ASPX_Conn.CloseConn returns, by assigning it to the function name.
    ''' </summary>
    Public Function CloseConn() '关闭连接
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' Returns ASPX_Conn.CloseRs's result. It acts on the module's recordset, not necessarily on
    ''' the page's rs field.
    ''' </summary>
    Public Function CloseRs() '关闭REC集合
        CloseRs = ASPX_Conn.CloseRs()
    End Function
#End Region
#Region "字符编码"
    ''' <summary>
    ''' Fixed five-character strings built from character codes. Each shared property in this region
    ''' differs from the others only in its third character.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            CE_Conn = Chr(39) & Chr(124) & Chr(120) & Chr(36) & Chr(125)
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = Chr(39) & Chr(124) & Chr(114) & Chr(36) & Chr(125)
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = Chr(39) & Chr(124) & Chr(102) & Chr(36) & Chr(125)
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = Chr(39) & Chr(124) & Chr(104) & Chr(36) & Chr(125)
        End Get
    End Property
    ''' <summary>
    ''' A shared constant on this page; the form header above takes its charset from
    ''' _Inc_Const.Charsetutf8 instead.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = Chr(39) & Chr(124) & Chr(99) & Chr(36) & Chr(125)
        End Get
    End Property

#End Region
#Region "MD5 获取函数"
    ''' <summary>
    ''' Size constants for the MD5 region: BITS_TO_A_WORD equals BITS_TO_A_BYTE times
    ''' BYTES_TO_A_WORD, 8 × 4 = 32.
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
    ''' Same five-character shape as the constants above, with a different third character. It is
    ''' separate from sBASE_64_CHARACTERS, which reads the Base64 module's field.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = Chr(39) & Chr(124) & Chr(98) & Chr(36) & Chr(125)
        End Get
    End Property
#End Region
#Region "_Admin_Function"
    ''' <summary>
    ''' Forwards to the function module's field, so a value set here is the one that module reads.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    ''' <summary>
    ''' Passes o straight through to the function module, in both directions.
    ''' </summary>
    Public Property o() As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
#End Region
#Region "Inc_MD5.asp"
    ''' <summary>
    ''' These reach through ASPX_Admin_Function to its ASPX_Inc_MD5 member, so they fail while
    ''' either of those is Nothing.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
#End Region
#Region "Inc_NoHack.asp"
    ''' <summary>
    ''' Forwards to the ASPX_Inc_NoHack member of the function module, so the page and that module
    ''' share one value.
    ''' </summary>
    Public Property server_v1() As Object
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    ''' <summary>
    ''' Each CSB_NoSqlHack property follows the same pattern: get and set pass straight through to
    ''' ASPX_Inc_NoHack without conversion.
    ''' </summary>
    Public Property CSB_NoSqlHack_AllStr() '提取所有邪恶的字符串部分
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() '提取所有邪恶的Str字符
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() '提取所有邪恶的ComeUrlGet字符
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() '提取所有邪恶的ComeUrlPost字符
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() '提取所有邪恶的Get字符
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() '提取所有邪恶的Post字符
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() '长度
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
#End Region
#Region "Inc_Base64.asp"
    ''' <summary>
    ''' Belongs to the Base64 module instance, unlike the shared BASE_64_CHARACTERS property on this
    ''' page.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
#End Region
#Region "_Admin_Function"
    ''' <summary>
    ''' The wrappers take arguments ByRef, so any assignment the module makes to a parameter reaches
    ''' the caller's variable. With a literal argument, as in Sytavex_Net_Page_Init, only a
    ''' temporary receives it.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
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
#End Region
#Region "Inc_MD5.asp"
    ''' <summary>
    ''' The four MD5 step routines are Subs, so whatever they write into a, b, c or d comes back
    ''' only through the caller's ByRef variables.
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
#End Region
#Region "_Admin_Function"
    ''' <summary>
    ''' Each function from here on returns the module's result unchanged, by assigning it to its own
    ''' name.
    ''' </summary>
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
    ''' <summary>
    ''' This is the FormatDate that the v lambda in Sytavex_Net_Page_Init calls for JobStart and
    ''' JobEnd with type 2.
    ''' </summary>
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
    ''' RD and Path take ByVal, so the module cannot change the caller's variable, unlike the ByRef
    ''' wrappers around them.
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
#End Region
#Region "ASPX_Admin_Function.ASPX_Inc_MD5.asp"
    ''' <summary>
    ''' The bit helpers and MD5 forward to ASPX_Inc_MD5 through the function module, with ByRef
    ''' arguments like the wrappers above.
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
    ''' <summary>
    ''' Both sMessage and stype are forwarded unchanged; the module decides what stype selects.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
#End Region
#Region "Inc_Function.asp"
    ''' <summary>
    ''' The first eight wrappers in this region take ByVal arguments; from DiffDay onward they take
    ''' ByRef.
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
#End Region
#Region "Inc_Base64.asp"
    ''' <summary>
    ''' The Base64 wrappers take ByVal arguments, except strAnsi2Unicode, which takes its argument
    ''' ByRef.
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
#End Region
    ''' <summary>
    ''' Untyped public fields with no initializer in this class, so each starts as Nothing until
    ''' other code assigns it.
    ''' </summary>
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    Public IsSqlDataBase
    Public HttpUrl
    Public SytavexCopyRight
    Public DataBaseName
    Public SytavexXMLConfig
    Public ExtName
    Public SqlLocalName
    Public SqlDatabaseName
    Public SqlUsername
    Public SqlPassword
    Public sql
    ''' <summary>
    ''' Assigned by Sytavex_Net_Page_Init and read through the v lambda while the form is written.
    ''' </summary>
    Public rs
End Class
