' Handles one form post that adds, renames or deletes a row of Sytavex_ShowClass. Page_Load sets
' this page as the shared host object and builds three helpers: connection, admin and function. It
' gives each helper that host, initializes it, and then runs Sytavex_Net_Page_Init. Page_Init runs
' one parameterized ADO command chosen by the Action query value, then reports through
' ReturnMsgBox with ShowClass.aspx as the target. Nearly every other member forwards to one of
' those helpers, so code holding the host can reach their members through this page; none of them
' works until the helpers exist.
Partial Public Class _Admin_ShowUpdate
Inherits System.Web.UI.Page


''' <summary>
''' The page itself once Page_Load runs; each helper is handed this reference before its own
''' initialization.
''' </summary>
Public Sytavex_Net_Host_Class_Object
Public sql 
Public rs 
''' <summary>
''' Holds the numeric ID from the query string once Sytavex_Net_Page_Init has run; it is 0 when ID
''' is missing or not numeric.
''' </summary>
Public i 
Public sql1 
Public rs1 
Public sql2 
Public rs2 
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

''定义引用文件开始
Public ASPX_Conn As _Conn
''' <summary>
''' Like ASPX_Conn, these stay Nothing until Sytavex_Net_InitIncludeFiles runs, so every forwarding
''' member below throws a NullReferenceException if it is used earlier.
''' </summary>
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function

''定义通用函数文件

 Public Sub New()
'/*结束*/
End Sub

''初始化通用函数文件和生成文件
Sub Sytavex_Net_InitIncludeFiles()

' The connection helper is built first, then the admin and function helpers; each one's init runs
' right after it receives the host.
ASPX_Conn = New _Conn
' The host is assigned before the helper's init call, so the helper already sees this page, not
' Nothing, during its initialization.
ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles()

ASPX_Admin_Admin = New _Admin_Admin
ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()

ASPX_Admin_Function = New _Admin_Function
ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()

End Sub

''释放类占用的空间
Sub Sytavex_Net_UnloadIncludeFiles()
' Only valid after Sytavex_Net_InitIncludeFiles. Each field is set to Nothing after unloading, so a
' second call throws on the first line.
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
ASPX_Conn = Nothing

ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Admin = Nothing

ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
ASPX_Admin_Function = Nothing
End Sub

Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load

' This must come before Sytavex_Net_InitIncludeFiles, because that method copies the field into
' each helper as it builds them.
Sytavex_Net_Host_Class_Object = Me


Call Sytavex_Net_InitIncludeFiles()
' Page_Init reads Conn and calls ReturnMsgBox, which both go through the helpers, so it can only
' run after the helpers are created.
Call Sytavex_Net_Page_Init()
End Sub


Public Property Conn
    Get
        ' Reads and writes go straight to the connection helper; this page keeps no copy, so a
        ' value set here is the one the helper uses.
        Conn = ASPX_Conn.Conn
    End Get

    Set(ByVal Value)
        ASPX_Conn.Conn = Value
    End Set
End Property
Public Property ConnStr
    Get
        ConnStr = ASPX_Conn.ConnStr
    End Get

    Set(ByVal Value)
        ASPX_Conn.ConnStr = Value
    End Set
End Property
Public Property DB
    Get
        DB = ASPX_Conn.DB
    End Get

    Set(ByVal Value)
        ASPX_Conn.DB = Value
    End Set
End Property

''' <summary>
''' Returns whatever the connection helper's CloseConn returns; CloseRs below works the same way.
''' </summary>
Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn
End Function
Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs
End Function


''Inc_Admin.asp中的代码

        ''定义常量
Public Shared ReadOnly Property CE_Conn
    Get
        CE_Conn = "adodb.connection"  '//ADODB.Connection 对象
    End Get
End Property
Public Shared ReadOnly Property CE_RS
    Get
        CE_RS = "adodb.recordset"  '//ADODB.Recordset
    End Get
End Property
Public Shared ReadOnly Property CE_FSO
    Get
        CE_FSO = "scripting.filesystemobject"  '//Scripting.FileSystemObject 对象
    End Get
End Property
Public Shared ReadOnly Property CE_HTTP
    Get
        CE_HTTP = "Microsoft.XMLHTTP"  '//MSXML2.XMLHTTP 对象
    End Get
End Property
Public Shared ReadOnly Property Charsetutf8
    Get
        Charsetutf8 = "utf-8"   '//utf-8编码
    End Get
End Property
Public Shared ReadOnly Property BITS_TO_A_BYTE
    Get
        ' The three sizes are consistent: 8 bits per byte times 4 bytes per word gives the 32 bits
        ' per word stated below.
        BITS_TO_A_BYTE = 8
    End Get
End Property
Public Shared ReadOnly Property BYTES_TO_A_WORD
    Get
        BYTES_TO_A_WORD = 4
    End Get
End Property
Public Shared ReadOnly Property BITS_TO_A_WORD
    Get
        BITS_TO_A_WORD = 32
    End Get
End Property
Public Shared ReadOnly Property BASE_64_CHARACTERS
    Get
        ' 64 symbols in order: 26 upper-case letters, 26 lower-case letters, 10 digits, then + and
        ' /, so a symbol's position in the string is its 6-bit value.
        BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/" '//定义BASE64加密的字符
    End Get
End Property

 
''' <summary>
''' Stored on the function helper; this property only passes gets and sets through.
''' </summary>
Public Property InstalledObjects
    Get
        InstalledObjects = ASPX_Admin_Function.InstalledObjects
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.InstalledObjects = Value
    End Set
End Property
Public Property o
    Get
        o = ASPX_Admin_Function.o
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.o = Value
    End Set
End Property

Public Property m_lOnBits
    Get
        ' Reached two levels deep, through the function helper's MD5 object, so it also depends on
        ' that helper having created ASPX_Inc_MD5.
        m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
    End Set
End Property
Public Property m_l2Power
    Get
        m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
    End Set
End Property

''' <summary>
''' These NoHack members live on a sub-object of the function helper; this page adds no logic and
''' only passes values through in both directions.
''' </summary>
Public Property server_v1
    Get
        server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
    End Set
End Property
Public Property server_v2
    Get
        server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
    End Set
End Property
Public Property CSB_NoSqlHack_AllStr
    Get
        CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
    End Set
End Property
Public Property CSB_NoSqlHack_Str
    Get
        CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
    End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlGet
    Get
        CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
    End Set
End Property
Public Property CSB_NoSqlHack_ComeUrlPost
    Get
        CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
    End Set
End Property
Public Property CSB_NoSqlHack_Get
    Get
        CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
    End Set
End Property
Public Property CSB_NoSqlHack_Post
    Get
        CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
    End Set
End Property
Public Property CSB_NoSqlHack_i
    Get
        CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
    End Set
End Property

Public Property sBASE_64_CHARACTERS
    Get
        sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get

    Set(ByVal Value)
        ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
    End Set
End Property


''' <summary>
''' Every argument is ByRef and the same variables are passed on, so if the helper changes a ByRef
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
''MD5算法
Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
' The MD5 step routines take a, b, c and d ByRef; if the helper writes back into them, that result
' reaches the caller's variables through this wrapper.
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
Public Function CheckFile(ByRef FilePath )
CheckFile = ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Function ReadText(ByRef Fileurl, ByRef Charset )
ReadText = ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function
Public Function IsObjInstalled(ByRef strClassString)
IsObjInstalled = ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function
Public Function CreateDir(ByRef sPATH )
CreateDir = ASPX_Admin_Function.CreateDir(sPATH)
End Function
Public Function CreateFolder(ByRef sPATH )
CreateFolder = ASPX_Admin_Function.CreateFolder(sPATH)
End Function
Public Function DelFile(ByRef fPath )
DelFile = ASPX_Admin_Function.DelFile(fPath)
End Function
Public Function rannumkey(ByRef digits )
rannumkey = ASPX_Admin_Function.rannumkey(digits)
End Function
Public Function FormatDate(ByRef sTime, ByRef Types )
FormatDate = ASPX_Admin_Function.FormatDate(sTime, Types)
End Function
Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
gotTopic = ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
End Function
Public Function getFileInfo(ByRef FileName )
getFileInfo = ASPX_Admin_Function.getFileInfo(FileName)
End Function
Public Function getPathList(ByRef pathName )
getPathList = ASPX_Admin_Function.getPathList(pathName)
End Function
Public Function getFileIcons(ByRef Sytavex_Net_Str )
getFileIcons = ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function
Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType )
GetTotalSize = ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function
Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType )
DateToStr = ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function
Public Function randomStr(ByRef intLength )
randomStr = ASPX_Admin_Function.randomStr(intLength)
End Function
Public Function CopyFiles(ByRef TempSource, ByRef TempEnd )
CopyFiles = ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
End Function
Public Function DeleteFiles(ByRef FilePath )
DeleteFiles = ASPX_Admin_Function.DeleteFiles(FilePath)
End Function
Public Function FileExist(ByRef FilePath )
FileExist = ASPX_Admin_Function.FileExist(FilePath)
End Function
Public Function DisI(ByRef b )
DisI = ASPX_Admin_Function.DisI(b)
End Function
''' <summary>
''' Unlike most wrappers here, sPath is ByVal, the VB.NET default, so the helper cannot change the
''' caller's variable through it.
''' </summary>
Public Function RD(sPath)
RD = ASPX_Admin_Function.RD(sPath)
End Function
Public Function Path(sPath)
Path = ASPX_Admin_Function.Path(sPath)
End Function
Public Function bc(ByRef t, ByRef s )
bc = ASPX_Admin_Function.bc(t, s)
End Function
Public Function getcode()
getcode = ASPX_Admin_Function.getcode()
End Function
Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content )
SendMyMail = ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function
Public Function PermitLevelIF(ByRef levelstr )
PermitLevelIF = ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function
Public Function LoadHtmlStr(ByRef sPath )
LoadHtmlStr = ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function
Public Function ReadFile(ByRef filePath, ByRef CharSet )
ReadFile = ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function
Public Function showcount(ByRef datatable, ByRef wherestr )
showcount = ASPX_Admin_Function.showcount(datatable, wherestr)
End Function
Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n )
GetContent = ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function
Public Function addzero(ByRef ID )
addzero = ASPX_Admin_Function.addzero(ID)
End Function
Public Function CheckShowTimes(ByRef TheChar, ByRef TheString )
CheckShowTimes = ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function
Public Function CopyFolders(ByRef fromfile, ByRef tofile )
CopyFolders = ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function
Public Function SetArchiveBit(ByRef filepath )
SetArchiveBit = ASPX_Admin_Function.SetArchiveBit(filepath)
End Function
Public Function ReplaceBadChar(ByRef strChar )
ReplaceBadChar = ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function
Public Function LShift(ByRef lValue, ByRef iShiftBits )
LShift = ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function
Public Function RShift(ByRef lValue, ByRef iShiftBits )
RShift = ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function
Public Function RotateLeft(ByRef lValue, ByRef iShiftBits )
RotateLeft = ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function
Public Function AddUnsigned(ByRef lX, ByRef lY )
AddUnsigned = ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function
Public Function md5_F(ByRef x, ByRef y, ByRef z )
md5_F = ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function
Public Function md5_G(ByRef x, ByRef y, ByRef z )
md5_G = ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function
Public Function md5_H(ByRef x, ByRef y, ByRef z )
md5_H = ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function
Public Function md5_I(ByRef x, ByRef y, ByRef z )
md5_I = ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function
Public Function ConvertToWordArray(ByRef sMessage )
ConvertToWordArray = ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Function WordToHex(ByRef lValue )
WordToHex = ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
''' <summary>
''' Forwards both the message and the stype argument unchanged to the MD5 object and returns its
''' result as is.
''' </summary>
Public Function MD5(ByRef sMessage, byRef stype)
MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
End Function


''' <summary>
''' These Inc_Function wrappers take their arguments ByVal, so they only read the caller's values.
''' </summary>
Public Function InStrCheck( cValue,  iValue )
InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck( cValue,  iValue )
End Function
Public Function CheckRadio( sValue,  cValue )
CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio( sValue,  cValue )
End Function
Public Function MCheckRadio( sValue,  cValue )
MCheckRadio =ASPX_Admin_Function.ASPX_Inc_Function. MCheckRadio( sValue,  cValue )
End Function
Public Function CheckSelect( sValue,  cValue )
CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect( sValue,  cValue )
End Function
Public Function CheckNull( sValue,  cValue )
CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull( sValue,  cValue )
End Function
Public Function CheckIsNo( sValue,  isValue,  noValue )
CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo( sValue,  isValue,  noValue )
End Function
Public Function CheckIsValue( cValue,  tValue,  isValue )
CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue( cValue,  tValue,  isValue )
End Function
Public Function TitleSignIcon( tValue )
TitleSignIcon = ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon( tValue )
End Function
Public Function DiffDay(ByRef sTime )
DiffDay = ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function
Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay )
IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function

Public Function MyState(ByRef s )
MyState = ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function
Public Function FilterBadWord(ByRef c, ByRef b )
FilterBadWord = ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function
Public Function StopBadWord(ByRef c, ByRef b )
StopBadWord = ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function
Public Function StopReg(ByRef c, ByRef b )
StopReg = ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
End Function
Public Function htmlencode2(ByRef Sytavex_Net_Str )
htmlencode2 = ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function
Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen )
cutStr = ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function

''' <summary>
''' The encode and decode calls use the Base64 sub-object, whose alphabet is exposed through
''' sBASE_64_CHARACTERS above.
''' </summary>
Public Function Base64Encode(asContents)
Base64Encode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Function Base64Decode(asContents)
Base64Decode = ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Function strUnicodeLen( asContents)
strUnicodeLen = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Function strUnicode2Ansi( asContents)
strUnicode2Ansi = ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
Public Function strAnsi2Unicode(ByRef asContents )
strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function
                 

    '保存显示类别: Action=Add 添加, Action=Edit&ID= 修改, Action=Del&ID= 删除; 名称不能为空
    Public Sub Sytavex_Net_Page_Init()
        ' Each helper gets its own page-init step, in the same order they were built, before this
        ' page reads the request.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Action comes from the query string and ClassName from the posted form; Trim turns a
        ' missing field into "", so an absent name counts as empty.
        Dim Action = Request.QueryString("Action"), ClassName = Trim(Request.Form("ClassName"))
        ' Val reads the leading number, then CInt rounds to even: "12" gives 12, "7abc" gives 7,
        ' "" gives 0, "2.5" gives 2 and "3.5" gives 4. A value outside the Integer range throws
        ' OverflowException.
        i = CInt(Val(Request.QueryString("ID")))
        ' One ADO command runs against the connection held by the connection helper; which
        ' statement it holds depends on Action.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The delete path adds no name or orders parameter; its only parameter is the id appended
        ' below.
        If Action = "Del" Then
            cmd.CommandText = "delete from Sytavex_ShowClass where ID=?"
        Else
            ' The empty-name check covers only the insert and update paths; a delete does not look
            ' at ClassName.
            If ClassName = "" Then ReturnMsgBox("The name must not be empty.", "")
            ' Only an Action of exactly "Add" inserts; any other value, including Edit or a
            ' missing Action, runs the update.
            cmd.CommandText = IIf(Action = "Add", "insert into Sytavex_ShowClass (ClassName,Orders) values (?,?)", "update Sytavex_ShowClass set ClassName=?,Orders=? where ID=?")
            ' In ADO, type 202 is adVarWChar and direction 1 is adParamInput, so the name is sent
            ' as Unicode text with a declared size of 50.
            cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, ClassName))
            ' Type 3 is adInteger with a size of 4 bytes; Orders is parsed like ID, so a blank or
            ' non-numeric value is stored as 0.
            cmd.Parameters.Append(cmd.CreateParameter("orders", 3, 1, 4, CInt(Val(Request.Form("Orders")))))
        End If
        ' ADO binds ? placeholders by position, so the id must be appended last. Example:
        ' Action=Edit&ID=5 with ClassName "News" and Orders "3" binds ("News", 3, 5). For Del the
        ' id is the only parameter.
        If Action <> "Add" Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        ' Runs the statement as is; no recordset is read and the affected row count is not
        ' checked.
        cmd.Execute()
        ' A success message is always sent after Execute returns, with ShowClass.aspx as the
        ' target page.
        ReturnMsgBox("Saved.", "ShowClass.aspx")
    End Sub

End Class
