Partial Public Class _Admin_FeedClassList
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Only the base Page constructor runs here. The include modules and the host field stay
    ''' Nothing until Page_Load, so a forwarding member used before then throws.
    ''' </summary>
    Public Sub New()
        MyBase.New()
    End Sub
    '加载子文件
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' The connection module is created and initialised first, followed by the admin check and
        ' then the helper functions.
        ASPX_Conn = New _Conn
        ' Each module gets its host before its own InitIncludeFiles runs, so it can reach this
        ' page while loading.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' On the first load, ASPX_Admin_Admin and ASPX_Admin_Function are still Nothing while
        ' ASPX_Conn runs its own InitIncludeFiles. Any host member that forwards to those two
        ' would throw if reached at that point.
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ' Each call creates a fresh _Admin_Admin. Calling this sub twice without unloading
        ' replaces the earlier modules without running their UnloadIncludeFiles.
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' The admin module loads after ASPX_Conn is fully initialised. On the first load,
        ' ASPX_Admin_Function is still Nothing during this call.
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ' The function module loads last. The MD5, Base64, NoHack and inner function members
        ' further down all go through it, so they are the last forwarders to become usable.
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Unloading follows the same order as loading: connection, then admin, then function module.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each module unloads itself before its field is cleared. After this sub, any forwarding
        ' member below fails with a NullReferenceException until InitIncludeFiles runs again.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ' Clearing each field drops this page's reference. A second call to this sub throws,
        ' because the first call has already set the fields to Nothing.
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    ''' <summary>
    ''' Page_Load is the only place in this class that sets the host and loads the modules. The
    ''' forwarding members therefore work from the Load event onward.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The host must be set before the include modules are loaded, because each module copies
        ' this field as its host; set later, they would receive Nothing.
        Sytavex_Net_Host_Class_Object = Me
        ' The include modules have to exist before page setup runs, since almost every member of
        ' this class forwards to them.
        Sytavex_Net_InitIncludeFiles()
        ' Module page setup and all of this page's HTML output happen inside the Load event, after
        ' the modules exist.
        Sytavex_Net_Page_Init()
    End Sub
    '反馈表单(类别)列表: 各表单的字段数与已收反馈数, 链接到修改、字段、已收反馈与删除
    Public Sub Sytavex_Net_Page_Init()
        ' The modules' Page_Init calls run in load order and before the first Response.Write.
        ' Anything they write to the response therefore comes ahead of the page's own HTML.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The head gets its charset markup from _Inc_Const.Charsetutf8. The Shared Charsetutf8
        ' property further down returns this same value.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Feedback forms</title></head><body>")
        ' The top links and the opening table tag are written before the query runs. Even an empty
        ' list therefore shows the links and the header row.
        Response.Write("<p><a href=""FeedClassAdd.aspx"">Add form</a> | <a href=""FeedInfoList.aspx"">Received feedback</a></p><table border=""1"">")
        Response.Write("<tr><th>ID</th><th>Name</th><th>Order</th><th>Fields</th><th>Received</th><th></th></tr>")
        ' Each row counts its fields and its received feedback with two correlated subqueries
        ' keyed on ClassID = C.ID. count(*) over no matching rows gives 0, so a form with no
        ' fields still appears, with 0 in that column. Rows sort by OrderID, then ID. For example,
        ' forms (ID 5, OrderID 1), (ID 2, OrderID 1) and (ID 3, OrderID 0) are listed as 3, 2, 5.
        sql = "select ID,ClassName,OrderID,(select count(*) from Sytavex_FeedItem where ClassID=C.ID) as Items,(select count(*) from Sytavex_FeedBack where ClassID=C.ID) as Received from Sytavex_FeedClass C order by OrderID,ID"
        ' Conn here is the property further down, so this executes on ASPX_Conn.Conn, resolved
        ' late-bound at run time because Conn is typed Object.
        rs = Conn.Execute(sql)
        ' With no forms, EOF is true at once and the table holds only its header row.
        Do While Not rs.EOF
            ' The ID is kept in i so that one value fills the ID cell and all four links of the
            ' row.
            i = rs("ID")
            ' Only ClassName goes through Server.HtmlEncode, after appending "" turns the field
            ' value into a string. ID, OrderID and the two counts are written as the recordset
            ' returns them.
            Response.Write("<tr><td>" & i & "</td><td>" & Server.HtmlEncode(rs("ClassName") & "") & "</td><td>" & rs("OrderID") & "</td><td>" & rs("Items") & "</td><td>" & rs("Received") & "</td>")
            ' The Delete link writes its query separator as &amp;, so the markup holds an entity.
            ' The browser decodes it and requests FeedUpdate.aspx?Action=DelClass&ID= followed by
            ' the ID. Every link carries the same ID: as ID for edit and delete, and as CID for
            ' the field and feedback lists.
            Response.Write("<td><a href=""FeedClassEdit.aspx?ID=" & i & """>Edit</a> <a href=""FeedList.aspx?CID=" & i & """>Fields</a> <a href=""FeedInfoList.aspx?CID=" & i & """>Received</a> <a href=""FeedUpdate.aspx?Action=DelClass&amp;ID=" & i & """>Delete</a></td></tr>")
            ' Without MoveNext, the loop would never reach EOF and would write the first row
            ' forever.
            rs.MoveNext()
        Loop
        ' Only the recordset is closed here. The connection held by ASPX_Conn stays as it is.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub
    '定义子类变量
    Public ASPX_Conn                      As _Conn
    ''' <summary>
    ''' ASPX_Conn, this field and the next are Nothing until Sytavex_Net_InitIncludeFiles assigns
    ''' them. Sytavex_Net_UnloadIncludeFiles sets them back to Nothing.
    ''' </summary>
    Public ASPX_Admin_Admin               As _Admin_Admin
    Public ASPX_Admin_Function               As _Admin_Function
    '调用Conn变量
#Region "ASPX_Conn_Class"
    ''' <summary>
    ''' This and the other connection members read and write straight through to ASPX_Conn. Called
    ''' before InitIncludeFiles or after UnloadIncludeFiles, they throw because ASPX_Conn is
    ''' Nothing.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ' Setting ConnStr only stores the value on ASPX_Conn. This wrapper does nothing else
            ' with it.
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    ''' <summary>
    ''' DB is a separate value from Conn on ASPX_Conn. Page_Init uses only Conn.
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
    ''' CloseConn and CloseRs act on the objects held by ASPX_Conn, the same ones Conn and DB expose
    ''' here.
    ''' </summary>
    Public Function CloseConn()
        ' CloseConn declares no return type, so it returns an Object: whatever ASPX_Conn.CloseConn
        ' gives back.
        CloseConn = ASPX_Conn.CloseConn
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
    End Function
#End Region
#Region "ASPX_Inc_Const_en"
    ''' <summary>
    ''' These Shared properties read module-level values and need no instance. They work even before
    ''' Page_Load has built the include modules.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            CE_Conn = _Inc_Const.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS() As Object
        Get
            CE_RS = _Inc_Const.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            CE_FSO = _Inc_Const.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            CE_HTTP = _Inc_Const.CE_HTTP
        End Get
    End Property
#End Region
#Region "ASPX_Inc_Const"
    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            ' Page_Init reads _Inc_Const.Charsetutf8 directly, so this property and the page head
            ' carry the same text.
            Charsetutf8 = _Inc_Const.Charsetutf8
        End Get
    End Property
#End Region
#Region "ASPX_Inc_MD5"
    ''' <summary>
    ''' These are fixed numbers, not copies of the MD5 module's own values, so they do not follow
    ''' any change made there.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    ''' <summary>
    ''' This equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 * 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' This is a Shared read of _Inc_Const. The settable sBASE_64_CHARACTERS further down comes
    ''' from the Base64 module instance, so the two are separate values.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            BASE_64_CHARACTERS = _Inc_Const.BASE_64_CHARACTERS
        End Get
    End Property
#End Region
#Region "ASPX_Inc_Function"
    ''' <summary>
    ''' These wrappers pass their arguments ByRef straight through, so if the helper reassigns a
    ''' parameter, the caller's variable changes too.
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
    ''' <summary>
    ''' The MD5 round steps are reached through the MD5 object held by ASPX_Admin_Function, so they
    ''' work on that shared instance, not on a copy.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' md5_FF and the other three round steps are Subs that return nothing. Their result
        ' reaches the caller only through these ByRef parameters. For example, a new value the
        ' helper stores in a comes back in whatever variable the caller passed as a.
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
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree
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
    ''' RD and Path take their argument ByVal, so the caller's variable cannot be reassigned through
    ''' these two wrappers.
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

#End Region
#Region "ASPX_Inc_MD5"
    ''' <summary>
    ''' These calls go through two references, ASPX_Admin_Function and then its ASPX_Inc_MD5. If
    ''' either is Nothing, the call throws a NullReferenceException.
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
    ''' MD5 passes the message and stype unchanged. The hash is computed on the shared ASPX_Inc_MD5
    ''' instance, whose m_lOnBits and m_l2Power can be replaced through the properties further down.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
#End Region
#Region "ASPX_Inc_Function"
    ''' <summary>
    ''' This group takes its arguments ByVal, so unlike the wrappers above, none of them can change
    ''' the caller's variables.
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
    ''' From DiffDay onward these wrappers take ByRef again. Unlike the eight just above, the helper
    ''' can reassign the caller's variable.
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
#End Region
#Region "ASPX_Inc_NoHack"
    ''' <summary>
    ''' These properties read and write the fields of the NoHack object inside ASPX_Admin_Function.
    ''' A value set here is seen by every other user of that instance.
    ''' </summary>
    Public Property server_v1()
        Get
            ' These properties have no As clause, so they are Object. Any value can be stored and
            ' is passed on unchanged.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
#End Region
#Region "ASPX_Inc_Base64"
    ''' <summary>
    ''' The setter replaces the character table on the Base64 instance that Base64Encode and
    ''' Base64Decode below are also called on.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property
#End Region
#Region "ASPX_Inc_ActiveX"
    ''' <summary>
    ''' InstalledObjects and o belong to ASPX_Admin_Function itself, not to one of its inner
    ''' modules.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.o = Value
        End Set
    End Property
    ''' <summary>
    ''' The setter replaces m_lOnBits on the MD5 instance that the shift and MD5 functions here are
    ''' also called on.
    ''' </summary>
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
#End Region
#Region "ASPX_Inc_Base64"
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
    ''' <summary>
    ''' Of this group, only strAnsi2Unicode takes its argument ByRef, so it alone can reassign the
    ''' caller's variable. The four above take ByVal.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
#End Region
End Class
