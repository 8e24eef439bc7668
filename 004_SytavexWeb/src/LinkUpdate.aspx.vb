' The page saves friendly-link records and link classes. Page_Load points the host field at the
' page, builds the connection, admin and helper modules, then runs Sytavex_Net_Page_Init. That
' method reads Action and ID from the query string and the form fields, fills an ordered list of
' values, runs one parameterised ADO command and reports the result through ReturnMsgBox. Nearly
' every other member forwards to one of the three modules or to a module nested inside the helper
' module. Instance forwarders need the modules to be built first, while shared ones read _Conn
' directly.
Partial Public Class _Admin_LinkUpdate
	Inherits System.Web.UI.Page
	''' <summary>
	''' The page passes itself to each include module through this field, so it must be set before
	''' Sytavex_Net_InitIncludeFiles runs. It is typed Object, so every call made through it is late
	''' bound.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object As Object
	''' <summary>
	''' These fields have no As clause, so they are Object. In Sytavex_Net_Page_Init, sql holds the
	''' command text chosen by Action, i holds the numeric record ID, and rs1 holds the link-count
	''' recordset of DelClass; the rest are not touched by this page's code.
	''' </summary>
	Public sql,rs,i,sql1,rs1,sql2,rs2
	''' <summary>
	''' The settings fields here and the login-check fields on the next line are neither read nor
	''' set anywhere in this page's own code.
	''' </summary>
	Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
	Public AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState
	''' <summary>
	''' These three module fields stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every
	''' forwarding member below throws NullReferenceException if it is used earlier.
	''' </summary>
	Public ASPX_Conn As _Conn 
	Public ASPX_Admin_Admin As _Admin_Admin 
	Public ASPX_Admin_Function As _Admin_Function 
	
	    ''' <summary>
	    ''' Builds the three include modules in a fixed order: connection, admin login, helpers.
	    ''' Each module receives the host object before its own Sytavex_Net_InitIncludeFiles call, so
	    ''' that setup can already reach this page.
	    ''' </summary>
	    Public Sub Sytavex_Net_InitIncludeFiles()
	     ASPX_Conn = New _Conn 
	     ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	     ASPX_Conn.Sytavex_Net_InitIncludeFiles
	     ASPX_Admin_Admin = New _Admin_Admin 
	     ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	     ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles
	     ASPX_Admin_Function = New _Admin_Function 
	     ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
	     ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles
	    End Sub
	    ''' <summary>
	    ''' Each module is unloaded before its field is cleared. Calling this before
	    ''' Sytavex_Net_InitIncludeFiles, or twice, fails on a Nothing field.
	    ''' </summary>
	    Public Sub Sytavex_Net_UnloadIncludeFiles()
	     ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
	     ASPX_Conn = Nothing
	     ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles
	     ASPX_Admin_Admin = Nothing
	     ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles
	     ASPX_Admin_Function = Nothing
	    End Sub
	
	
	'保存友情链接与类别: Action=AddClass/EditClass/DelClass(类别下还有链接时不删), Add/Edit(名称与地址不能为空)/Del, ID 为记录号
	Public Sub Sytavex_Net_Page_Init()
		' The modules' own Page_Init steps run in the same order they were built and before any
		' request data is read, so whatever the connection module prepares there is in place
		' before Conn is used below.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' Appending "" turns a missing Action into an empty string, which falls to Case Else. cmd
		' is an untyped Object that later holds late-bound ADODB.Command instances.
		Dim Action = Request.QueryString("Action") & "", cmd
		' Val reads the leading number of ID, so "12" and "12abc" both give 12, and a missing or
		' non-numeric ID gives 0. DelClass uses this i as its ClassID count filter, and every
		' action except Add and AddClass takes it as the trailing ID parameter.
		i = Val(Request.QueryString("ID"))
		' values collects the ? parameters in placeholder order. gourl starts at LinkList.aspx,
		' which Del keeps, while the class branches and Add/Edit replace it.
		Dim values As New List(Of Object), gourl = "LinkList.aspx"
		Select Case Action
			Case "AddClass", "EditClass"
				' Only the trimmed class name is checked, and an empty gourl is passed here,
				' unlike the later calls that name a page.
				If Trim(Request.Form("ClassName")) = "" Then ReturnMsgBox("The class name must not be empty.", "")
				' IIf picks the statement text by Action. Both statements have two ? for the
				' values below, and the update has a third ? for ID, which is appended after the
				' Select.
				sql = IIf(Action = "AddClass", "insert into Sytavex_LinkClass (ClassName,OrderID) values (?,?)", "update Sytavex_LinkClass set ClassName=?,OrderID=? where ID=?")
				values.Add(Trim(Request.Form("ClassName")))
				' Val turns a blank or non-numeric OrderID into 0; for example, "3rd" gives 3.
				values.Add(Val(Request.Form("OrderID")))
				gourl = "LinkClass.aspx"
			Case "DelClass"
				' Deleting a class first counts the links whose ClassID equals i. It uses its own
				' command, so the count recordset rs1 can be checked before the delete statement
				' is prepared.
				cmd = CreateObject("ADODB.Command")
				cmd.ActiveConnection = Conn
				cmd.CommandText = "select count(*) from Sytavex_Link where ClassID=?"
				' In ADO, type 3 is adInteger and direction 1 is adParamInput, so i is sent as a
				' 4-byte integer input parameter.
				cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
				rs1 = cmd.Execute()
				' rs1(0) is the single count column. With 0 links, the branch goes on to prepare
				' the delete.
				If rs1(0) > 0 Then ReturnMsgBox("This class still holds links; delete or move them first.", "LinkClass.aspx")
				rs1.Close()
				sql = "delete from Sytavex_LinkClass where ID=?"
				gourl = "LinkClass.aspx"
			Case "Add", "Edit"
				' Title and LinkUrl are both required after trimming, while LogoUrl and Intro may
				' be empty.
				If Trim(Request.Form("Title")) = "" Or Trim(Request.Form("LinkUrl")) = "" Then ReturnMsgBox("The site name and the address must not be empty.", "")
				' The insert lists eight ? placeholders plus Now() for AddTime, matching the eight
				' values added below. The update lists the same eight and a ninth for ID, which is
				' filled by the step after the Select.
				sql = IIf(Action = "Add", "insert into Sytavex_Link (ClassID,Title,LinkUrl,LogoUrl,Intro,LinkType,OrderID,IsShow,AddTime) values (?,?,?,?,?,?,?,?,Now())", "update Sytavex_Link set ClassID=?,Title=?,LinkUrl=?,LogoUrl=?,Intro=?,LinkType=?,OrderID=?,IsShow=? where ID=?")
				values.Add(Val(Request.Form("ClassID")))
				values.Add(Trim(Request.Form("Title")))
				values.Add(Trim(Request.Form("LinkUrl")))
				' Concatenating "" turns a missing form field into an empty string before Trim.
				values.Add(Trim(Request.Form("LogoUrl") & ""))
				values.Add(Trim(Request.Form("Intro") & ""))
				values.Add(Val(Request.Form("LinkType")))
				values.Add(Val(Request.Form("OrderID")))
				' Only the exact string "1" stores 1; a missing checkbox or any other value stores
				' 0.
				values.Add(IIf(Request.Form("IsShow") = "1", 1, 0))
				' The return address carries the submitted class. For example, ClassID "5" gives
				' LinkList.aspx?CID=5, and a blank one gives LinkList.aspx?CID=0.
				gourl = "LinkList.aspx?CID=" & Val(Request.Form("ClassID"))
			Case "Del"
				' Del adds no values here, so ID becomes its only parameter.
				sql = "delete from Sytavex_Link where ID=?"
			Case Else
				ReturnMsgBox("Unknown action.", "LinkList.aspx")
		End Select
		' The ID goes last because each update and delete statement ends with where ID=?. For
		' example, Edit ends with nine parameters and EditClass with three, DelClass and Del have
		' one each, and the two inserts take none.
		If Action <> "Add" And Action <> "AddClass" Then values.Add(i)
		' A fresh command is created here rather than reusing the DelClass one, whose parameter
		' collection already holds the count parameter.
		cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		cmd.CommandText = sql
		For Each value In values
			' ADO binds these parameters by position, so the repeated name "v" does not matter.
			' Type 200 is adVarChar with size 255, so numbers and strings alike go in as text
			' input parameters of up to 255 characters.
			cmd.Parameters.Append(cmd.CreateParameter("v", 200, 1, 255, value))
		Next
		cmd.Execute()
		' The success message uses the gourl chosen by the branch that ran.
		ReturnMsgBox("Saved.", gourl)
	End Sub
''' <summary>
''' The order below matters. The host is assigned first, then the modules are built, then
''' Sytavex_Net_Page_Init runs, so page setup can use every forwarded member.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
Sytavex_Net_Host_Class_Object = Me
Sytavex_Net_InitIncludeFiles
Call Sytavex_Net_Page_Init

End Sub

	''' <summary>
	''' Both commands in Sytavex_Net_Page_Init attach to this connection. Reading it goes through
	''' ASPX_Conn, so it fails if the modules have not been built yet.
	''' </summary>
	Public Property Conn() As Object
		Get
			Conn = ASPX_Conn.Conn
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Conn.Conn = NewValue
		End Set
	End Property

	Public Property ConnStr() As Object
		Get
			ConnStr = ASPX_Conn.ConnStr
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Conn.ConnStr = NewValue
		End Set
	End Property

	Public Property DB() As Object
		Get
			DB = ASPX_Conn.DB
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Conn.DB = NewValue
		End Set
	End Property

''' <summary>
''' CloseConn and CloseRs return, as Object, whatever the connection module's functions return.
''' </summary>
Public Function CloseConn()
 CloseConn = ASPX_Conn.CloseConn 
End Function
Public Function CloseRs()
 CloseRs = ASPX_Conn.CloseRs 
End Function

	''' <summary>
	''' The shared properties read shared members of _Conn. Unlike the instance forwarders, they
	''' work before Sytavex_Net_InitIncludeFiles and without a page instance.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn() As Object
		Get
			CE_Conn = _Conn.CE_Conn
		End Get
	End Property


	Public Shared ReadOnly Property CE_RS() As Object
		Get
			CE_RS = _Conn.CE_RS
		End Get
	End Property


	Public Shared ReadOnly Property CE_FSO() As Object
		Get
			CE_FSO = _Conn.CE_FSO
		End Get
	End Property


	Public Shared ReadOnly Property CE_HTTP() As Object
		Get
			CE_HTTP = _Conn.CE_HTTP
		End Get
	End Property


	Public Shared ReadOnly Property Charsetutf8() As Object
		Get
			Charsetutf8 = _Conn.Charsetutf8
		End Get
	End Property


	''' <summary>
	''' These three values are literals, not forwards, so they need no module. BITS_TO_A_WORD is 32,
	''' which equals BITS_TO_A_BYTE (8) times BYTES_TO_A_WORD (4).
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


	Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
		Get
			BITS_TO_A_WORD = 32
		End Get
	End Property


	''' <summary>
	''' This shared value comes from _Conn, whereas sBASE_64_CHARACTERS further down is an instance
	''' property of the Base64 module nested in the helper module.
	''' </summary>
	Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
		Get
			BASE_64_CHARACTERS = _Conn.BASE_64_CHARACTERS
		End Get
	End Property


	''' <summary>
	''' InstalledObjects and o are stored on the helper module, so a value set through the page is
	''' the value the module itself sees.
	''' </summary>
	Public Property InstalledObjects() As Object
		Get
			InstalledObjects = ASPX_Admin_Function.InstalledObjects
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.InstalledObjects = NewValue
		End Set
	End Property



	Public Property o() As Object
		Get
			o = ASPX_Admin_Function.o
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.o = NewValue
		End Set
	End Property


	''' <summary>
	''' This property and the others that reach through ASPX_Inc_MD5, ASPX_Inc_NoHack,
	''' ASPX_Inc_Base64 or ASPX_Inc_Function go two levels deep. They fail if either the helper
	''' module or its nested module field is Nothing.
	''' </summary>
	Public Property m_lOnBits() As Object
		Get
			m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = NewValue
		End Set
	End Property



	Public Property m_l2Power() As Object
		Get
			m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = NewValue
		End Set
	End Property



	''' <summary>
	''' The server_v and CSB_NoSqlHack properties read and write the nested NoHack module's fields
	''' directly. Setting one through the page changes that module's state for every later call made
	''' through it.
	''' </summary>
	Public Property server_v1() As Object
		Get
			server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = NewValue
		End Set
	End Property

	Public Property server_v2() As Object
		Get
			server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_AllStr() As Object
		Get
			CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_Str() As Object
		Get
			CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_ComeUrlGet() As Object
		Get
			CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_ComeUrlPost() As Object
		Get
			CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_Get() As Object
		Get
			CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_Post() As Object
		Get
			CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = NewValue
		End Set
	End Property

	Public Property CSB_NoSqlHack_i() As Object
		Get
			CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = NewValue
		End Set
	End Property


	Public Property sBASE_64_CHARACTERS() As Object
		Get
			sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
		End Get
		Set(ByVal NewValue As Object)
			ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = NewValue
		End Set
	End Property

	''' <summary>
	''' In VB.NET the space before the argument list changes nothing, so these ByRef arguments reach
	''' the module as references. Sytavex_Net_Page_Init passes its local gourl this way.
	''' </summary>
	Public Sub ReturnMsgBox(byref message , byref gourl )
		ASPX_Admin_Function.ReturnMsgBox (message , gourl)
	End sub


	Public Sub ReturnNoBox(byref gourl )
		ASPX_Admin_Function.ReturnNoBox (gourl)
	End sub


	Public Sub ReturnHtmlInfo(byref title , byref info , byref gourl )
		ASPX_Admin_Function.ReturnHtmlInfo (title , info , gourl)
	End sub


	Public Sub ReturnHtmlInfo2(byref title , byref info )
		ASPX_Admin_Function.ReturnHtmlInfo2 (title , info)
	End sub


	Public Sub ReturnErrMessage(byref title , byref info )
		ASPX_Admin_Function.ReturnErrMessage (title , info)
	End sub


	''' <summary>
	''' The four round subs pass all seven arguments ByRef. Any change the MD5 module makes to a
	''' ByRef parameter therefore reaches the original caller's variable.
	''' </summary>
	Public Sub md5_FF(byref a , byref b , byref c , byref d , byref x , byref s , byref ac )
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF (a , b , c , d , x , s , ac)
	End sub


	Public Sub md5_GG(byref a , byref b , byref c , byref d , byref x , byref s , byref ac )
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG (a , b , c , d , x , s , ac)
	End sub


	Public Sub md5_HH(byref a , byref b , byref c , byref d , byref x , byref s , byref ac )
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH (a , b , c , d , x , s , ac)
	End sub


	Public Sub md5_II(byref a , byref b , byref c , byref d , byref x , byref s , byref ac )
		ASPX_Admin_Function.ASPX_Inc_MD5.md5_II (a , b , c , d , x , s , ac)
	End sub

	''' <summary>
	''' Functions without an As clause here return Object, and each one returns the module's result
	''' unchanged.
	''' </summary>
	Public Function CheckSytavexDomain()
		CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain() 
	End Function
	Public Function SytavexDomainFree()
		SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree() 
	End Function
	Public Function CheckFile(byref FilePath )
		CheckFile = ASPX_Admin_Function.CheckFile (FilePath)
	End Function

	Public Function ReadText(byref Fileurl,byref Charset )
		ReadText = ASPX_Admin_Function.ReadText (Fileurl,Charset)
	End Function

	Public Function IsObjInstalled(byref strClassString )
		IsObjInstalled = ASPX_Admin_Function.IsObjInstalled (strClassString)
	End Function

	Public Function CreateDir(byref sPATH )
		CreateDir = ASPX_Admin_Function.CreateDir (sPATH)
	End Function

	Public Function CreateFolder(byref sPATH )
		CreateFolder = ASPX_Admin_Function.CreateFolder (sPATH)
	End Function

	Public Function DelFile(byref fPath )
		DelFile = ASPX_Admin_Function.DelFile (fPath)
	End Function

	Public Function rannumkey(byref digits )
		rannumkey = ASPX_Admin_Function.rannumkey (digits)
	End Function

	Public Function FormatDate(byref sTime,byref Types )
		FormatDate = ASPX_Admin_Function.FormatDate (sTime,Types)
	End Function

	Public Function gotTopic(byref Sytavex_Net_Str,byref strlen )
		gotTopic = ASPX_Admin_Function.gotTopic (Sytavex_Net_Str,strlen)
	End Function

	Public Function getFileInfo(byref FileName )
		getFileInfo = ASPX_Admin_Function.getFileInfo (FileName)
	End Function

	Public Function getPathList(byref pathName )
		getPathList = ASPX_Admin_Function.getPathList (pathName)
	End Function

	Public Function getFileIcons(byref Sytavex_Net_Str )
		getFileIcons = ASPX_Admin_Function.getFileIcons (Sytavex_Net_Str)
	End Function

	Public Function GetTotalSize(byref GetLocal,byref Sytavex_Net_GetType )
		GetTotalSize = ASPX_Admin_Function.GetTotalSize (GetLocal,Sytavex_Net_GetType)
	End Function

	Public Function DateToStr(byref Sytavex_Net_DateTime,byref ShowType )
		DateToStr = ASPX_Admin_Function.DateToStr (Sytavex_Net_DateTime,ShowType)
	End Function

	Public Function randomStr(byref intLength )
		randomStr = ASPX_Admin_Function.randomStr (intLength)
	End Function

	Public Function CopyFiles(byref TempSource,byref TempEnd )
		CopyFiles = ASPX_Admin_Function.CopyFiles (TempSource,TempEnd)
	End Function

	Public Function DeleteFiles(byref FilePath )
		DeleteFiles = ASPX_Admin_Function.DeleteFiles (FilePath)
	End Function

	Public Function FileExist(byref FilePath )
		FileExist = ASPX_Admin_Function.FileExist (FilePath)
	End Function

	Public Function DisI(byref b )
		DisI = ASPX_Admin_Function.DisI (b)
	End Function

	''' <summary>
	''' RD and Path take their argument ByVal, unlike the ByRef forwarders around them, so the
	''' caller's variable cannot be changed through these two.
	''' </summary>
	Public Function RD(byVal sPath )
		RD = ASPX_Admin_Function.RD (sPath)
	End Function

	Public Function Path(byVal sPath )
		Path = ASPX_Admin_Function.Path (sPath)
	End Function

	Public Function bc(byref t,byref s )
		bc = ASPX_Admin_Function.bc (t,s)
	End Function
	Public Function getcode()
		getcode = ASPX_Admin_Function.getcode() 
	End Function
	Public Function SendMyMail(byref mailsend,byref tomail,byref title,byref content )
		SendMyMail = ASPX_Admin_Function.SendMyMail (mailsend,tomail,title,content)
	End Function

	Public Function PermitLevelIF(byref levelstr )
		PermitLevelIF = ASPX_Admin_Function.PermitLevelIF (levelstr)
	End Function

	Public Function LoadHtmlStr(byref sPath )
		LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr (sPath)
	End Function

	Public Function ReadFile(byref filePath,byref CharSet )
		ReadFile = ASPX_Admin_Function.ReadFile (filePath,CharSet)
	End Function

	Public Function showcount(byref datatable,byref wherestr )
		showcount = ASPX_Admin_Function.showcount (datatable,wherestr)
	End Function

	Public Function GetContent(byref Sytavex_Net_Str,byref start,byref last,byref n )
		GetContent = ASPX_Admin_Function.GetContent (Sytavex_Net_Str,start,last,n)
	End Function

	Public Function addzero(byref ID )
		addzero = ASPX_Admin_Function.addzero (ID)
	End Function

	Public Function CheckShowTimes(byref TheChar,byref TheString )
		CheckShowTimes = ASPX_Admin_Function.CheckShowTimes (TheChar,TheString)
	End Function

	Public Function CopyFolders(byref fromfile,byref tofile )
		CopyFolders = ASPX_Admin_Function.CopyFolders (fromfile,tofile)
	End Function

	Public Function SetArchiveBit(byref filepath )
		SetArchiveBit = ASPX_Admin_Function.SetArchiveBit (filepath)
	End Function

	Public Function ReplaceBadChar(byref strChar )
		ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar (strChar)
	End Function

	''' <summary>
	''' LShift through MD5 forward to the nested MD5 module, not to the helper module itself.
	''' </summary>
	Public Function LShift(byref lValue,byref iShiftBits )
		LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift (lValue,iShiftBits)
	End Function

	Public Function RShift(byref lValue,byref iShiftBits )
		RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift (lValue,iShiftBits)
	End Function

	Public Function RotateLeft(byref lValue,byref iShiftBits )
		RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft (lValue,iShiftBits)
	End Function

	Public Function AddUnsigned(byref lX,byref lY )
		AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned (lX,lY)
	End Function

	Public Function md5_F(byref x,byref y,byref z )
		md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F (x,y,z)
	End Function

	Public Function md5_G(byref x,byref y,byref z )
		md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G (x,y,z)
	End Function

	Public Function md5_H(byref x,byref y,byref z )
		md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H (x,y,z)
	End Function

	Public Function md5_I(byref x,byref y,byref z )
		md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I (x,y,z)
	End Function

	Public Function ConvertToWordArray(byref sMessage )
		ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray (sMessage)
	End Function

	Public Function WordToHex(byref lValue )
		WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex (lValue)
	End Function

	Public Function MD5(byref sMessage,byref stype )
		MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5 (sMessage,stype)
	End Function

	''' <summary>
	''' InStrCheck through TitleSignIcon take every argument ByVal, so the nested function module
	''' only ever works on copies and never changes the caller's variables.
	''' </summary>
	Public Function InStrCheck(byVal cValue , byVal iValue )
		InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck (cValue , iValue )
	End Function

	Public Function CheckRadio(byVal sValue , byVal cValue )
		CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio (sValue , cValue )
	End Function

	Public Function MCheckRadio(byVal sValue , byVal cValue )
		MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio (sValue , cValue )
	End Function

	Public Function CheckSelect(byVal sValue , byVal cValue )
		CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect (sValue , cValue )
	End Function

	Public Function CheckNull(byVal sValue , byVal cValue )
		CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull (sValue , cValue )
	End Function

	Public Function CheckIsNo(byVal sValue , byVal isValue , byVal noValue )
		CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo (sValue , isValue , noValue )
	End Function

	Public Function CheckIsValue(byVal cValue , byVal tValue , byVal isValue )
		CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue (cValue , tValue , isValue )
	End Function

	Public Function TitleSignIcon(byVal tValue )
		TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon (tValue )
	End Function

	''' <summary>
	''' From DiffDay on, the arguments are ByRef again, so changes the nested module makes to ByRef
	''' parameters can reach the caller.
	''' </summary>
	Public Function DiffDay(byref sTime )
		DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay (sTime)
	End Function

	Public Function IsNewIcon(byref sTime,byref sShow,byref sDay )
		IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon (sTime,sShow,sDay)
	End Function

	Public Function MyState(byref s )
		MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState (s)
	End Function

	Public Function FilterBadWord(byref c,byref b )
		FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord (c,b)
	End Function

	Public Function StopBadWord(byref c,byref b )
		StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord (c,b)
	End Function

	Public Function StopReg(byref c,byref b )
		StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg (c,b)
	End Function

	Public Function htmlencode2(byref Sytavex_Net_Str )
		htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2 (Sytavex_Net_Str)
	End Function

	Public Function cutStr(byref Sytavex_Net_Str,byref strlen )
		cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr (Sytavex_Net_Str,strlen)
	End Function

	''' <summary>
	''' The Base64 forwarders pass their argument by value, except strAnsi2Unicode, which passes it
	''' ByRef.
	''' </summary>
	Public Function Base64Encode(byVal asContents )
		Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode (asContents )
	End Function

	Public Function Base64Decode(byVal asContents )
		Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode (asContents )
	End Function

	Public Function strUnicodeLen(byVal asContents )
		strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen (asContents )
	End Function

	Public Function strUnicode2Ansi(byVal asContents )
		strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi (asContents )
	End Function

	Public Function strAnsi2Unicode(byref asContents )
		strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode (asContents)
	End Function

End Class
