' Renders an admin page that shows the stylesheet text held in show_cssjs inside an editable form
' that posts to CssUpdate.aspx. Page_Load makes the page the host object, builds four helper
' modules, and then runs Sytavex_Net_Page_Init. That routine runs each module's own page init,
' writes an HTML head with inline CSS from style, layout and main, writes the form, and then
' closes the connection and unloads the modules. The large compatibility region re-exposes the
' modules' fields and routines as members of the page by forwarding to them, so those members work
' only while the modules are loaded. The Shared constant properties are the exception, because
' they need neither an instance nor any module.
Imports System.IO
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System.Web.HttpContext
Imports System.Web.UI.Page
''' <summary>
''' Page class whose instance is the host object. Page_Load stores Me in
''' Sytavex_Net_Host_Class_Object before any module is created, and each module is given that
''' reference.
''' </summary>
Public Class _Admin_Css
	Inherits System.Web.UI.Page

#Region "页面变量和对象"
''' <summary>
''' These untyped Public fields are Object under VB's late binding. csscontent is appended to every
''' CSS line written by layout, main and style. Sytavex_Net_Host_Class_Object is set to Me in
''' Page_Load.
''' </summary>
Public Sytavex_Net_Host_Class_Object,sql,rs,iii,i,csscontent 
Public IsSqlDataBase      
Public HttpUrl
Public SytavexCopyRight
Public SytavexXMLConfig
Public DataBaseName,ExtName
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
	''' These four module references are valid only between Sytavex_Net_InitIncludeFiles and
	''' Sytavex_Net_UnloadIncludeFiles.
	''' </summary>
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
#End Region

#Region "初始化全局引用"
	''' <summary>
	''' Creates the four modules in a fixed order: Conn, Admin_Admin, Admin_Function, then
	''' ConfigSetting. Sytavex_Net_Page_Init and Sytavex_Net_UnloadIncludeFiles call them in this
	''' same order. For each module the host reference is copied first, and then the module's own
	''' Sytavex_Net_InitIncludeFiles runs.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn=New _Conn()
		' Copies the page's current host reference into the module. If Page_Load had not yet
		' assigned it, the module would receive Nothing here.
		ASPX_Conn.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Admin_Admin=New _Admin_Admin()
		ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
		ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
		' Admin_Function is the module that the MD5, NoHack, Base64 and Function forwarding
		' members reach through, so all of them depend on this instance.
		ASPX_Admin_Function=New _Admin_Function()
		ASPX_Admin_Function.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
		ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
		' The configuration module is created last. Every settings property in the compatibility
		' region, including show_cssjs, reads from it.
		ASPX_Inc_ConfigSetting=New _Inc_ConfigSetting()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
	End Sub
#End Region

#Region "卸载全局引用"
	''' <summary>
	''' Must run only after Sytavex_Net_InitIncludeFiles; if a field is still Nothing, the call on it
	''' throws before the field can be cleared.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		' Each module's own unload runs before its field is cleared, so the module is still
		' reachable while it releases what it holds. Modules are unloaded in creation order, not
		' in reverse.
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		' After this assignment, any forwarding member that goes through ASPX_Conn (Conn, ConnStr,
		' DB, CloseConn, CloseRs) throws a NullReferenceException instead of reaching a released
		' module.
		ASPX_Conn=Nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin=Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function=Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting=Nothing
	End Sub
#End Region
		
#Region "兼容接口"


   ''' <summary>
   ''' In each Get, assigning to the property's own name sets VB's implicit return value. Every
   ''' forwarding member in this region dereferences a module field, so calling it before
   ''' Sytavex_Net_InitIncludeFiles or after Sytavex_Net_UnloadIncludeFiles throws a
   ''' NullReferenceException.
   ''' </summary>
   Public Property [Conn] As Object
      Get
          [Conn] = ASPX_Conn.Conn
      End Get
      Set(ByVal value As Object)
          ' The setter writes straight into the connection module. The page keeps no copy of its
          ' own, so a later Get returns whatever the module now holds.
          ASPX_Conn.Conn = value
      End Set
   End Property

   ''' <summary>
   ''' Forwards in both directions to the connection module's ConnStr, typed as Object, so no type
   ''' conversion happens at this layer.
   ''' </summary>
   Public Property [ConnStr] As Object
      Get
          [ConnStr] = ASPX_Conn.ConnStr
      End Get
      Set(ByVal value As Object)
          ASPX_Conn.ConnStr = value
      End Set
   End Property

   Public Property [DB] As Object
      Get
          [DB] = ASPX_Conn.DB
      End Get
      Set(ByVal value As Object)
          ASPX_Conn.DB = value
      End Set
   End Property
    ''' <summary>
    ''' Returns the connection module's result as Object. Sytavex_Net_Page_Init calls this wrapper
    ''' just before unloading.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    ''' <summary>
    ''' Forwards to the connection module's CloseRs. The page's own rs field is not involved here.
    ''' </summary>
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function
   ''' <summary>
   ''' The CE_ properties and Charsetutf8 are Shared and ReadOnly. Each read rebuilds its string by
   ''' concatenating Chr codes. They use no module, so unlike the forwarding members they can be
   ''' read at any time, even without a page instance.
   ''' </summary>
   Public Shared ReadOnly Property [CE_Conn] As Object
      Get
          [CE_Conn] = Chr(67) & Chr(111) & Chr(110) & Chr(110) & Chr(46) & Chr(95)
      End Get
   End Property

   Public Shared ReadOnly Property [CE_RS] As Object
      Get
          [CE_RS] = Chr(80) & Chr(114) & Chr(111) & Chr(103) & Chr(46) & Chr(70)
      End Get
   End Property

   Public Shared ReadOnly Property [CE_FSO] As Object
      Get
          [CE_FSO] = Chr(73) & Chr(110) & Chr(105) & Chr(46) & Chr(95)
      End Get
   End Property

   Public Shared ReadOnly Property [CE_HTTP] As Object
      Get
          [CE_HTTP] = Chr(81) & Chr(105) & Chr(97) & Chr(110) & Chr(98) & Chr(111) & Chr(71) & Chr(117) & Chr(105) & Chr(110) & Chr(101) & Chr(116)
      End Get
   End Property

   ''' <summary>
   ''' This is the page's own Shared constant. Sytavex_Net_Page_Init does not read it; it takes its
   ''' charset fragment from _Inc_Const instead.
   ''' </summary>
   Public Shared ReadOnly Property [Charsetutf8] As Object
      Get
          [Charsetutf8] = Chr(85) & Chr(84) & Chr(70) & Chr(45) & Chr(56)
      End Get
   End Property

   ''' <summary>
   ''' Returns a fixed literal, and BYTES_TO_A_WORD and BITS_TO_A_WORD are also independent
   ''' literals. The three agree only because 8 × 4 = 32, so changing one does not update the
   ''' others.
   ''' </summary>
   Public Shared ReadOnly Property [BITS_TO_A_BYTE] As Object
      Get
          [BITS_TO_A_BYTE] = 8
      End Get
   End Property

   Public Shared ReadOnly Property [BYTES_TO_A_WORD] As Object
      Get
          [BYTES_TO_A_WORD] = 4
      End Get
   End Property

   ''' <summary>
   ''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD (8 × 4 = 32), but it is a literal and is not
   ''' computed from those two properties.
   ''' </summary>
   Public Shared ReadOnly Property [BITS_TO_A_WORD] As Object
      Get
          [BITS_TO_A_WORD] = 32
      End Get
   End Property

   ''' <summary>
   ''' A Shared string built from a chain of Chr calls on every read. It is a separate value from
   ''' sBASE_64_CHARACTERS, which is stored in the Base64 module, so assigning one has no effect on
   ''' the other.
   ''' </summary>
   Public Shared ReadOnly Property [BASE_64_CHARACTERS] As Object
      Get
          [BASE_64_CHARACTERS] = Chr(65) & Chr(66) & Chr(67) & Chr(68) & Chr(69) & Chr(70) & Chr(71) & Chr(72) & Chr(73) & Chr(74) & Chr(75) & Chr(76) & Chr(77) & Chr(78) & Chr(79) & Chr(80) & Chr(81) & Chr(82) & Chr(83) & Chr(84) & Chr(85) & Chr(86) & Chr(87) & Chr(88) & Chr(89) & Chr(90) & Chr(97) & Chr(98) & Chr(99) & Chr(100) & Chr(101) & Chr(102) & Chr(103) & Chr(104) & Chr(105) & Chr(106) & Chr(107) & Chr(108) & Chr(109) & Chr(110) & Chr(111) & Chr(112) & Chr(113) & Chr(114) & Chr(115) & Chr(116) & Chr(117) & Chr(118) & Chr(119) & Chr(120) & Chr(121) & Chr(122) & Chr(48) & Chr(49) & Chr(50) & Chr(51) & Chr(52) & Chr(53) & Chr(54) & Chr(55) & Chr(56) & Chr(57) & Chr(45) & Chr(95)
      End Get
   End Property

   ''' <summary>
   ''' Forwards to fields of the Admin_Function module. Like every member that goes through
   ''' ASPX_Admin_Function, it fails once that field is Nothing.
   ''' </summary>
   Public Property [InstalledObjects] As Object
      Get
          [InstalledObjects] = ASPX_Admin_Function.InstalledObjects
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.InstalledObjects = value
      End Set
   End Property

   Public Property [o] As Object
      Get
          [o] = ASPX_Admin_Function.o
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.o = value
      End Set
   End Property

   ''' <summary>
   ''' Goes through two levels, Admin_Function and then its ASPX_Inc_MD5 member. The call therefore
   ''' needs ASPX_Admin_Function to be set and also that module's ASPX_Inc_MD5 to be non-Nothing.
   ''' </summary>
   Public Property [m_lOnBits] As Object
      Get
          [m_lOnBits] = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
      End Set
   End Property

   Public Property [m_l2Power] As Object
      Get
          [m_l2Power] = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
      End Set
   End Property

   ''' <summary>
   ''' The server_v and CSB_NoSqlHack_ members reach one level deeper, through
   ''' ASPX_Admin_Function.ASPX_Inc_NoHack. Reads and writes go straight to that nested object.
   ''' </summary>
   Public Property [server_v1] As Object
      Get
          [server_v1] = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
      End Set
   End Property

   Public Property [server_v2] As Object
      Get
          [server_v2] = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_AllStr] As Object
      Get
          [CSB_NoSqlHack_AllStr] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_Str] As Object
      Get
          [CSB_NoSqlHack_Str] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_ComeUrlGet] As Object
      Get
          [CSB_NoSqlHack_ComeUrlGet] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_ComeUrlPost] As Object
      Get
          [CSB_NoSqlHack_ComeUrlPost] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_Get] As Object
      Get
          [CSB_NoSqlHack_Get] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_Post] As Object
      Get
          [CSB_NoSqlHack_Post] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
      End Set
   End Property

   Public Property [CSB_NoSqlHack_i] As Object
      Get
          [CSB_NoSqlHack_i] = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
      End Set
   End Property

   ''' <summary>
   ''' Reads and writes the Base64 module's own alphabet field. This is not the Shared
   ''' BASE_64_CHARACTERS constant above.
   ''' </summary>
   Public Property [sBASE_64_CHARACTERS] As Object
      Get
          [sBASE_64_CHARACTERS] = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
      End Get
      Set(ByVal value As Object)
          ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
      End Set
   End Property

   ''' <summary>
   ''' These Return* wrappers are Subs and return no value. Their arguments are ByRef and are handed
   ''' on unchanged to the same-named routine of Admin_Function.
   ''' </summary>
   Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
   End Sub

   Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
   End Sub

   Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
   End Sub

   Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
   End Sub

   Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title,info)
   End Sub

   ''' <summary>
   ''' The four md5_ round wrappers are Subs. Any result can reach the caller only through the ByRef
   ''' arguments, which are passed straight on to the MD5 module.
   ''' </summary>
   Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
   End Sub

   Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
   End Sub

   Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
   End Sub

   Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
   End Sub

   ''' <summary>
   ''' Like all Function wrappers here, it has no As clause, so it returns Object and passes back
   ''' exactly what Admin_Function returns.
   ''' </summary>
   Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain()
   End Function

   Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree()
   End Function

   ''' <summary>
   ''' The file and folder helpers from here onward (CheckFile, ReadText, CreateDir, DelFile,
   ''' CopyFiles and others) do no path handling in this class. The argument goes to Admin_Function
   ''' as given.
   ''' </summary>
   Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
   End Function

   Public Function ReadText(ByRef Fileurl,ByRef Charset)
        ReadText = ASPX_Admin_Function.ReadText(Fileurl,Charset)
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

   Public Function FormatDate(ByRef sTime,ByRef Types)
        FormatDate = ASPX_Admin_Function.FormatDate(sTime,Types)
   End Function

   Public Function gotTopic(ByRef Sytavex_Net_Str,ByRef strlen)
        gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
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

   Public Function GetTotalSize(ByRef GetLocal,ByRef Sytavex_Net_GetType)
        GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
   End Function

   Public Function DateToStr(ByRef Sytavex_Net_DateTime,ByRef ShowType)
        DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
   End Function

   Public Function randomStr(ByRef intLength)
        randomStr = ASPX_Admin_Function.randomStr(intLength)
   End Function

   Public Function CopyFiles(ByRef TempSource,ByRef TempEnd)
        CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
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
   ''' RD and Path declare their parameter without ByRef, so in VB.NET it is ByVal. A reassignment
   ''' inside cannot reach the caller's variable, unlike the ByRef wrappers around it.
   ''' </summary>
   Public Function RD(sPath)
        RD = ASPX_Admin_Function.RD(sPath)
   End Function

   Public Function Path(sPath)
        Path = ASPX_Admin_Function.Path(sPath)
   End Function

   Public Function bc(ByRef t,ByRef s)
        bc = ASPX_Admin_Function.bc(t,s)
   End Function

   Public Function getcode()
        getcode = ASPX_Admin_Function.getcode()
   End Function

   Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
        SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
   End Function

   Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
   End Function

   Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
   End Function

   Public Function ReadFile(ByRef filePath,ByRef CharSet)
        ReadFile = ASPX_Admin_Function.ReadFile(filePath,CharSet)
   End Function

   Public Function showcount(ByRef datatable,ByRef wherestr)
        showcount = ASPX_Admin_Function.showcount(datatable,wherestr)
   End Function

   Public Function GetContent(ByRef Sytavex_Net_Str,ByRef start,ByRef last,ByRef n)
        GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
   End Function

   Public Function addzero(ByRef ID)
        addzero = ASPX_Admin_Function.addzero(ID)
   End Function

   Public Function CheckShowTimes(ByRef TheChar,ByRef TheString)
        CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
   End Function

   Public Function CopyFolders(ByRef fromfile,ByRef tofile)
        CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile,tofile)
   End Function

   Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
   End Function

   Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
   End Function

   ''' <summary>
   ''' The bit helpers and md5_F through md5_I, ConvertToWordArray, WordToHex and MD5 all forward to
   ''' ASPX_Admin_Function.ASPX_Inc_MD5. They share the m_lOnBits and m_l2Power state exposed above.
   ''' </summary>
   Public Function LShift(ByRef lValue,ByRef iShiftBits)
        LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
   End Function

   Public Function RShift(ByRef lValue,ByRef iShiftBits)
        RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
   End Function

   Public Function RotateLeft(ByRef lValue,ByRef iShiftBits)
        RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
   End Function

   Public Function AddUnsigned(ByRef lX,ByRef lY)
        AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
   End Function

   Public Function md5_F(ByRef x,ByRef y,ByRef z)
        md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
   End Function

   Public Function md5_G(ByRef x,ByRef y,ByRef z)
        md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
   End Function

   Public Function md5_H(ByRef x,ByRef y,ByRef z)
        md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
   End Function

   Public Function md5_I(ByRef x,ByRef y,ByRef z)
        md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
   End Function

   Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
   End Function

   Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
   End Function

   ''' <summary>
   ''' Passes both the message and stype to the MD5 module unchanged. The format of the result is
   ''' decided entirely by that module.
   ''' </summary>
   Public Function MD5(ByRef sMessage,ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
   End Function

   ''' <summary>
   ''' The wrappers from InStrCheck to cutStr go through ASPX_Admin_Function.ASPX_Inc_Function.
   ''' Those without ByRef take their arguments ByVal.
   ''' </summary>
   Public Function InStrCheck(cValue,iValue)
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
   End Function

   Public Function CheckRadio(sValue,cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
   End Function

   Public Function MCheckRadio(sValue,cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
   End Function

   Public Function CheckSelect(sValue,cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
   End Function

   Public Function CheckNull(sValue,cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
   End Function

   Public Function CheckIsNo(sValue,isValue,noValue)
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
   End Function

   Public Function CheckIsValue(cValue,tValue,isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
   End Function

   Public Function TitleSignIcon(tValue)
        TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
   End Function

   Public Function DiffDay(ByRef sTime)
        DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
   End Function

   Public Function IsNewIcon(ByRef sTime,ByRef sShow,ByRef sDay)
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
   End Function

   Public Function MyState(ByRef s)
        MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
   End Function

   Public Function FilterBadWord(ByRef c,ByRef b)
        FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
   End Function

   Public Function StopBadWord(ByRef c,ByRef b)
        StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
   End Function

   Public Function StopReg(ByRef c,ByRef b)
        StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
   End Function

   Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
   End Function

   Public Function cutStr(ByRef Sytavex_Net_Str,ByRef strlen)
        cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
   End Function

   ''' <summary>
   ''' The Base64 and Unicode/ANSI wrappers forward to ASPX_Admin_Function.ASPX_Inc_Base64, which
   ''' also holds the sBASE_64_CHARACTERS alphabet exposed above.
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

   ''' <summary>
   ''' From here to the end of the region, each settings property forwards to a field of
   ''' ASPX_Inc_ConfigSetting. A value set through the page lives only in that module object, and
   ''' this class does not store it anywhere else before the unload sets the field to Nothing.
   ''' </summary>
   Public Property [sqlsetting] As Object
      Get
          [sqlsetting] = ASPX_Inc_ConfigSetting.sqlsetting
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.sqlsetting = value
      End Set
   End Property

   Public Property [rssetting] As Object
      Get
          [rssetting] = ASPX_Inc_ConfigSetting.rssetting
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.rssetting = value
      End Set
   End Property

   Public Property [cachesysdata] As Object
      Get
          [cachesysdata] = ASPX_Inc_ConfigSetting.cachesysdata
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.cachesysdata = value
      End Set
   End Property

   Public Property [TemplateHtml] As Object
      Get
          [TemplateHtml] = ASPX_Inc_ConfigSetting.TemplateHtml
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.TemplateHtml = value
      End Set
   End Property

   Public Property [FName] As Object
      Get
          [FName] = ASPX_Inc_ConfigSetting.FName
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.FName = value
      End Set
   End Property

   Public Property [MainMenuID] As Object
      Get
          [MainMenuID] = ASPX_Inc_ConfigSetting.MainMenuID
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.MainMenuID = value
      End Set
   End Property

   Public Property [SiteName] As Object
      Get
          [SiteName] = ASPX_Inc_ConfigSetting.SiteName
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.SiteName = value
      End Set
   End Property

   ''' <summary>
   ''' Forwards the module's site-closed setting. This page never reads it, so rendering does not
   ''' depend on its value.
   ''' </summary>
   Public Property [SiteIsClose] As Object
      Get
          [SiteIsClose] = ASPX_Inc_ConfigSetting.SiteIsClose
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.SiteIsClose = value
      End Set
   End Property

   Public Property [CloseIntro] As Object
      Get
          [CloseIntro] = ASPX_Inc_ConfigSetting.CloseIntro
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.CloseIntro = value
      End Set
   End Property

   Public Property [CompanyName] As Object
      Get
          [CompanyName] = ASPX_Inc_ConfigSetting.CompanyName
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.CompanyName = value
      End Set
   End Property

   Public Property [CreatTime] As Object
      Get
          [CreatTime] = ASPX_Inc_ConfigSetting.CreatTime
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.CreatTime = value
      End Set
   End Property

   Public Property [SiteICP] As Object
      Get
          [SiteICP] = ASPX_Inc_ConfigSetting.SiteICP
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.SiteICP = value
      End Set
   End Property

   Public Property [AdminMail] As Object
      Get
          [AdminMail] = ASPX_Inc_ConfigSetting.AdminMail
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.AdminMail = value
      End Set
   End Property

   Public Property [HtmlPath] As Object
      Get
          [HtmlPath] = ASPX_Inc_ConfigSetting.HtmlPath
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.HtmlPath = value
      End Set
   End Property

   Public Property [FNExtName] As Object
      Get
          [FNExtName] = ASPX_Inc_ConfigSetting.FNExtName
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.FNExtName = value
      End Set
   End Property

   Public Property [FNType] As Object
      Get
          [FNType] = ASPX_Inc_ConfigSetting.FNType
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.FNType = value
      End Set
   End Property

   Public Property [ProFNType] As Object
      Get
          [ProFNType] = ASPX_Inc_ConfigSetting.ProFNType
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.ProFNType = value
      End Set
   End Property

   ''' <summary>
   ''' The PerPage* properties forward paging settings in both directions. This page reads none of
   ''' them.
   ''' </summary>
   Public Property [PerPageInfo] As Object
      Get
          [PerPageInfo] = ASPX_Inc_ConfigSetting.PerPageInfo
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPageInfo = value
      End Set
   End Property

   Public Property [PerPagePic] As Object
      Get
          [PerPagePic] = ASPX_Inc_ConfigSetting.PerPagePic
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPagePic = value
      End Set
   End Property

   Public Property [PerPagePro] As Object
      Get
          [PerPagePro] = ASPX_Inc_ConfigSetting.PerPagePro
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPagePro = value
      End Set
   End Property

   Public Property [PerPageShop] As Object
      Get
          [PerPageShop] = ASPX_Inc_ConfigSetting.PerPageShop
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPageShop = value
      End Set
   End Property

   Public Property [PerPageDown] As Object
      Get
          [PerPageDown] = ASPX_Inc_ConfigSetting.PerPageDown
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPageDown = value
      End Set
   End Property

   Public Property [PerPageJob] As Object
      Get
          [PerPageJob] = ASPX_Inc_ConfigSetting.PerPageJob
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.PerPageJob = value
      End Set
   End Property

   Public Property [NewIsClose] As Object
      Get
          [NewIsClose] = ASPX_Inc_ConfigSetting.NewIsClose
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.NewIsClose = value
      End Set
   End Property

   Public Property [NewDays] As Object
      Get
          [NewDays] = ASPX_Inc_ConfigSetting.NewDays
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.NewDays = value
      End Set
   End Property

   ''' <summary>
   ''' Forwards the module's skin identifier. This page reads only show_cssjs, never SysSkinID
   ''' directly.
   ''' </summary>
   Public Property [SysSkinID] As Object
      Get
          [SysSkinID] = ASPX_Inc_ConfigSetting.SysSkinID
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.SysSkinID = value
      End Set
   End Property

   Public Property [CateJobID] As Object
      Get
          [CateJobID] = ASPX_Inc_ConfigSetting.CateJobID
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.CateJobID = value
      End Set
   End Property

   Public Property [IndexTitle] As Object
      Get
          [IndexTitle] = ASPX_Inc_ConfigSetting.IndexTitle
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.IndexTitle = value
      End Set
   End Property

   Public Property [IndexFileName] As Object
      Get
          [IndexFileName] = ASPX_Inc_ConfigSetting.IndexFileName
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.IndexFileName = value
      End Set
   End Property

   Public Property [IndexKeywords] As Object
      Get
          [IndexKeywords] = ASPX_Inc_ConfigSetting.IndexKeywords
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.IndexKeywords = value
      End Set
   End Property

   Public Property [IndexDescription] As Object
      Get
          [IndexDescription] = ASPX_Inc_ConfigSetting.IndexDescription
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.IndexDescription = value
      End Set
   End Property

   Public Property [SplitText] As Object
      Get
          [SplitText] = ASPX_Inc_ConfigSetting.SplitText
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.SplitText = value
      End Set
   End Property

   Public Property [rsskin] As Object
      Get
          [rsskin] = ASPX_Inc_ConfigSetting.rsskin
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.rsskin = value
      End Set
   End Property

   Public Property [sqlskin] As Object
      Get
          [sqlskin] = ASPX_Inc_ConfigSetting.sqlskin
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.sqlskin = value
      End Set
   End Property

   Public Property [show_indextemplate] As Object
      Get
          [show_indextemplate] = ASPX_Inc_ConfigSetting.show_indextemplate
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_indextemplate = value
      End Set
   End Property

   ''' <summary>
   ''' This is the value Sytavex_Net_Page_Init renders into the cssjs textarea. It is read only
   ''' after ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init has run.
   ''' </summary>
   Public Property [show_cssjs] As Object
      Get
          [show_cssjs] = ASPX_Inc_ConfigSetting.show_cssjs
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_cssjs = value
      End Set
   End Property

   Public Property [show_header] As Object
      Get
          [show_header] = ASPX_Inc_ConfigSetting.show_header
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_header = value
      End Set
   End Property

   Public Property [show_bottom] As Object
      Get
          [show_bottom] = ASPX_Inc_ConfigSetting.show_bottom
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_bottom = value
      End Set
   End Property

   Public Property [show_searchtemplate] As Object
      Get
          [show_searchtemplate] = ASPX_Inc_ConfigSetting.show_searchtemplate
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_searchtemplate = value
      End Set
   End Property

   Public Property [show_sitemaptemplate] As Object
      Get
          [show_sitemaptemplate] = ASPX_Inc_ConfigSetting.show_sitemaptemplate
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.show_sitemaptemplate = value
      End Set
   End Property

   Public Property [dataskin] As Object
      Get
          [dataskin] = ASPX_Inc_ConfigSetting.dataskin
      End Get
      Set(ByVal value As Object)
          ASPX_Inc_ConfigSetting.dataskin = value
      End Set
   End Property
#End Region

''' <summary>
''' Runs on the page's Load event. The three steps must stay in this order: set the host, create the
''' modules, then render.
''' </summary>
Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
' The host reference must be set before Sytavex_Net_InitIncludeFiles, because that routine copies
' it into every module it creates; called earlier, each module would receive Nothing.
Sytavex_Net_Host_Class_Object=Me
Call Sytavex_Net_InitIncludeFiles()
' Must come after Sytavex_Net_InitIncludeFiles. Page init calls methods on all four module fields,
' and they are Nothing until that routine creates them.
Call Sytavex_Net_Page_Init()
End Sub

''' <summary>
''' Writes the reset, body and outer-box rules. Each line ends with csscontent and then CR-LF; this
''' class never assigns csscontent, so while it is Nothing it adds nothing to the output.
''' </summary>
Private Sub layout()
' The universal margin/padding reset comes first. The more specific rules written after it, such
' as #main padding:15px, then set the spacing that is actually used.
Response.Write ("*{" & csscontent &vbCrLf)
Response.Write ("	margin:0;padding:0;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("body{font-family:Arial, Helvetica, sans-serif;font-size:12px;}" & csscontent &vbCrLf)
' #bao is a 600px-wide box centred by margin:auto with a 1px border. The border is outside the
' width, so the box is 602px across in content-box sizing.
Response.Write ("#bao{" & csscontent &vbCrLf)
Response.Write ("	width:600px;" & csscontent &vbCrLf)
Response.Write ("	margin:auto;" & csscontent &vbCrLf)
Response.Write ("	background:#EFF2F7;" & csscontent &vbCrLf)
Response.Write ("	border:1px solid #DDD;" & csscontent &vbCrLf)
' This single written line both closes the #bao rule and opens #header. The CSS is unchanged
' whether rules share a line or not.
Response.Write ("}#header{" & csscontent &vbCrLf)
Response.Write ("	border-bottom:1px solid #DDD;" & csscontent &vbCrLf)
Response.Write ("	background:#EFF2F7;" & csscontent &vbCrLf)
' overflow:hidden makes #header enclose its floated img and h2. Without it the header's background
' and bottom border would collapse above the floats.
Response.Write ("	overflow:hidden;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#header img{" & csscontent &vbCrLf)
Response.Write ("	float:left;" & csscontent &vbCrLf)
Response.Write ("	margin:10px 0;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#header h2{" & csscontent &vbCrLf)
Response.Write ("	float:right;" & csscontent &vbCrLf)
Response.Write ("	margin:10px 0;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
End Sub
''' <summary>
''' Writes the form-area rules. It is called from style after layout, so these rules appear later in
''' the stylesheet than the reset.
''' </summary>
Private Sub main()
' 15px of padding on every side of #main keeps the field rows away from the #bao border.
Response.Write ("#main{" & csscontent &vbCrLf)
Response.Write ("	padding:15px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#main div{" & csscontent &vbCrLf)
Response.Write ("	border:1px solid #CFDFE5;" & csscontent &vbCrLf)
' As with #header, this makes each row div wrap its floated label, input or button, so the row
' border surrounds them.
Response.Write ("	overflow:hidden;" & csscontent &vbCrLf)
Response.Write ("	margin-top:5px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#main div b{" & csscontent &vbCrLf)
Response.Write ("	float:left;" & csscontent &vbCrLf)
' height and line-height are both 32px, so a single line of label text is vertically centred. The
' 1px right border separates the label from the field.
Response.Write ("	height:32px;text-align:center;line-height:32px;border-right:1px solid #CFDFE5;text-indent: 8px;" & csscontent &vbCrLf)
Response.Write ("	color:#000;font-weight:600;width:120px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#main div input{" & csscontent &vbCrLf)
' Under content-box sizing, the input is 22px high plus 5px top and 5px bottom padding, which
' gives 32px and matches the label height. The 3px top margin then sets it slightly inside the
' row.
Response.Write ("	float:left;height:22px;width:462px;color:#000;padding:5px 0;text-indent: 5px;" & csscontent &vbCrLf)
Response.Write ("	margin:3px 0 0 2px;" & csscontent &vbCrLf)
Response.Write ("} " & csscontent &vbCrLf)
' The button gets the same 3px 0 0 2px margin and 22px height as the input, so both sit at the
' same offset within a row.
Response.Write ("#main div button{" & csscontent &vbCrLf)
Response.Write ("	float:left;" & csscontent &vbCrLf)
Response.Write ("	width:100px;" & csscontent &vbCrLf)
Response.Write ("	padding:5px 5px;" & csscontent &vbCrLf)
Response.Write ("	margin:3px 0 0 2px;" & csscontent &vbCrLf)
Response.Write ("	height:22px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
' The textarea shares the input's 462px width and has a 2px left margin, so its edge lines up with
' the single-line inputs.
Response.Write ("#main div textarea{" & csscontent &vbCrLf)
Response.Write ("	height:250px;" & csscontent &vbCrLf)
Response.Write ("	margin:2px 0 0 2px;" & csscontent &vbCrLf)
Response.Write ("	width:462px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
Response.Write ("#main #button{" & csscontent &vbCrLf)
Response.Write ("	margin-top:5px;" & csscontent &vbCrLf)
Response.Write ("}" & csscontent &vbCrLf)
End Sub
''' <summary>
''' Wraps the output of layout and then main in a style element. Swapping the two calls would move
''' the reset after the specific rules in the stylesheet.
''' </summary>
Private Sub style()
Response.Write ("<style type=""text/css"">" & csscontent &vbCrLf)
' CSS parsers skip the <!-- and --> tokens inside a style element, so this wrapping leaves the
' rules between them intact.
Response.Write ("<!--" & csscontent &vbCrLf)
layout()
main()
Response.Write ("-->" & csscontent &vbCrLf)
Response.Write ("</style>" & csscontent &vbCrLf)
End Sub
		''' <summary>
		''' Closes the connection before unloading, since CloseConn forwards to the connection
		''' module and would throw once that module is set to Nothing.
		''' </summary>
		'站点样式表: 显示当前皮肤(设置中的 SysSkinID)的 CSS/JS, 提交到 CssUpdate.aspx 保存
		Private Sub Sytavex_Net_Page_Init()
      Dim HTTP_REFERER,Server_v3,Server_v4
		' Runs each module's page init in creation order before any HTML is written. The
		' configuration module runs last, and show_cssjs is read from it below.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		' The charset fragment comes from _Inc_Const, a different class from this page's own
		' Shared Charsetutf8. It is written verbatim inside head, ahead of the title.
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Site style sheet</title>")
		Call style()
		Response.Write("</head><body><h3>Style sheet of the active skin</h3>")
		' Concatenating with "" turns a Nothing value into an empty string before encoding.
		' HtmlEncode escapes characters such as < and &, so stylesheet text containing a closing
		' textarea tag stays inside the field. The posted field name is cssjs.
		Response.Write("<form method=""post"" action=""CssUpdate.aspx""><p><textarea name=""cssjs"" rows=""25"" cols=""100"">" & Server.HtmlEncode(show_cssjs & "") & "</textarea></p>")
		' This completes the markup; the cleanup below writes no further output.
		Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
		' From here to the end of the routine, a runtime error is ignored and execution resumes at
		' the next statement here. This includes an error thrown inside a called routine, which
		' abandons the rest of that routine.
		On Error Resume Next
		 ' CloseConn goes through ASPX_Conn, so it has to run while the modules are still loaded.
		 ' If it fails, the unload below still runs.
		 Call CloseConn
		' Clears all four module fields. After this, every forwarding member of the page fails,
		' and Page_Load has nothing left to do once this routine returns.
		Call Sytavex_Net_UnloadIncludeFiles()
		End Sub
End Class
