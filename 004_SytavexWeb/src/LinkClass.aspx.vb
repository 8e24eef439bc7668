' Renders an admin page that lists the link classes in the Sytavex_LinkClass table as one edit
' form per row, followed by a form for adding a class, with every form posting to LinkUpdate.aspx.
' Page_Load stores the page in the host field and creates the connection, admin and function
' modules, passing that host to each. It then runs each module's page init before writing the
' HTML. The rest of the class forwards untyped properties and methods to ASPX_Conn,
' ASPX_Admin_Function or modules nested inside it, so none of them works until the modules exist.
Imports System.Web.UI
Partial Public Class _Admin_LinkClass
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' The fields are declared without a type, so each is an Object and every call made through
    ''' them is late-bound. Page_Load sets Sytavex_Net_Host_Class_Object to the page itself, and
    ''' Sytavex_Net_InitIncludeFiles copies it into each module.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Sytavex_Net_Page_Init puts the query text in sql and the result of Conn.Execute in rs, which
    ''' it then walks with EOF, MoveNext and Close.
    ''' </summary>
    Public sql
    Public rs
    Public iii
    ''' <summary>
    ''' Holds the ID of the record currently being written, so that one value appears in the cell,
    ''' the edit action, the Links anchor and the Delete anchor of that row.
    ''' </summary>
    Public i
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
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState
    ''' <summary>
    ''' These three module fields are Nothing until Sytavex_Net_InitIncludeFiles runs, and Nothing
    ''' again after Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    Sub Sytavex_Net_InitIncludeFiles()
        ' Each module is created, given the host and then initialised before the next one is
        ' created, in the fixed order connection, admin, function. The unload routine and the page
        ' init follow the same order.
        ASPX_Conn = New _Conn()
        ' The host is assigned before the module's own Sytavex_Net_InitIncludeFiles call, so
        ' during that call the module already holds this page rather than Nothing.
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
    ''' Dereferences every module without a Nothing check, so this must run only after
    ''' Sytavex_Net_InitIncludeFiles, and at most once. A second call throws NullReferenceException
    ''' because the first one left the fields set to Nothing. Each module is unloaded before its
    ''' reference is dropped, in the same order as init.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    
    '友情链接类别: 每个类别一个修改表单, 末尾为添加表单; 提交到 LinkUpdate.aspx
    Sub Sytavex_Net_Page_Init()
        ' The module page inits run before any Response.Write, so anything they write or set up
        ' comes ahead of the page's own HTML. Each call dereferences a module field, so
        ' Sytavex_Net_InitIncludeFiles must already have run.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' The charset markup comes from the _Inc_Const class and goes into the head before the
        ' title.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Link classes</title></head><body>")
        Response.Write("<p><a href=""LinkList.aspx"">Links</a></p><table border=""1""><tr><th>ID</th><th>Name</th><th>Order</th><th></th></tr>")
        ' Rows are sorted by OrderID first and then by ID, which gives classes with equal OrderID
        ' a stable order. For example, IDs 7 and 3 that both have OrderID 0 are listed as 3 and
        ' then 7.
        sql = "select ID,ClassName,OrderID from Sytavex_LinkClass order by OrderID,ID"
        ' Conn is the forwarding property below, so this reads ASPX_Conn.Conn and calls Execute on
        ' it late-bound. The object returned must offer EOF, an indexer by column name, MoveNext
        ' and Close.
        rs = Conn.Execute(sql)
        ' When the table has no rows, EOF is true at once and the loop body never runs. The page
        ' then shows only the header row, followed by the add form.
        Do While Not rs.EOF
            i = rs("ID")
            ' The &amp; is the HTML-escaped ampersand inside the attribute, so the browser posts
            ' to LinkUpdate.aspx with both Action=EditClass and ID set. For ID 5 the action is
            ' LinkUpdate.aspx?Action=EditClass&ID=5.
            Response.Write("<tr><form method=""post"" action=""LinkUpdate.aspx?Action=EditClass&amp;ID=" & i & """><td>" & i & "</td>")
            ' ClassName is concatenated with an empty string so that Server.HtmlEncode receives a
            ' string value. The encoded text is placed inside a quoted value attribute. OrderID is
            ' written into its input as it comes from the record.
            Response.Write("<td><input type=""text"" name=""ClassName"" value=""" & Server.HtmlEncode(rs("ClassName") & "") & """ /></td><td><input type=""text"" name=""OrderID"" value=""" & rs("OrderID") & """ size=""4"" /></td>")
            ' Each row has three actions. Save submits this row's form, Links opens LinkList.aspx
            ' filtered by CID set to the class ID, and Delete is a plain link that requests
            ' LinkUpdate.aspx with Action=DelClass.
            Response.Write("<td><input type=""submit"" value=""Save"" /> <a href=""LinkList.aspx?CID=" & i & """>Links</a> <a href=""LinkUpdate.aspx?Action=DelClass&amp;ID=" & i & """>Delete</a></td></form></tr>")
            ' Without MoveNext, EOF never becomes true and the loop repeats the same row forever.
            rs.MoveNext()
        Loop
        ' The record set is closed only after the loop has finished, so an exception raised while
        ' writing a row skips this line.
        rs.Close()
        ' The add form posts with Action=AddClass and no ID. The OrderID field starts at 0, so a
        ' new class sorts with the others that have OrderID 0 and then by its ID.
        Response.Write("</table><form method=""post"" action=""LinkUpdate.aspx?Action=AddClass""><p>New class: <input type=""text"" name=""ClassName"" /> Order: <input type=""text"" name=""OrderID"" value=""0"" size=""4"" />")
        Response.Write(" <input type=""submit"" value=""Add class"" /></p></form></body></html>")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' This must be set before Sytavex_Net_InitIncludeFiles runs, because that routine copies
        ' this field into each module as it creates it. If it is moved after the call, every
        ' module receives Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
  
        ' The order matters: Sytavex_Net_Page_Init calls into all three module fields, so calling
        ' it before Sytavex_Net_InitIncludeFiles throws NullReferenceException.
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' The connection members forward to the connection module. Reading or writing them before
    ''' Sytavex_Net_InitIncludeFiles has run throws NullReferenceException, since ASPX_Conn is still
    ''' Nothing. They are untyped, so values travel as Object and the calls into the module are
    ''' late-bound.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    ''' <summary>
    ''' Forwards to the connection module in the same way as Conn, with the same requirement that
    ''' ASPX_Conn has been created.
    ''' </summary>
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
    ''' Returns whatever ASPX_Conn.CloseConn returns, as an Object. CloseRs below works the same
    ''' way.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    '-----------------------------------------------------类常量开始--------------------------------------------------------
    Public Shared ReadOnly Property CE_Conn()
        Get
            ' These class constants are Shared, so they can be read without a page instance and do
            ' not depend on the modules having been created. Each value comes from
            ' Sytavex_Net_Const with a fixed numeric argument.
            CE_Conn = Sytavex_Net_Const(445764)
        End Get
    End Property
    '/*recordset*/
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = Sytavex_Net_Const(445800)
        End Get
    End Property
    '/*fso*/
    Public Shared ReadOnly Property CE_FSO()
        Get
            CE_FSO = Sytavex_Net_Const(445834)
        End Get
    End Property
    '/*xmlhttp*/
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = Sytavex_Net_Const(445890)
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = Sytavex_Net_Const(445928)
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' These three sizes fit together: 8 bits times 4 bytes gives the 32 in BITS_TO_A_WORD.
            ' A change to one of them has to keep that product.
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
    '/*base64*/
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' Like the constants above, this value comes from Sytavex_Net_Const. It is separate
            ' from the instance property sBASE_64_CHARACTERS, which forwards to the Base64 module.
            BASE_64_CHARACTERS = Sytavex_Net_Const(446070)

        End Get
    End Property
    '-----------------------------------------------------函数库展开开始----------------------------------------------------    
    Public Property InstalledObjects() '扩展函数
        Get
            ' From here on, each member forwards to ASPX_Admin_Function, so it throws
            ' NullReferenceException until Sytavex_Net_InitIncludeFiles has set that field.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o() '扩展函数
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits()
        Get
            ' This reaches through ASPX_Admin_Function into its ASPX_Inc_MD5 member, so both must
            ' be non-Nothing. m_l2Power and the MD5 helpers further down depend on both in the
            ' same way.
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
    '/*NOHACK*/
    Public Property server_v1()
        Get
            ' These properties read and write fields of the NoHack module held by
            ' ASPX_Admin_Function, so a value set through this page changes that module's state
            ' directly.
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
    '/*Base64*/
    Public Property sBASE_64_CHARACTERS()
        Get
            ' This reads and writes the field held by the function module's Base64 object, unlike
            ' the Shared BASE_64_CHARACTERS constant above.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    ''' <summary>
    ''' The parameters are ByRef, so the caller's variables are passed on to ASPX_Admin_Function.
    ''' Whether they are changed depends on that module's own declarations.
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
    ''' These are Subs with seven ByRef arguments. Any value the MD5 module writes back, such as a
    ''' new value for a, lands in the caller's variable, because this wrapper returns no value of
    ''' its own.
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
    ''' Unlike most wrappers here, RD and Path take sPath ByVal, so the caller's variable cannot be
    ''' changed through them.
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
    '/*md5*/
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The MD5 helper functions return the nested module's result as an Object and keep its
        ' ByRef parameters.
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
    '/*Inc_Function*/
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
    '/*Inc_Base64*/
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
    ''' strAnsi2Unicode is the only Base64 wrapper that takes its argument ByRef, so the caller's
    ''' variable is passed through to the module.
    ''' </summary>
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
End Class
