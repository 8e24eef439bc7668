' Serves an admin page that adds a template row to Sytavex_SkinClass. A normal request draws a
' form whose skin dropdown comes from Sytavex_Skin and whose kind dropdown has twelve fixed
' labels. A post with Action=Save inserts the posted fields through a parameterized ADODB command.
' Page_Load makes the page its own host object, builds the three helper objects, and then runs
' Sytavex_Net_Page_Init, which first runs each helper's own page setup. Nearly every other member
' forwards to a helper or to a helper's nested object, so the page reads and writes the helpers'
' state and keeps no copies of its own.
Partial Public Class _Admin_SkinAdd
    Inherits System.Web.UI.Page
    '公共变量
    Public Sytavex_Net_Host_Class_Object as Object
    Public sql
    Public rs
    ''' <summary>
    ''' Hold the skin query text and its recordset while the skin dropdown is drawn; the recordset
    ''' is closed as soon as the loop ends.
    ''' </summary>
    Public sql_c, rs_c
    ''' <summary>
    ''' Set from the SkinID query value and compared with each skin row's ID, so the matching option
    ''' is written as selected.
    ''' </summary>
    Public i
    ''' <summary>
    ''' Counter for the kind options, and also the index into the kinds array, so the option value
    ''' and its label always line up.
    ''' </summary>
    Public j
    ''' <summary>
    ''' Filled from the posted form only in the save branch; SkinName and FName are trimmed, while
    ''' Skinstr is kept exactly as typed.
    ''' </summary>
    Public SkinName, Skinstr, FName
    Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName, SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword

    Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
    
		''' <summary>
		''' Connection helper; Conn, ConnStr, DB, CloseConn and CloseRs all read through this field.
		''' </summary>
		Public ASPX_Conn as _Conn 
		Public ASPX_Admin_Admin as _Admin_Admin 
		''' <summary>
		''' General admin helper; the MD5, NoHack, Base64 and Inc_Function forwards go one level
		''' deeper through its nested fields, so those forwards need both objects to exist.
		''' </summary>
		Public ASPX_Admin_Function as _Admin_Function 
		''' <summary>
		''' Each helper is handed the host reference before its own Sytavex_Net_InitIncludeFiles
		''' runs. It gets whatever the field holds at that moment, so the host must already be set.
		''' </summary>
		Sub Sytavex_Net_InitIncludeFiles()
				' Each helper is created, given the host and initialised before the next is
				' touched, with the connection helper first.
				ASPX_Conn = new _Conn 
				ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object 
				ASPX_Conn.Sytavex_Net_InitIncludeFiles()
				ASPX_Admin_Admin = new _Admin_Admin 
				ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object 
				ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
				ASPX_Admin_Function = new _Admin_Function 
				ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object 
				ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
		End Sub 
		''' <summary>
		''' Calls into each helper before dropping it, so this must run only after
		''' Sytavex_Net_InitIncludeFiles. Otherwise the first call hits a field that is still
		''' Nothing.
		''' </summary>
		Sub Sytavex_Net_UnloadIncludeFiles()
				ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
				ASPX_Conn = nothing 
				ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
				ASPX_Admin_Admin = nothing 
				ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
				ASPX_Admin_Function = nothing 
		End Sub 
        Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me 
				Sytavex_Net_InitIncludeFiles()
				' Runs last because its first steps call each helper's own page setup, which needs
				' the helpers built in the line above.
				Sytavex_Net_Page_Init()
        End Sub
        ''' <summary>
        ''' The insert command and the skin query both take their connection from here, so they
        ''' share the one held by ASPX_Conn.
        ''' </summary>
        public Property Conn as object
				get
				Conn = ASPX_Conn.Conn 
				End get
				set
				ASPX_Conn.Conn = value
				end Set
		End Property 
		''' <summary>
		''' Setting this writes straight into the connection helper, so the helper sees the new
		''' value at once.
		''' </summary>
		public Property ConnStr as object
				get
				ConnStr = ASPX_Conn.ConnStr 
				End get
				set
				ASPX_Conn.ConnStr = value
				end Set
		End Property 
		public Property DB as object
				get
				DB = ASPX_Conn.DB 
				End get
				set
				ASPX_Conn.DB = value
				end Set
		End Property 
		''' <summary>
		''' CloseConn and CloseRs return whatever the connection helper's close routines return,
		''' unchanged.
		''' </summary>
		public function CloseConn 
				CloseConn = ASPX_Conn.CloseConn()
		End function 
		public function CloseRs 
				CloseRs = ASPX_Conn.CloseRs()
		End function 
		
Public Const BITS_TO_A_BYTE = 8
Public Const BYTES_TO_A_WORD = 4
Public Const BITS_TO_A_WORD = 32
		''' <summary>
		''' From here on, each property reads and writes the field on the helper. Nothing is cached
		''' on the page, and a read before Sytavex_Net_InitIncludeFiles throws.
		''' </summary>
		public Property InstalledObjects as object
				get
				InstalledObjects = ASPX_Admin_Function.InstalledObjects 
				End get
				set
				ASPX_Admin_Function.InstalledObjects = value
				end Set
		End Property 
		public Property o as object
				get
				o = ASPX_Admin_Function.o 
				End get
				set
				ASPX_Admin_Function.o = value
				end Set
		End Property 
		''' <summary>
		''' The MD5 tables sit on ASPX_Inc_MD5 inside the function helper, so this and m_l2Power
		''' forward two levels deep.
		''' </summary>
		public Property m_lOnBits as object
				get
				m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
				end Set
		End Property 
		public Property m_l2Power as object
				get
				m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
				end Set
		End Property 
		''' <summary>
		''' This and the CSB_NoSqlHack properties below forward to ASPX_Inc_NoHack; a write here
		''' changes the value that helper object holds.
		''' </summary>
		public Property server_v1 as object
				get
				server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
				end Set
		End Property 
		public Property server_v2 as object
				get
				server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_AllStr as object
				get
				CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_Str as object
				get
				CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_ComeUrlGet as object
				get
				CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_ComeUrlPost as object
				get
				CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_Get as object
				get
				CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_Post as object
				get
				CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
				end Set
		End Property 
		public Property CSB_NoSqlHack_i as object
				get
				CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
				end Set
		End Property 
		''' <summary>
		''' Forwards the Base64 alphabet held on ASPX_Inc_Base64, so changing it here changes what
		''' that object uses.
		''' </summary>
		public Property sBASE_64_CHARACTERS as object
				get
				sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS 
				End get
				set
				ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
				end Set
		End Property 
		''' <summary>
		''' The message, redirect and error routines forward their arguments unchanged; what they
		''' write to the response is decided in the function helper.
		''' </summary>
		Sub ReturnMsgBox(byref message,byref gourl)
				ASPX_Admin_Function.ReturnMsgBox(message,gourl)
		End Sub 
		Sub ReturnNoBox(byref gourl)
				ASPX_Admin_Function.ReturnNoBox(gourl)
		End Sub 
		Sub ReturnHtmlInfo(byref title,byref info,byref gourl)
				ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
		End Sub 
		Sub ReturnHtmlInfo2(byref title,byref info)
				ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
		End Sub 
		Sub ReturnErrMessage(byref title,byref info)
				ASPX_Admin_Function.ReturnErrMessage(title,info)
		End Sub 
		''' <summary>
		''' Because these parameters are ByRef, any value the MD5 helper writes back through a ByRef
		''' parameter of its own reaches the caller's variable.
		''' </summary>
		Sub md5_FF(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
				ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
		End Sub 
		Sub md5_GG(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
				ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
		End Sub 
		Sub md5_HH(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
				ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
		End Sub 
		Sub md5_II(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
				ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
		End Sub 
		
		''' <summary>
		''' The domain, file, date, string and mail routines from here down forward to the function
		''' helper and return its result as is.
		''' </summary>
		function CheckSytavexDomain 
				CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
				
		End function 
		function SytavexDomainFree 
				SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
				
		End function 
		function CheckFile(byref FilePath)
				CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
		End Function 
		Function ReadText(byref Fileurl,byref Charset)
				ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
		End Function 
		function IsObjInstalled(byref strClassString)
				IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
		End Function 
		function CreateDir(byref sPATH)
				CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
		End Function 
		function CreateFolder(byref sPATH)
				CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
		End Function 
		function DelFile(byref fPath)
				DelFile = ASPX_Admin_Function.DelFile(fPath)
		End Function 
		function rannumkey(byref digits)
				rannumkey = ASPX_Admin_Function.rannumkey(digits)
		End Function 
		function FormatDate(byref sTime,byref Types)
				FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
		End Function 
		function gotTopic(byref Sytavex_Net_Str,byref strlen)
				gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
		End Function 
		function getFileInfo(byref FileName)
				getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
		End Function 
		function getPathList(byref pathName)
				getPathList = ASPX_Admin_Function.getPathList(pathName)
		End Function 
		function getFileIcons(byref Sytavex_Net_Str)
				getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
		End Function 
		function GetTotalSize(byref GetLocal,byref Sytavex_Net_GetType)
				GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
		End Function 
		function DateToStr(byref Sytavex_Net_DateTime,byref ShowType)
				DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
		End Function 
		function randomStr(Byref intLength)
				randomStr = ASPX_Admin_Function.randomStr(intLength)
		End Function 
		function CopyFiles(byref TempSource,byref TempEnd)
				CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
		End Function 
		function DeleteFiles(byref FilePath)
				DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
		End Function 
		function FileExist(byref FilePath)
				FileExist = ASPX_Admin_Function.FileExist(FilePath)
		End Function 
		function DisI(byref b)
				DisI = ASPX_Admin_Function.DisI(b)
		End Function 
		function RD(sPath)
				RD = ASPX_Admin_Function.RD(sPath)
		End function
		function Path(sPath)
				Path = ASPX_Admin_Function.Path(sPath)
		End function
		function bc(byref t,byref s)
				bc = ASPX_Admin_Function.bc(t,s)
		End function
		function getcode
				getcode = ASPX_Admin_Function.getcode
		End function
		function SendMyMail(byref mailsend,byref tomail,byref title,byref content)
				SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
		End Function
		function PermitLevelIF(byref levelstr)
				PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
		End Function 
		function LoadHtmlStr(byref sPath)
				LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
		End Function 
		function ReadFile(byref filePath,byref CharSet)
				ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
		End function
		function showcount(byref datatable,byref wherestr)
				showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
		End function
		Function GetContent(byref Sytavex_Net_Str,byref start,byref Last,byref n)
				GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,Last,n)
		End Function 
		Function addzero(byref ID)
				addzero = ASPX_Admin_Function.addzero(ID)
		End Function 
		function CheckShowTimes(byref TheChar,byref TheString)
				CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
		End Function 
		function CopyFolders(byref fromfile,byref tofile)
				CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
		End Function 
		function SetArchiveBit(byref filepath)
				SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
		End Function 
		function ReplaceBadChar(byref strChar)
				ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
		End Function 
		''' <summary>
		''' The bit helpers, round functions and MD5 entry forward to ASPX_Inc_MD5, passing
		''' arguments and results through untouched.
		''' </summary>
		function LShift(byref lValue,byref iShiftBits)
				LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
		End Function 
		function RShift(byref lValue,byref iShiftBits)
				RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
		End Function 
		function RotateLeft(byref lValue,byref iShiftBits)
				RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
		End Function 
		function AddUnsigned(byref lX,byref lY)
				AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
		End Function 
		function md5_F(byref x,byref y,byref z)
				md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
		End Function 
		function md5_G(byref x,byref y,byref z)
				md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
		End Function 
		function md5_H(byref x,byref y,byref z)
				md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
		End Function 
		function md5_I(byref x,byref y,byref z)
				md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
		End Function 
		function ConvertToWordArray(byref sMessage)
				ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
		End Function 
		function WordToHex(byref lValue)
				WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
		End Function 
		function MD5(byref sMessage,byref stype)
				MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
		End Function 
		''' <summary>
		''' These declare no ByRef, so VB.NET passes them ByVal and the helper cannot change the
		''' caller's variables through them.
		''' </summary>
		function InStrCheck(cValue,iValue)
				InStrCheck =ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
		End Function 
		function CheckRadio(sValue,cValue)
				CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
		End Function 
		function MCheckRadio(sValue,cValue)
				MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
		End Function 
		function CheckSelect(sValue,cValue)
				CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
		End Function 
		function CheckNull(sValue,cValue)
				CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
		End Function 
		function CheckIsNo(sValue,isValue,noValue)
				CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
		End Function 
		function CheckIsValue(cValue,tValue,isValue)
				CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
		End Function 
		function TitleSignIcon(tValue)
				TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
		End Function 
		function DiffDay(byref sTime)
				DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
		End Function 
		function IsNewIcon(byref sTime,byref sShow,byref sDay)
				IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
		End Function 
		Function MyState(byref s)
				MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
		End Function 
		Function FilterBadWord(byref c,byref b)
				FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
		End Function 
		Function StopBadWord(byref c,byref b)
				StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
		End Function 
		Function StopReg(byref c,byref b)
				StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
		End Function 
		Function htmlencode2(byref Sytavex_Net_Str)
				htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
		End Function 
		function cutStr(byref Sytavex_Net_Str,byref strlen)
				cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
		End Function 
		''' <summary>
		''' The Base64 and Unicode conversions forward to ASPX_Inc_Base64; all but strAnsi2Unicode
		''' take their argument ByVal.
		''' </summary>
		Function Base64Encode(asContents)
				Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
		End Function
		Function Base64Decode(asContents)
				Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
		End Function
		Function strUnicodeLen(asContents)
				strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
		End Function
		Function strUnicode2Ansi(asContents)
				strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
		End Function
		Function strAnsi2Unicode(byref asContents)
				strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
		End Function
    '添加模板: 表单选皮肤(SkinID)与页面类型(ParentID 1-12), 填名称、文件名、排序与模板内容; Action=Save 保存(名称与内容不能为空)
    Public Sub Sytavex_Net_Page_Init()
        ' Runs each helper's page setup in the same order the helpers were built, before any
        ' request data is read here.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Index 0 is a blank filler, so kinds(j) matches the option value j written in the loop
        ' below.
        Dim kinds = New String() {"", "Article list", "Article page", "Single page", "Picture list", "Product list", "Product page", "Shop list", "Shop page", "Download list", "Download page", "Job list", "Job page"}
        ' Only this exact Action value saves; any other value, or none, skips straight to drawing
        ' the form.
        If Request.QueryString("Action") = "Save" Then
            ' Appending "" turns a missing Skinstr field into an empty string, so the emptiness
            ' test below still works when the field is absent.
            SkinName = Trim(Request.Form("SkinName")) : Skinstr = Request.Form("Skinstr") & "" : FName = Trim(Request.Form("FName"))
            ' A name of only spaces trims to "" and counts as empty, but a template of only spaces
            ' passes, because Skinstr is not trimmed.
            If SkinName = "" Or Skinstr = "" Then ReturnMsgBox("The name and the template must not be empty.", "")
            ' Values are bound to the ? placeholders in the order they are appended, so that order
            ' must match the column list in the insert text.
            Dim cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = "insert into Sytavex_SkinClass (SkinID,ParentID,SkinName,Skinstr,FName,Orders) values (?,?,?,?,?,?)"
            ' In ADO, type 3 is a 4-byte integer and direction 1 is input. Val reads the leading
            ' number and CInt rounds it: "7abc" gives 7, "" or "abc" give 0, and "2.5" gives 2 by
            ' banker's rounding. A value beyond the Int32 range makes CInt throw.
            cmd.Parameters.Append(cmd.CreateParameter("skin", 3, 1, 4, CInt(Val(Request.Form("SkinID")))))
            cmd.Parameters.Append(cmd.CreateParameter("kind", 3, 1, 4, CInt(Val(Request.Form("ParentID")))))
            ' ADO type 202 is a variable-length Unicode string, here sized 50; the template uses
            ' 203, long Unicode text, sized 1,000,000.
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, SkinName))
            cmd.Parameters.Append(cmd.CreateParameter("str", 203, 1, 1000000, Skinstr))
            cmd.Parameters.Append(cmd.CreateParameter("fname", 202, 1, 50, FName))
            ' Parsed like SkinID, so a cleared order box stores 0 rather than failing.
            cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
            cmd.Execute()
            ' The redirect reuses the parsed SkinID: a posted "3" leads to SkinList.aspx?SkinID=3,
            ' and a non-numeric value leads to SkinID=0.
            ReturnMsgBox("Saved.", "SkinList.aspx?SkinID=" & CInt(Val(Request.Form("SkinID"))))
        End If
        ' A missing or non-numeric SkinID gives 0, so unless a skin has ID 0 no option is marked
        ' and the browser shows the first one.
        i = CInt(Val(Request.QueryString("SkinID")))
        ' The form posts back to this same page with Action=Save, so this one method both draws
        ' the form and handles its submission.
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add template</title></head><body><h3>Add template</h3><form method=""post"" action=""SkinAdd.aspx?Action=Save"">")
        Response.Write("<p>Skin: <select name=""SkinID"">")
        sql_c = "select ID,SkinName from Sytavex_Skin order by ID"
        ' Returns every skin ordered by ID; with no rows, EOF is true at once and the dropdown is
        ' written empty.
        rs_c = Conn.Execute(sql_c)
        Do While Not rs_c.EOF
            ' Appending "" turns a database null name into an empty string before HTML encoding;
            ' IIf marks the option whose ID equals i.
            Response.Write("<option value=""" & rs_c("ID") & """" & IIf(rs_c("ID") = i, " selected=""selected""", "") & ">" & Server.HtmlEncode(rs_c("SkinName") & "") & "</option>")
            rs_c.MoveNext()
        Loop
        rs_c.Close()
        Response.Write("</select> Kind: <select name=""ParentID"">")
        ' No kind option is marked selected, so the first one, value 1, is what the browser
        ' submits by default.
        For j = 1 To 12
            Response.Write("<option value=""" & j & """>" & kinds(j) & "</option>")
        Next
        ' These input names must match the Request.Form keys read in the save branch, or the saved
        ' values come back empty or 0.
        Response.Write("</select></p><p>Name: <input type=""text"" name=""SkinName"" /> File name: <input type=""text"" name=""FName"" /> Order: <input type=""text"" name=""Orders"" size=""4"" value=""0"" /></p>")
        Response.Write("<p>Template:<br /><textarea name=""Skinstr"" rows=""20"" cols=""100""></textarea></p><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
    End Sub

END Class
