' Builds an admin page that mails one message to stored members: a plain request renders a form,
' and posting that form back with Action=Send does the mailing. Page_Load stores the page as the
' host object, creates the connection and admin helper modules, and only then runs
' Sytavex_Net_Page_Init, which needs both modules to exist. The send path reads member rows
' through an ADO command, calls SendMyMail once per row, and writes a count plus an encoded list
' of rows that were not sent. Most of the class forwards properties and functions to the two
' modules, or to helpers nested in the admin module, so the page and its modules share one
' connection and one set of helper state.
Partial Public Class _Admin_MemberMail
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Load sets this to Me. Sytavex_Net_InitIncludeFiles copies it into each module, so it
    ''' must be set before that call.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object
    ''' <summary>
    ''' Declared without a type, so these are late-bound Object fields. Sytavex_Net_Page_Init reuses
    ''' rsc and sqlc for both the member query and the level query.
    ''' </summary>
    Public rsc, sqlc, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
    Public SqlLocalName, SqlDatabaseName, SqlUsername,SqlPassword
    
	''' <summary>
	''' Both module references stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding
	''' member below dereferences them, so any use before then throws a NullReferenceException.
	''' </summary>
	Public ASPX_Conn As _Conn
    Public ASPX_Admin_Function AS _Admin_Function

    ''' <summary>
    ''' Each module receives the host object before its own InitIncludeFiles runs, so its setup can
    ''' already reach back to this page. The connection module is created first, and the admin
    ''' module second.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()        
        ASPX_Conn = New _Conn()
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object        
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function = New _Admin_Function()
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub

    ''' <summary>
    ''' Calls each module's own unload and then drops the reference. After this, every forwarding
    ''' member throws until Sytavex_Net_InitIncludeFiles runs again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub

    '给会员发邮件: LevelID 为 0 时发给全部会员, 否则只发给该级别的会员(每人一封, 没有 E-mail 的跳过); Action=Send 发送
    Public Sub Sytavex_Net_Page_Init()
        ' Both modules run their page-level setup before anything is written, so the connection
        ' behind the Conn property is set up by the module before the page writes output or
        ' queries members.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Mail to members</title></head><body>")
        If Request.QueryString("Action") = "Send" Then
            ' Val of an empty or missing field gives 0, and it reads only leading digits, so "3x"
            ' gives 3. Subject is trimmed before use, but Content is kept exactly as posted.
            Dim Subject = Trim(Request.Form("Subject") & ""), Content = Request.Form("Content") & "", LevelID = Val(Request.Form("LevelID") & "")
            ' Only the trimmed Content is tested here, so a text of only spaces counts as empty. A
            ' text with leading spaces passes and is sent with those spaces.
            If Subject = "" Or Trim(Content) = "" Then ReturnMsgBox("The subject and the text must not be empty.", "")
            ' The sent count starts at 0, and failed collects one HTML list item per row whose
            ' send did not return a Boolean.
            Dim cmd = CreateObject("ADODB.Command"), sent = 0, failed = ""
            cmd.ActiveConnection = Conn
            ' In SQL, a NULL Email compares as unknown against '', so rows with NULL or empty
            ' addresses are both left out.
            sqlc = "select UserName,Email from Sytavex_Member where Email<>''"
            ' Any value of 0 or below, negative ones included, leaves the level filter off and
            ' selects every row with an address.
            If LevelID > 0 Then
                sqlc = sqlc & " and LevelID=?"
                ' In ADO, type 3 is adInteger and direction 1 is adParamInput, with a size of 4
                ' bytes. The value binds to the single ? placeholder by position, so the level
                ' never becomes part of the SQL text.
                cmd.Parameters.Append(cmd.CreateParameter("level", 3, 1, 4, LevelID))
            End If
            ' ORDER BY is appended after the optional filter, so the clause order stays WHERE,
            ' then AND, then ORDER BY. Rows are mailed in ascending ID order.
            cmd.CommandText = sqlc & " order by ID"
            rsc = cmd.Execute()
            Do While Not rsc.EOF
                ' The sender argument is an empty string, and each recipient gets a separate call
                ' with the same subject and text.
                Dim result = SendMyMail("", CStr(rsc("Email")), Subject, Content)
                ' Any Boolean result counts as sent, whatever its value. Any other result is taken
                ' as error text and stored with the user name, HTML-encoded so that names or
                ' messages cannot inject markup.
                If TypeOf result Is Boolean Then sent = sent + 1 Else failed = failed & "<li>" & Server.HtmlEncode(rsc("UserName") & ": " & result) & "</li>"
                rsc.MoveNext()
            Loop
            rsc.Close()
            ' IIf shows the "Not sent" block only when failed is non-empty. For example, four rows
            ' with one non-Boolean result print "Mail sent to 3 member(s)." followed by a one-item
            ' list.
            Response.Write("<p>Mail sent to " & sent & " member(s).</p>" & IIf(failed = "", "", "<p>Not sent:</p><ul>" & failed & "</ul>"))
            Response.Write("<p><a href=""MemberMail.aspx"">Back</a></p></body></html>")
            ' Leaving here stops the form below from being written after a send.
            Exit Sub
        End If
        ' The value 0 on the first option is the LevelID that later skips the level filter.
        Response.Write("<form method=""post"" action=""MemberMail.aspx?Action=Send""><p>To: <select name=""LevelID""><option value=""0"">All members</option>")
        ' The level list is sorted by Orders and then ID. The SQL is fixed text, so a direct
        ' Execute without parameters is used.
        sqlc = "select ID,LevelName from Sytavex_MemberLevel order by Orders,ID"
        rsc = Conn.Execute(sqlc)
        Do While Not rsc.EOF
            ' Only the name is HTML-encoded. The numeric ID becomes the option value that is
            ' posted back and parsed by Val.
            Response.Write("<option value=""" & rsc("ID") & """>" & Server.HtmlEncode(rsc("LevelName") & "") & "</option>")
            rsc.MoveNext()
        Loop
        rsc.Close()
        Response.Write("</select></p><p>Subject: <input type=""text"" name=""Subject"" size=""50"" /></p>")
        Response.Write("<p><textarea name=""Content"" rows=""10"" cols=""70""></textarea></p><p><input type=""submit"" value=""Send"" /></p></form></body></html>")
    End Sub

    ''' <summary>
    ''' The order matters. The host object must exist before the modules copy it, and Page_Init
    ''' dereferences the modules, so it must run after InitIncludeFiles.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
    
    #Region "Sytavex_Net_Host_Class_Vars"
    
    ''' <summary>
    ''' The send path's cmd.ActiveConnection reads through here, so it gets whatever connection
    ''' object ASPX_Conn currently holds.
    ''' </summary>
    Public Property [Conn] As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set (ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    
    Public Property [ConnStr] As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set (ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    
    Public Property [DB] As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set (ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property
    
    Public Function CloseConn() As Object
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    
    Public Function CloseRs() As Object
        CloseRs = ASPX_Conn.CloseRs()
    End Function
    
    ''' <summary>
    ''' These shared constants need no instance and touch no module, so they can be read even before
    ''' Sytavex_Net_InitIncludeFiles runs.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            Return 4
        End Get
    End Property
    ''' <summary>
    ''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD, that is 8 × 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS As Object
        Get
            Return ""
        End Get
    End Property
    
    Public Property [InstalledObjects] As Object
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    
    Public Property [o] As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    
    ''' <summary>
    ''' This member goes two levels deep, through ASPX_Admin_Function.ASPX_Inc_MD5. The MD5
    ''' functions forwarded below use the same nested object, so a value set here is the one they
    ''' see.
    ''' </summary>
    Public Property [m_lOnBits] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    
    Public Property [m_l2Power] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    
    ''' <summary>
    ''' The following properties reach into the nested ASPX_Inc_NoHack object. A write changes that
    ''' object's field, not a copy held on the page.
    ''' </summary>
    Public Property [server_v1] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    
    Public Property [server_v2] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_AllStr] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_Str] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_ComeUrlGet] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_ComeUrlPost] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_Get] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_Post] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    
    Public Property [CSB_NoSqlHack_i] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    
    ''' <summary>
    ''' Forwards to the nested Base64 helper that Base64Encode and Base64Decode below also call.
    ''' </summary>
    Public Property [sBASE_64_CHARACTERS] As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set (ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property
    
    ''' <summary>
    ''' Sytavex_Net_Page_Init calls this when the subject or text is empty. Arguments pass ByRef, so
    ''' the admin module could change variables the caller passes in; literals are passed as
    ''' temporary copies.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        
		Call ASPX_Admin_Function.ReturnMsgBox(message, gourl)
		
    End Sub
    
    Public Sub ReturnNoBox(ByRef gourl)
        
		Call ASPX_Admin_Function.ReturnNoBox(gourl)
		
    End Sub
    
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        
		Call ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
		
    End Sub
    
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        
		Call ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
		
    End Sub
    
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        
		Call ASPX_Admin_Function.ReturnErrMessage(title, info)
		
    End Sub
     
    ''' <summary>
    ''' The four round helpers pass all seven arguments ByRef, so any change the MD5 helper makes to
    ''' a through d reaches the caller's variables.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        
     	Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
        
    End Sub
    
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
      
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
		
    End Sub
    
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
      
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
		
    End Sub
    
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
      
        Call ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
		
    End Sub
    
    ''' <summary>
    ''' These domain checks return whatever the admin module returns; the page adds no logic of its
    ''' own.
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
    ''' RD and Path take the path ByVal, unlike most forwarders here, so the callee cannot change
    ''' the caller's variable.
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
    
    ''' <summary>
    ''' The member-mail loop depends on this value's type: a Boolean counts as sent, and anything
    ''' else is shown as that member's error text.
    ''' </summary>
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
    
    ''' <summary>
    ''' Passes the table name and where text unchanged to the admin module.
    ''' </summary>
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
    ''' The bit helpers from here through MD5 all go through the same ASPX_Inc_MD5 instance that
    ''' holds m_lOnBits and m_l2Power.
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
         ConvertToWordArray =  ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    
    Public Function WordToHex(ByRef lValue)
          WordToHex =  ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)     
    End Function
    
    Public Function MD5(ByRef sMessage, ByRef stype)
       MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    
    ''' <summary>
    ''' Parameters with no ByRef or ByVal modifier default to ByVal in VB.NET, so these helpers
    ''' receive copies of the caller's references.
    ''' </summary>
    Public Function InStrCheck(cValue, iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    
    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    
    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    
    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    
    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    
    Public Function CheckIsNo(sValue, isValue, noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    
    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function
    
    Public Function TitleSignIcon(tValue)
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
    
    ''' <summary>
    ''' The Base64 and Unicode/ANSI helpers forward to ASPX_Inc_Base64. Except for strAnsi2Unicode,
    ''' they take their argument ByVal by default.
    ''' </summary>
    Public Function Base64Encode(asContents)
        Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    
    Public Function Base64Decode(asContents)
        Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    
    Public Function strUnicodeLen(asContents)
        strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    
    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    
    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    
    #End Region
End Class
