' Builds and writes an admin HTML form for adding a job opening, which posts to
' JobUpdate.aspx?Action=Add. Page_Load makes the page its own host object, creates the three
' helper objects with that host, and then calls Sytavex_Net_Page_Init, which lets each helper run
' its own page setup before the form is written. Nearly every other member is a pass-through that
' reads, writes or calls the matching member on ASPX_Conn, ASPX_Admin_Function, or an object
' nested under ASPX_Admin_Function, so none of them works while the helpers are Nothing. The
' shared read-only properties are the exception: they return fixed values and touch no helper.
Partial Public Class _Admin_JobAdd
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Page_Load sets this to the page itself, and Sytavex_Net_InitIncludeFiles copies it into each
    ''' helper, so it has to be assigned first or every helper would be handed Nothing.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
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
    ''' These three helpers are Nothing until Sytavex_Net_InitIncludeFiles runs and again after
    ''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member depends on them being set.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function

    Sub New()
    End Sub
#Region "  Webform 设计器生成的代码 "

    ''' <summary>
    ''' Each helper receives the host before its own Sytavex_Net_InitIncludeFiles call, so the host
    ''' is already set when that call runs. Calling this again replaces all three helpers with fresh
    ''' instances, which drops any state set on the old ones, such as Conn or the filter settings.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' The brackets only escape the identifier, so this call is the same as
        ' ASPX_Conn.Sytavex_Net_InitIncludeFiles().
        [ASPX_Conn].Sytavex_Net_InitIncludeFiles()
        ' Each helper goes through the same three steps as ASPX_Conn above: create, hand over the
        ' host, then initialize; the helpers are built in the order Conn, Admin, Function.
        ASPX_Admin_Admin = New _Admin_Admin()
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        [ASPX_Admin_Admin].Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        [ASPX_Admin_Function].Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' After this runs, all three helper fields are Nothing, so every forwarding property and
    ''' function below throws until Sytavex_Net_InitIncludeFiles runs again. If it is called before
    ''' setup, the first line already throws, because ASPX_Conn is Nothing.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper is unloaded while its field still points at it, and only then cleared; if
        ' one unload throws, that field and the ones after it keep their old objects.
        [ASPX_Conn].Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        [ASPX_Admin_Admin].Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        [ASPX_Admin_Function].Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

#End Region
    '添加招聘职位表单, 提交到 JobUpdate.aspx?Action=Add
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page setup runs in the same order they were created and before any
        ' Response.Write here, so anything they write reaches the response ahead of the form
        ' markup.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add job opening</title></head><body>")
        Response.Write("<form method=""post"" action=""JobUpdate.aspx?Action=Add""><table>")
        ' The lambda's parameters are untyped, so they are Object and & turns each into text; for
        ' example row("Title", "Job title", "") yields a table row whose label cell says Job title
        ' and whose text input has name="Title" and value="". The name becomes the key of that
        ' field in the posted form.
        Dim row = Function(name, label, value) "<tr><td>" & label & "</td><td><input type=""text"" name=""" & name & """ value=""" & value & """ /></td></tr>"
        ' These four fields start empty, so the admin fills them in before submitting.
        Response.Write(row("Title", "Job title", "") & row("JobNum", "Openings", "") & row("JobZone", "Location", "") & row("JobSalary", "Salary", ""))
        ' Both dates are formatted by FormatDate with type 2, which forwards to
        ' ASPX_Admin_Function, so this line needs the helpers in place. JobEnd is one calendar
        ' month after now via DateAdd("m", 1, ...); when the next month is shorter, DateAdd clamps
        ' the day to that month's last day.
        Response.Write(row("JobStart", "Starts", FormatDate(Now(), 2)) & row("JobEnd", "Ends", FormatDate(DateAdd("m", 1, Now()), 2)))
        ' The description is a textarea rather than a text input, so it is written by hand instead
        ' of through row; it starts empty at 15 rows by 80 columns.
        Response.Write("<tr><td>Description</td><td><textarea name=""Content"" rows=""15"" cols=""80""></textarea></td></tr>")
        ' The submit input has no name attribute, so browsers do not include its value in the
        ' posted data; only the six named inputs and Content are sent.
        Response.Write("</table><p><input type=""submit"" value=""Add job opening"" /></p></form></body></html>")
    End Sub

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' This must come before Sytavex_Net_InitIncludeFiles, because that method copies the host
        ' into each new helper.
        Sytavex_Net_Host_Class_Object = Me
        ' The helpers must exist before Sytavex_Net_Page_Init runs, since every forwarding member
        ' on this page dereferences them and would throw a NullReferenceException if they were
        ' still Nothing.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' The page stores no copy of the connection; both accessors go to whatever ASPX_Conn object is
    ''' current, so a value set here is gone once the helpers are replaced or unloaded.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return [ASPX_Conn].Conn
        End Get
        Set(ByVal Value As Object)
            [ASPX_Conn].Conn = Value
        End Set
    End Property
    ''' <summary>
    ''' Like Conn, ConnStr and DB below live only on ASPX_Conn and throw a NullReferenceException if
    ''' read or written before setup or after unload.
    ''' </summary>
    Public Property ConnStr() As Object
        Get
            Return [ASPX_Conn].ConnStr
        End Get
        Set(ByVal Value As Object)
            [ASPX_Conn].ConnStr = Value
        End Set
    End Property
    Public Property DB() As Object
        Get
            Return [ASPX_Conn].DB
        End Get
        Set(ByVal Value As Object)
            [ASPX_Conn].DB = Value
        End Set
    End Property
    ''' <summary>
    ''' With no As clause, this and the other forwarding functions return Object, passing back
    ''' exactly what the helper returns.
    ''' </summary>
    Function CloseConn()
        Return [ASPX_Conn].CloseConn()
    End Function
    Function CloseRs()
        Return [ASPX_Conn].CloseRs()
    End Function

    ''' <summary>
    ''' These shared read-only properties return fixed values and do not touch the helper fields, so
    ''' they can be read without a page instance and before setup.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' Sytavex_Net_Page_Init writes _Inc_Const.Charsetutf8, not this property, so changing this
    ''' getter does not change the page header.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' The three size constants agree with each other: 4 bytes per word times 8 bits per byte gives
    ''' the 32 returned by BITS_TO_A_WORD.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            Return 32
        End Get
    End Property
    ''' <summary>
    ''' This shared property is separate from the instance property sBASE_64_CHARACTERS below, which
    ''' reads and writes the field on ASPX_Inc_Base64; the two are not linked.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            Return ""
        End Get
    End Property

    ''' <summary>
    ''' Forwards to ASPX_Admin_Function, so a value set here is seen by that helper's own code that
    ''' reads InstalledObjects.
    ''' </summary>
    Public Property InstalledObjects() As Object
        Get
            Return [ASPX_Admin_Function].InstalledObjects
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].InstalledObjects = Value
        End Set
    End Property

    Public Property o() As Object
        Get
            Return [ASPX_Admin_Function].o
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].o = Value
        End Set
    End Property

    ''' <summary>
    ''' This goes two levels deep, ASPX_Admin_Function then ASPX_Inc_MD5, so both must be
    ''' non-Nothing; it reaches the same nested object that the MD5 pass-through functions further
    ''' down call into.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property

    Public Property m_l2Power() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property

    ''' <summary>
    ''' server_v1, server_v2 and the CSB_NoSqlHack properties below all read and write fields on the
    ''' nested ASPX_Inc_NoHack object under ASPX_Admin_Function; the page keeps none of these values
    ''' itself.
    ''' </summary>
    Public Property server_v1() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property

    Public Property server_v2() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    ''' <summary>
    ''' Same pass-through into ASPX_Inc_NoHack as the properties above, and it also fails with a
    ''' NullReferenceException if either level is Nothing.
    ''' </summary>
    Public Property CSB_NoSqlHack_i() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property

    ''' <summary>
    ''' Reads and writes the instance field on ASPX_Inc_Base64, the object that the Base64
    ''' pass-through functions at the end of this class call into.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            Return [ASPX_Admin_Function].ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value As Object)
            [ASPX_Admin_Function].ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    ''' <summary>
    ''' The parameters are ByRef and are handed on ByRef, so if the helper reassigns message or
    ''' gourl, the caller's own variables change too; the other Return* subs below pass their
    ''' arguments the same way.
    ''' </summary>
    Sub ReturnMsgBox(ByRef message, ByRef gourl)
        [ASPX_Admin_Function].ReturnMsgBox(message, gourl)
    End Sub
    Sub ReturnNoBox(ByRef gourl)
        [ASPX_Admin_Function].ReturnNoBox(gourl)
    End Sub
    Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        [ASPX_Admin_Function].ReturnHtmlInfo(title, info, gourl)
    End Sub
    Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        [ASPX_Admin_Function].ReturnHtmlInfo2(title, info)
    End Sub
    Sub ReturnErrMessage(ByRef title, ByRef info)
        [ASPX_Admin_Function].ReturnErrMessage(title, info)
    End Sub

    ''' <summary>
    ''' All seven arguments are passed ByRef straight through to ASPX_Inc_MD5, so any argument the
    ''' helper reassigns, such as a, comes back changed in the caller; md5_GG, md5_HH and md5_II
    ''' work the same way.
    ''' </summary>
    Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        [ASPX_Admin_Function].ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        [ASPX_Admin_Function].ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        [ASPX_Admin_Function].ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        [ASPX_Admin_Function].ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    ''' <summary>
    ''' From here on each function returns whatever the matching ASPX_Admin_Function member returns,
    ''' and passes its ByRef arguments through so that changes made by the helper reach the caller.
    ''' </summary>
    Function CheckSytavexDomain()
        Return [ASPX_Admin_Function].CheckSytavexDomain()
    End Function
    Function SytavexDomainFree()
        Return [ASPX_Admin_Function].SytavexDomainFree()
    End Function
    Function CheckFile(ByRef FilePath)
        Return [ASPX_Admin_Function].CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl, ByRef Charset)
        Return [ASPX_Admin_Function].ReadText(Fileurl, Charset)
    End Function
    Function IsObjInstalled(ByRef strClassString)
        Return [ASPX_Admin_Function].IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)
        Return [ASPX_Admin_Function].CreateDir(sPATH)
    End Function
    Function CreateFolder(ByRef sPATH)
        Return [ASPX_Admin_Function].CreateFolder(sPATH)
    End Function
    Function DelFile(ByRef fPath)
        Return [ASPX_Admin_Function].DelFile(fPath)
    End Function
    Function rannumkey(ByRef digits)
        Return [ASPX_Admin_Function].rannumkey(digits)
    End Function
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this with type 2 for both default dates on the form.
    ''' </summary>
    Function FormatDate(ByRef sTime, ByRef Types)
        Return [ASPX_Admin_Function].FormatDate(sTime, Types)
    End Function
    Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return [ASPX_Admin_Function].gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Function getFileInfo(ByRef FileName)
        Return [ASPX_Admin_Function].getFileInfo(FileName)
    End Function
    Function getPathList(ByRef pathName)
        Return [ASPX_Admin_Function].getPathList(pathName)
    End Function
    Function getFileIcons(ByRef Sytavex_Net_Str)
        Return [ASPX_Admin_Function].getFileIcons(Sytavex_Net_Str)
    End Function
    Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return [ASPX_Admin_Function].GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return [ASPX_Admin_Function].DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Function randomStr(ByRef intLength)
        Return [ASPX_Admin_Function].randomStr(intLength)
    End Function
    Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return [ASPX_Admin_Function].CopyFiles(TempSource, TempEnd)
    End Function
    Function DeleteFiles(ByRef FilePath)
        Return [ASPX_Admin_Function].DeleteFiles(FilePath)
    End Function
    Function FileExist(ByRef FilePath)
        Return [ASPX_Admin_Function].FileExist(FilePath)
    End Function
    Function DisI(ByRef b)
        Return [ASPX_Admin_Function].DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take their argument ByVal, unlike most neighbours, so the helper cannot change
    ''' the caller's variable through them.
    ''' </summary>
    Function RD(ByVal sPath)
        Return [ASPX_Admin_Function].RD(sPath)
    End Function
    Function Path(ByVal sPath)
        Return [ASPX_Admin_Function].Path(sPath)
    End Function
    Function bc(ByRef t, ByRef s)
        Return [ASPX_Admin_Function].bc(t, s)
    End Function
    Function getcode()
        Return [ASPX_Admin_Function].getcode()
    End Function
    Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return [ASPX_Admin_Function].SendMyMail(mailsend, tomail, title, content)
    End Function
    Function PermitLevelIF(ByRef levelstr)
        Return [ASPX_Admin_Function].PermitLevelIF(levelstr)
    End Function
    Function LoadHtmlStr(ByRef sPath)
        Return [ASPX_Admin_Function].LoadHtmlStr(sPath)
    End Function
    Function ReadFile(ByRef filePath, ByRef CharSet)
        Return [ASPX_Admin_Function].ReadFile(filePath, CharSet)
    End Function
    Function showcount(ByRef datatable, ByRef wherestr)
        Return [ASPX_Admin_Function].showcount(datatable, wherestr)
    End Function
    Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return [ASPX_Admin_Function].GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Function addzero(ByRef ID)
        Return [ASPX_Admin_Function].addzero(ID)
    End Function
    Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return [ASPX_Admin_Function].CheckShowTimes(TheChar, TheString)
    End Function
    Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return [ASPX_Admin_Function].CopyFolders(fromfile, tofile)
    End Function
    Function SetArchiveBit(ByRef filepath)
        Return [ASPX_Admin_Function].SetArchiveBit(filepath)
    End Function
    Function ReplaceBadChar(ByRef strChar)
        Return [ASPX_Admin_Function].ReplaceBadChar(strChar)
    End Function

    ''' <summary>
    ''' The functions from here to MD5 call the nested ASPX_Inc_MD5 object, so they need both
    ''' ASPX_Admin_Function and that nested object to be set.
    ''' </summary>
    Function LShift(ByRef lValue, ByRef iShiftBits)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Function RShift(ByRef lValue, ByRef iShiftBits)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Function AddUnsigned(ByRef lX, ByRef lY)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Function md5_F(ByRef x, ByRef y, ByRef z)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Function md5_G(ByRef x, ByRef y, ByRef z)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Function md5_H(ByRef x, ByRef y, ByRef z)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Function md5_I(ByRef x, ByRef y, ByRef z)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Function ConvertToWordArray(ByRef sMessage)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' Returns whatever ASPX_Inc_MD5.MD5 produces for the message and the stype argument; both are
    ''' passed ByRef.
    ''' </summary>
    Function MD5(ByRef sMessage, ByRef stype)
        Return [ASPX_Admin_Function].ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    ''' <summary>
    ''' These forward to the nested ASPX_Inc_Function object; the first eight take ByVal arguments,
    ''' while DiffDay onwards pass ByRef, so only the later ones can change the caller's variables.
    ''' </summary>
    Function InStrCheck(ByVal cValue, ByVal iValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    Function CheckRadio(ByVal sValue, ByVal cValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    Function CheckSelect(ByVal sValue, ByVal cValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    Function CheckNull(ByVal sValue, ByVal cValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    Function TitleSignIcon(ByVal tValue)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Function DiffDay(ByRef sTime)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function
    Function MyState(ByRef s)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.MyState(s)
    End Function
    Function FilterBadWord(ByRef c, ByRef b)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Function StopBadWord(ByRef c, ByRef b)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Function StopReg(ByRef c, ByRef b)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.StopReg(c, b)
    End Function
    Function htmlencode2(ByRef Sytavex_Net_Str)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return [ASPX_Admin_Function].ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' The Base64 and string-conversion functions forward to ASPX_Inc_Base64; all but
    ''' strAnsi2Unicode take their input ByVal.
    ''' </summary>
    Function Base64Encode(ByVal asContents)
        Return [ASPX_Admin_Function].ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(ByVal asContents)
        Return [ASPX_Admin_Function].ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(ByVal asContents)
        Return [ASPX_Admin_Function].ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(ByVal asContents)
        Return [ASPX_Admin_Function].ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    ''' <summary>
    ''' The only ByRef one in this group, so if the helper reassigns asContents, the caller's
    ''' variable changes as well.
    ''' </summary>
    Function strAnsi2Unicode(ByRef asContents)
        Return [ASPX_Admin_Function].ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

End Class
