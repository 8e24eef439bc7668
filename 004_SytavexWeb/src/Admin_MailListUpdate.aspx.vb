' Handles one admin form post that saves mail-list data. Page_Load makes this page the host
' object, builds the connection, admin and function helpers, and then runs Sytavex_Net_Page_Init.
' That routine reads Action, ID and form fields, picks one SQL statement and collects its
' parameters, runs any pre-check query, executes the statement through an ADODB.Command, and
' answers with ReturnMsgBox. Nearly every other member forwards to one of the helpers, so they
' share the helpers' state and work only between init and unload. Init must run after the host
' object is set, because each helper is handed that object before its own init.
Imports System.Web
Imports System.Web.UI
Partial Public Class _Admin_MailListUpdate
    Inherits Page
    ''' <summary>
    ''' These fields have no declared type, so each is Object and calls on it are late-bound.
    ''' Sytavex_Net_Host_Class_Object is Nothing until Page_Load sets it to this page.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object,sql,rs,i,sql1,rs1,sql2,rs2
    Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName
    Public ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
    Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
    ''' <summary>
    ''' These stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every member below reads through
    ''' them, so none of those members may be used before that.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Builds the three helpers in a fixed order. Each one gets the host object before its own
    ''' Sytavex_Net_InitIncludeFiles is called, so Sytavex_Net_Host_Class_Object must already be set
    ''' (Page_Load does this first); otherwise every helper receives Nothing. Calling this again
    ''' replaces the helpers with new instances.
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
    ''' If this runs before Sytavex_Net_InitIncludeFiles, it throws a NullReferenceException on the
    ''' first line. After it runs, every pass-through property and method below also throws until
    ''' init runs again.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper is told to unload while its reference is still live, and only then is the
        ' reference cleared, so the pairs must stay in this order.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    ''' <summary>
    ''' Sytavex_Net_Page_Init uses this value as the ActiveConnection of every ADODB.Command it
    ''' builds, so it holds whatever ASPX_Conn set up during its own init.
    ''' </summary>
    Property Conn
        Get
            Return ASPX_Conn.Conn
        End Get
        Set (value)
            ASPX_Conn.Conn = value
        End Set
    End Property 
    Property ConnStr
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set (value)
            ASPX_Conn.ConnStr = value
        End Set
    End Property 
    Property DB
        Get
            Return ASPX_Conn.DB
        End Get
        Set (value)
            ASPX_Conn.DB = value
        End Set
    End Property 
    ''' <summary>
    ''' CloseConn and CloseRs return whatever the connection helper returns; their result is
    ''' late-bound Object like the other forwarders.
    ''' </summary>
    Function CloseConn()
        Return ASPX_Conn.CloseConn()
    End Function
    Function CloseRs()
        Return ASPX_Conn.CloseRs()
    End Function
    ''' <summary>
    ''' InstalledObjects and o live on the function helper, so a value set here is the same one that
    ''' helper's own code sees.
    ''' </summary>
    Property InstalledObjects
        Get
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set (value)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property 
    Property o
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set (value)
            ASPX_Admin_Function.o = value
        End Set
    End Property 
    ''' <summary>
    ''' These properties reach one level deeper, through the function helper's ASPX_Inc_MD5,
    ''' ASPX_Inc_NoHack or ASPX_Inc_Base64 members, so they also depend on that helper having
    ''' created those members during its init.
    ''' </summary>
    Property m_lOnBits
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property 
    Property m_l2Power
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property 
    Property server_v1
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property 
    Property server_v2
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property 
    Property CSB_NoSqlHack_AllStr
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property 
    Property CSB_NoSqlHack_Str
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property 
    Property CSB_NoSqlHack_ComeUrlGet
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property 
    Property CSB_NoSqlHack_ComeUrlPost
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property 
    Property CSB_NoSqlHack_Get
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property 
    Property CSB_NoSqlHack_Post
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property 
    Property CSB_NoSqlHack_i
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property 
    Property sBASE_64_CHARACTERS
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set (value)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property 
    ''' <summary>
    ''' The forwarding methods take ByRef arguments and pass them straight on. If the helper's
    ''' parameter is also ByRef, any assignment it makes reaches the caller's variable. A literal
    ''' argument, such as the messages in Sytavex_Net_Page_Init, is passed as a temporary, so it is
    ''' unaffected.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message,gourl)
    End Sub
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub
    Public Sub ReturnHtmlInfo(ByRef title,ByRef info,ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
    End Sub
    Public Sub ReturnHtmlInfo2(ByRef title,ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
    End Sub
    Public Sub ReturnErrMessage(ByRef title,ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title,info)
    End Sub
    ''' <summary>
    ''' The md5_ procedures pass all seven arguments by reference to the function helper's
    ''' ASPX_Inc_MD5 member and return nothing, so any result they produce can only come back
    ''' through those arguments.
    ''' </summary>
    Public Sub md5_FF(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_GG(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_HH(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_II(ByRef a,ByRef b,ByRef c,ByRef d,ByRef x,ByRef s,ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub
    Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function
    Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Function ReadText(ByRef Fileurl,ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl,Charset)
    End Function
    Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function
    Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function
    Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function
    Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function
    Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function
    Function FormatDate(ByRef sTime,ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function
    Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
    End Function
    Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function
    Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function
    Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
    End Function
    Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
    End Function
    Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function
    Function CopyFiles(ByRef TempSource,ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
    End Function
    Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function
    Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function
    Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function
    ''' <summary>
    ''' RD and Path take sPath ByVal, unlike most neighbours, so the helper cannot change the
    ''' caller's variable through them.
    ''' </summary>
    Function RD(sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Function Path(sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Function bc(ByRef t,ByRef s)
        Return ASPX_Admin_Function.bc(t,s)
    End Function
    Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
    End Function
    Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Function ReadFile(ByRef filePath,ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath,CharSet)
    End Function
    Function showcount(ByRef datatable,ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable,wherestr)
    End Function
    Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
    End Function
    Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Function CheckShowTimes(ByRef TheChar,ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
    End Function
    Function CopyFolders(ByRef fromfile,ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile,tofile)
    End Function
    Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Function LShift(ByRef lValue,ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
    End Function
    Function RShift(ByRef lValue,ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
    End Function
    Function RotateLeft(ByRef lValue,ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
    End Function
    Function AddUnsigned(ByRef lX,ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
    End Function
    Function md5_F(ByRef x,ByRef y,ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
    End Function
    Function md5_G(ByRef x,ByRef y,ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
    End Function
    Function md5_H(ByRef x,ByRef y,ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
    End Function
    Function md5_I(ByRef x,ByRef y,ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
    End Function
    Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Function MD5(ByRef sMessage,ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function
    ''' <summary>
    ''' This forwarder and the other ASPX_Inc_Function ones that take no ByRef marker pass their
    ''' arguments ByVal, so the caller's variables are never changed through them.
    ''' </summary>
    Function InStrCheck(cValue,iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
    End Function
    Function CheckRadio(sValue,cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
    End Function
    Function MCheckRadio(sValue,cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
    End Function
    Function CheckSelect(sValue,cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
    End Function
    Function CheckNull(sValue,cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
    End Function
    Function CheckIsNo(sValue,isValue,noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
    End Function
    Function CheckIsValue(cValue,tValue,isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
    End Function
    Function TitleSignIcon(tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function
    Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function
    Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
    End Function
    Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function
    Function FilterBadWord(ByRef c,ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function
    Function StopBadWord(ByRef c,ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function
    Function StopReg(ByRef c,ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function
    Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
    End Function
    Function Base64Encode(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Function Base64Decode(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Function strUnicodeLen(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Function strUnicode2Ansi(asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
    ''' <summary>
    ''' These Shared ReadOnly properties need no instance and no init, so they can be read even when
    ''' the helpers are Nothing.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP
        Get
            Return ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8
        Get
            Return ""
        End Get
    End Property
    ''' <summary>
    ''' The word-size constants agree with each other: BYTES_TO_A_WORD 4 times BITS_TO_A_BYTE 8
    ''' gives BITS_TO_A_WORD 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get
            Return 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get
            Return 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD
        Get
            Return 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS
        Get
            Return ""
        End Get
    End Property
    '保存邮件列表: Action=AddClass/EditClass(名称不能为空)/DelClass(类别下还有地址时不删), Add(地址须像 E-mail, 同类别不重复)/Del; ID 为记录号
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page init runs before any request data is read, so Conn is ready for the
        ' commands built below.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Appending "" turns a missing query or form value from Nothing into an empty string. A
        ' request with no Action therefore reaches Case Else, and a missing Email becomes ""
        ' before Trim.
        Dim Action = Request.QueryString("Action") & "", Email = Trim(Request.Form("Email") & ""), cmd
        ' values holds the statement's parameters in the order of its question marks. gourl is the
        ' redirect target and stays MailListClass.aspx for the three class actions.
        Dim values As New List(Of Object), gourl = "MailListClass.aspx"
        ' Val reads leading digits and gives 0 when there are none; for example, ID=12 gives 12
        ' and ID=abc gives 0. The result is stored in the shared Object field i and is used by
        ' DelClass and by the final WHERE ID=? binding.
        i = Val(Request.QueryString("ID"))
        Select Case Action
            Case "AddClass", "EditClass"
                ' Trim makes a name made only of spaces count as empty, so that name gets the same
                ' message as a missing one.
                If Trim(Request.Form("ClassName")) = "" Then ReturnMsgBox("The class name must not be empty.", "")
                sql = IIf(Action = "AddClass", "insert into Sytavex_MailListClass (ClassName,OrderID) values (?,?)", "update Sytavex_MailListClass set ClassName=?,OrderID=? where ID=?")
                values.Add(Trim(Request.Form("ClassName")))
                ' Val turns a non-numeric OrderID into 0; for example, "3rd" gives 3.
                values.Add(Val(Request.Form("OrderID")))
            Case "DelClass"
                ' The count check uses its own command, bound with ADO type 3 (adInteger),
                ' direction 1 (input) and size 4, so ID is sent as a number here.
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                cmd.CommandText = "select count(*) from Sytavex_MailList where ClassID=?"
                cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
                rs1 = cmd.Execute()
                ' rs1(0) is the single count column. A class with 2 addresses gives 2 > 0 and gets
                ' the refusal, while an empty class gives 0 and goes on to the delete.
                If rs1(0) > 0 Then ReturnMsgBox("This class still holds addresses; delete them first.", "MailListClass.aspx")
                ' The recordset is closed before rs1 or the connection is used again for the main
                ' command.
                rs1.Close()
                sql = "delete from Sytavex_MailListClass where ID=?"
            Case "Add"
                If Not Email Like "*?@?*.?*" Then ReturnMsgBox("Please enter a valid e-mail address.", "")
                cmd = CreateObject("ADODB.Command")
                cmd.ActiveConnection = Conn
                ' An address is a duplicate only within the same class, because the query matches
                ' both Email and ClassID; the same address can still be added to another class.
                cmd.CommandText = "select ID from Sytavex_MailList where Email=? and ClassID=?"
                ' Type 202 (adVarWChar) with size 255 carries the trimmed address, and the class
                ' id goes in as type 3 with the same Val conversion used for the insert.
                cmd.Parameters.Append(cmd.CreateParameter("email", 202, 1, 255, Email))
                cmd.Parameters.Append(cmd.CreateParameter("cid", 3, 1, 4, Val(Request.Form("ClassID"))))
                rs1 = cmd.Execute()
                ' Any row at all means the pair already exists, so the test is for a row rather
                ' than for a count.
                If Not rs1.EOF Then ReturnMsgBox("This address is already on the list.", "")
                rs1.Close()
                ' AddTime comes from the database's Now() inside the SQL, so only Email, ClassID
                ' and IP are bound, in that order.
                sql = "insert into Sytavex_MailList (Email,ClassID,IP,AddTime) values (?,?,?,Now())"
                values.Add(Email)
                values.Add(Val(Request.Form("ClassID")))
                ' REMOTE_ADDR is the client address as the web server sees it; & "" keeps it a
                ' string even when the variable is absent.
                values.Add(Request.ServerVariables("REMOTE_ADDR") & "")
                ' For ClassID "5" this gives MailList.aspx?CID=5, sending the user back to the
                ' list for that class; a non-numeric ClassID gives CID=0.
                gourl = "MailList.aspx?CID=" & Val(Request.Form("ClassID"))
            Case "Del"
                sql = "delete from Sytavex_MailList where ID=?"
                gourl = "MailList.aspx"
            Case Else
                ' Any Action other than the five named above lands here, including an empty one.
                ReturnMsgBox("Unknown action.", "MailList.aspx")
        End Select
        ' EditClass, DelClass and Del each end in WHERE ID=?, so i is appended last to match. For
        ' example, EditClass with ClassName " News ", OrderID "3" and ID 7 binds "News", 3 and 7
        ' to ClassName, OrderID and ID. Add and AddClass have no ID placeholder, so nothing is
        ' appended for them.
        If Action <> "Add" And Action <> "AddClass" Then values.Add(i)
        ' A fresh command is built so that the pre-check's parameters are not carried over.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = sql
        ' ADO fills question marks by position in the order parameters are appended, so the order
        ' of values decides which column gets which value. Every value goes in as type 200
        ' (adVarChar), input, size 255.
        For Each value In values
            cmd.Parameters.Append(cmd.CreateParameter("v", 200, 1, 255, value))
        Next
        cmd.Execute()
        ' The reply goes to gourl: MailListClass.aspx for class actions, MailList.aspx for Del,
        ' and MailList.aspx?CID=n for Add.
        ReturnMsgBox("Saved.", gourl)
    End Sub
    ''' <summary>
    ''' The order matters: the host object must be Me before init copies it into the helpers, and
    ''' init must finish before Sytavex_Net_Page_Init reads Conn and calls ReturnMsgBox through
    ''' them.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub
End Class
