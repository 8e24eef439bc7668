' Saves one administrator account for the admin area. Page_Load points the host field at the page
' and builds the _Conn, _Admin_Admin and _Admin_Function helpers. It then runs
' Sytavex_Net_Page_Init, which checks the posted name and password, rejects a name already used by
' another row, and inserts or updates Sytavex_Admin through positional ADODB parameters. When the
' edited account is the logged-in one, it also rewrites the admin cookie. The remaining members
' are thin properties and functions that forward to those helpers or to objects nested inside
' _Admin_Function, so page code can use flat names such as Conn, MD5 and ReturnMsgBox.
Partial Public Class _Admin_AdminUpdate
    Inherits System.Web.UI.Page


    ''' <summary>
    ''' Page_Load sets this to the page itself. The init routine then copies the reference into each
    ''' helper before that helper's own init call.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Untyped fields, so they are Object and late-bound. In this file sql holds the chosen insert
    ''' or update text, and i holds the numeric ID read from the query string.
    ''' </summary>
    Public sql, rs, i
    ''' <summary>
    ''' In this file rs1 receives the recordset from the name-clash query and is closed straight
    ''' after its EOF test.
    ''' </summary>
    Public sql1, rs1
    Public sql2, rs2
    Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName
    Public SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
    Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
    ''' <summary>
    ''' The three helpers exist only from Sytavex_Net_InitIncludeFiles until the unload routine sets
    ''' them to Nothing. Every forwarding member below reads one of these fields.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function


    ' /*
    ' Name:           加载引用文件
    ' Note:           请尽量不要改变过程名，同时确保在每个页面都有调用此过程。
    '*/
    Public Sub Sytavex_Net_InitIncludeFiles()
        '//引用文件组件
        ASPX_Conn = New _Conn
        ' Each helper receives the host before its own Sytavex_Net_InitIncludeFiles call. That call
        ' may therefore rely on the host being set.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles
        ' Each helper gets the same three steps: create, assign host, init. A helper added here
        ' needs all three, plus matching unload and release lines in the routine below.
        ASPX_Admin_Admin = New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles
    End Sub


    ' /*
    ' Name:           卸载引用文件
    ' Note:           请尽量不要改变过程名，同时确保在每个页面都有调用此过程。
    '*/
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        '//卸载引用文件
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
        ' Each helper is released only after its own unload call. Calling this routine twice, or
        ' before Sytavex_Net_InitIncludeFiles, hits a Nothing field and throws
        ' NullReferenceException.
        ASPX_Conn = Nothing
        ' Unloading follows the same order as creation: Conn, then Admin_Admin, then
        ' Admin_Function.
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles
        ASPX_Admin_Function = Nothing
    End Sub
    

    '保存管理员: Action=Add 添加, Action=Edit&ID= 修改(密码留空则不变);名称不能为空也不能重复
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper runs its own page-init step, in creation order, before any form value is
        ' read.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Trim means a name or password of only spaces counts as empty. Only the exact text "Add"
        ' selects an insert; any other Action, including none, takes the update path with i as the
        ' row ID.
        Dim Action = Request.QueryString("Action"), AdminName = Trim(Request.Form("AdminName")), PassWord = Trim(Request.Form("PassWord"))
        ' Val takes the leading number of the text and gives 0 when there is none. For example
        ' "12abc" gives 12 and a missing ID gives 0.
        i = Val(Request.QueryString("ID"))
        ' Or evaluates both sides without short-circuiting, which is harmless since both are plain
        ' comparisons. An edit may post an empty password, but an add may not.
        If AdminName = "" Or (Action = "Add" And PassWord = "") Then ReturnMsgBox("The name and the password must not be empty.", "")
        ' The ? placeholders are bound by position, in the order the parameters are appended, not
        ' by the names given to CreateParameter.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' On an edit, ID<>? leaves out the row being edited, so saving it under its current name
        ' is not a clash. On an add, i is usually 0 and the name is checked against the other
        ' rows.
        cmd.CommandText = "select ID from Sytavex_Admin where AdminName=? and ID<>?"
        ' In ADO, 202 is adVarWChar, 1 is adParamInput and 50 is the size. The next line's 3 is
        ' adInteger with size 4, so i is sent as an integer.
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, AdminName))
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        rs1 = cmd.Execute()
        ' Any row returned means a different administrator already uses this name.
        If Not rs1.EOF Then ReturnMsgBox("This administrator name is taken.", "")
        rs1.Close()
        ' The three statements share one parameter list built below: name always, the password
        ' hash only when a password was posted, and the ID only when editing. An add always has a
        ' password, because the earlier check rejected an empty one, so the insert gets both
        ' values.
        If Action = "Add" Then
            ' Now() sits inside the SQL text, so the database itself supplies AddTime.
            sql = "insert into Sytavex_Admin (AdminName,PassWord,AddTime) values (?,?,Now())"
        ElseIf PassWord = "" Then
            ' Example: an edit with ID=7 and an empty password binds (name, 7) to this
            ' two-placeholder statement and leaves the stored password as it was.
            sql = "update Sytavex_Admin set AdminName=? where ID=?"
        Else
            sql = "update Sytavex_Admin set AdminName=?,PassWord=? where ID=?"
        End If
        ' A fresh Command is built instead of reusing the first one, so the name and id parameters
        ' from the clash query do not carry over.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = sql
        cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, AdminName))
        ' The stored value is MD5(PassWord, 32) from the MD5 forward below. The cookie write
        ' further down uses the same call, so the stored and cookie values stay equal.
        If PassWord <> "" Then cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, MD5(PassWord, 32)))
        ' The ID goes last because every update text ends with where ID=?.
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        cmd.Execute()
        '改的是自己的账号时写回后台 Cookie, 登录状态检查比对的是它
        If Action <> "Add" And i = Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.sys_GuestCookieName, "UserID")) Then
            ' Copying the incoming cookie into the response first keeps its other subkeys. Only
            ' the values set on the next lines change.
            Response.Cookies.Set(Request.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName))
            Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("UserName") = AdminName
            ' IsAdmin is derived from the name followed by a comma, so it is rebuilt whenever the
            ' name may have changed.
            Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("IsAdmin") = Sytavex_Net_SysPara.Md5String_86(AdminName & ",")
            ' With no new password the cookie keeps its old hash, which still matches the
            ' unchanged stored value.
            If PassWord <> "" Then Response.Cookies(Sytavex_Net_SysPara.sys_GuestCookieName)("PassWord") = MD5(PassWord, 32)
        End If
        ' The success call passes AdminList.aspx as its target URL; the error calls above pass an
        ' empty one.
        ReturnMsgBox("Saved.", "AdminList.aspx")
    End Sub

    ''' <summary>
    ''' Every request runs the whole save path. There is no IsPostBack branch.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be assigned before Sytavex_Net_InitIncludeFiles runs, because that routine
        ' copies Sytavex_Net_Host_Class_Object into each helper. Reversing these two lines would
        ' hand every helper Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' This is the page's own method defined above, not the ASP.NET Init event. It runs only
        ' after all three helpers exist.
        Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' This property and the other Conn members only pass through to ASPX_Conn. They work only
    ''' between Sytavex_Net_InitIncludeFiles and Sytavex_Net_UnloadIncludeFiles.
    ''' </summary>
    Public Property Conn '数据库连接对象
        Get
            ' Both ADODB commands in Sytavex_Net_Page_Init bind to this object through
            ' ActiveConnection, so they use whatever connection _Conn holds.
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value)
            ASPX_Conn.DB = value
        End Set
    End Property


    ''' <summary>
    ''' Forwards to _Conn and returns whatever _Conn returns.
    ''' </summary>
    Public Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' Returns source text, not an object: the string spells out a CreateObject call. It is Shared
    ''' and touches no helper, so it works even before init.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            Return "CreateObject(""ADODB.Connection"")"
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            Return "CreateObject(""ADODB.Recordset"")"
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            Return "CreateObject(""Scripting.FileSystemObject"")"
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            Return "CreateObject(""Msxml2.ServerXMLHTTP"")"
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            ' The doubled quotes make the value Charset="utf-8", with literal quote marks around
            ' utf-8.
            Return "Charset=""utf-8"""
        End Get
    End Property


    '//md5验证
    '//BITS_TO_A_BYTE
    Public Shared ReadOnly Property BITS_TO_A_BYTE()
        Get
            ' 8 bits per byte and 4 bytes per word give the 32 bits per word below. The three
            ' values must stay consistent.
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD()
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            ' The 64 Base64 symbols in index order, followed by = as the padding character.
            Return "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
        End Get
    End Property


    Public Property InstalledObjects()
        Get
            ' Forwards to the _Admin_Function instance, so reads and writes share that helper's
            ' state.
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property

    Public Property o
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    'ASPX_Inc_MD5

    Public Property m_lOnBits
        Get
            ' Reaches two levels down, to the ASPX_Inc_MD5 object held inside _Admin_Function. It
            ' fails if either object is Nothing.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property


    Public Property m_l2Power
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    Public Property server_v1
        Get
            ' This property and the CSB_NoSqlHack properties below read and write fields of the
            ' ASPX_Inc_NoHack object inside _Admin_Function. Setting one through the page changes
            ' that helper's state directly.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    ' ASPX_Inc_Base64
    Public Property sBASE_64_CHARACTERS
        Get
            ' Separate from the Shared BASE_64_CHARACTERS above: this one lives on the Base64
            ' helper instance and can be replaced at run time.
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property


    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Sytavex_Net_Page_Init calls this for every outcome. The parameters are ByRef, so a
        ' string literal passed here goes through a temporary copy.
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
    ''' a, b, c and d are forwarded ByRef, so any change the MD5 helper makes to them reaches the
    ''' caller's variables.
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
        ' Forwards to _Admin_Function and returns its result unchanged.
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Public Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Public Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Public Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Public Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Public Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Public Function FormatDate(ByRef sTime, ByRef Types)
        ' Forwards both arguments by reference to _Admin_Function.FormatDate.
        Return ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function
    Public Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Public Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function
    Public Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Public Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Public Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' Unlike most forwards here, RD and Path have no modifier, so they take their argument ByVal,
    ''' the VB.NET default.
    ''' </summary>
    Public Function RD(sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' All four mail arguments are passed through by reference, unchanged.
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    Public Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' These bit helpers and the round functions below forward to the same ASPX_Inc_MD5
        ' instance as the md5_FF group.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    ''' <summary>
    ''' The only MD5 forward this file calls itself, with stype 32, for both the stored password and
    ''' the cookie value.
    ''' </summary>
    Public Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' The ASPX_Inc_Function forwards take ByVal parameters, so that helper cannot change the
        ' caller's variables.
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function TitleSignIcon(ByVal tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime)
        ' Forwards to ASPX_Inc_Function, like its neighbours; the lowercase return makes no
        ' difference in VB.
        return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    Public Function Base64Encode(ByVal asContents)
        ' Encode, decode and the two length and conversion helpers below take ByVal, so the
        ' caller's string stays untouched.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        ' Unlike the other Base64 forwards, this one takes its argument ByRef.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

End Class
