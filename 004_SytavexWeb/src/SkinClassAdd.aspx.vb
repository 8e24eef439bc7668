' Serves an admin page that shows a form for a new skin and, when posted back with Action=Save,
' inserts the submitted values as one row of Sytavex_Skin. Page_Load sets the host object to the
' page, builds the three helpers through Sytavex_Net_InitIncludeFiles, then runs
' Sytavex_Net_Page_Init. That method first calls each helper's own Page_Init and then handles the
' request. Most other members are thin properties and functions that forward to those helpers,
' some through a second level of members of ASPX_Admin_Function, so they work only between init
' and unload. The insert binds positional parameters whose order must match its column list, and
' the form's field names must match the keys the save branch reads.
Partial Public Class _Admin_SkinClassAdd
Inherits System.Web.UI.Page

'申明共用变量
Public Sytavex_Net_Host_Class_Object,sql,rs
''' <summary>
''' Skin name, code, author and the two preview URLs are set only in the Save branch of
''' Sytavex_Net_Page_Init, from Trim of the posted fields. With no As clause each is an Object, and
''' Trim turns a missing field into an empty string.
''' </summary>
Public SkinCode, SkinTitle, SkinAuthor, FileUrl1, FileUrl2
''' <summary>
''' Template texts from the posted textareas are kept untrimmed. Appending an empty string in the
''' Save branch turns a missing field into an empty string rather than Nothing, so the insert
''' parameter for each of them is a string.
''' </summary>
Public IndexStr, CssJsStr, HeaderStr, BottomStr, SiteMapStr
Public IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword
Public AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
''' <summary>
''' The three helper references are set by Sytavex_Net_InitIncludeFiles and reset to Nothing by
''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below reads one of them.
''' </summary>
Public ASPX_Conn As _Conn
Public ASPX_Admin_Admin As _Admin_Admin
Public ASPX_Admin_Function As _Admin_Function

''' <summary>
''' Builds one helper of each kind for this page instance. Each helper gets the host object before
''' its own Sytavex_Net_InitIncludeFiles, so that init can already reach the page through it.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
    ' Each call makes fresh helpers and overwrites the fields, so a second call without an unload
    ' in between drops the earlier helpers without running their Sytavex_Net_UnloadIncludeFiles.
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
''' Every call here assumes Sytavex_Net_InitIncludeFiles has already run. A field that is still
''' Nothing throws at its Unload call, and the helpers after it are then left loaded.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
    ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
    ' Clearing each field right after its unload means a forwarding member used afterwards throws,
    ' instead of reaching a helper that has already been unloaded.
    ASPX_Conn = Nothing
    ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Admin_Admin = Nothing
    ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
    ASPX_Admin_Function = Nothing
End Sub

'重写 Page_Load 事件
Protected Sub Page_Load(ByVal sender As Object, ByVal e As EventArgs) Handles Me.Load
   ' The host object must be set before Sytavex_Net_InitIncludeFiles, because that method hands
   ' this field to every helper. Set later, each helper would receive Nothing.
   Sytavex_Net_Host_Class_Object = Me
   Me.Sytavex_Net_InitIncludeFiles()
   ' Page logic runs only after the helpers exist. Every pass-through member below dereferences an
   ' ASPX_ field and would throw a NullReferenceException before Sytavex_Net_InitIncludeFiles has
   ' run.
   Me.Sytavex_Net_Page_Init()
End Sub
'定义本页面需要调用的函数
Public Overloads Property Conn()
    Get
        ' The Save branch reads this as the command's ActiveConnection, so whatever ASPX_Conn
        ' holds here is the connection the skin row is written through.
        Return Me.ASPX_Conn.Conn
    End Get
    Set(ByVal Value)
        Me.ASPX_Conn.Conn = Value
    End Set
End Property
Public Overloads Property ConnStr()
    Get
        Return Me.ASPX_Conn.ConnStr
    End Get
    Set(ByVal Value)
        Me.ASPX_Conn.ConnStr = Value
    End Set
End Property
Public Overloads Property DB()
    Get
        Return Me.ASPX_Conn.DB
    End Get
    Set(ByVal Value)
        Me.ASPX_Conn.DB = Value
    End Set
End Property
''' <summary>
''' Returns whatever ASPX_Conn.CloseConn returns; with no As clause the result is typed Object.
''' </summary>
Public Overloads Function CloseConn()
    Return Me.ASPX_Conn.CloseConn()
End Function
Public Overloads Function CloseRs()
    Return Me.ASPX_Conn.CloseRs()
End Function
''' <summary>
''' These shared constants need no instance and no helper, unlike the forwarding members, so they
''' can be read before Sytavex_Net_InitIncludeFiles and after unload.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
    Get
        Return "Conn"
    End Get
End Property
Public Shared ReadOnly Property CE_RS()
    Get
        Return "RS"
    End Get
End Property
Public Shared ReadOnly Property CE_FSO()
    Get
        Return "FSO"
    End Get
End Property
Public Shared ReadOnly Property CE_HTTP()
    Get
        Return "HTTP"
    End Get
End Property
''' <summary>
''' Plain text utf-8; the page header at the end of Sytavex_Net_Page_Init writes
''' _Inc_Const.Charsetutf8, not this property.
''' </summary>
Public Shared ReadOnly Property Charsetutf8()
    Get
        Return "utf-8"
    End Get
End Property
''' <summary>
''' The three size constants agree: 8 bits per byte times 4 bytes per word gives the 32 bits per
''' word returned further down.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE()
    Get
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
''' <summary>
''' Sixty-five characters: the equals sign sits at index 0, then A at 1, Z at 26, a at 27, z at 52,
''' 0 at 53, 9 at 62, plus at 63 and slash at 64.
''' </summary>
Public Shared ReadOnly Property BASE_64_CHARACTERS()
    Get
        Return "=ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
    End Get
End Property
''' <summary>
''' InstalledObjects and o reach ASPX_Admin_Function directly. The properties after them, through
''' sBASE_64_CHARACTERS, go one level deeper into its ASPX_Inc_MD5, ASPX_Inc_NoHack or
''' ASPX_Inc_Base64 members.
''' </summary>
Public Overloads Property InstalledObjects()
    Get
        Return Me.ASPX_Admin_Function.InstalledObjects
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.InstalledObjects = Value
    End Set
End Property
Public Overloads Property o()
    Get
        Return Me.ASPX_Admin_Function.o
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.o = Value
    End Set
End Property
''' <summary>
''' Chains through ASPX_Admin_Function to its ASPX_Inc_MD5 member, so both must be non-Nothing.
''' Setting it replaces the value held in that nested helper, so the change is seen by any code
''' holding the same helper.
''' </summary>
Public Overloads Property m_lOnBits()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
    End Set
End Property
Public Overloads Property m_l2Power()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
    End Set
End Property
''' <summary>
''' Reads and writes land on ASPX_Admin_Function.ASPX_Inc_NoHack, and the page keeps no copy of its
''' own, so a value set here is the one that helper holds.
''' </summary>
Public Overloads Property server_v1()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
    End Set
End Property
Public Overloads Property server_v2()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_AllStr()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_Str()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_ComeUrlGet()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_ComeUrlPost()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_Get()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_Post()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
    End Set
End Property
Public Overloads Property CSB_NoSqlHack_i()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
    End Set
End Property
''' <summary>
''' Separate from the shared BASE_64_CHARACTERS above: this one lives on
''' ASPX_Admin_Function.ASPX_Inc_Base64, can be reassigned and needs the helpers to exist.
''' </summary>
Public Overloads Property sBASE_64_CHARACTERS()
    Get
        Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
    End Get
    Set(ByVal Value)
        Me.ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
    End Set
End Property


'定义本页面需要调用的函数
Public Overloads Sub ReturnMsgBox(ByRef message, ByRef gourl)
    ' Parameters are ByRef and forwarded as such, so an assignment the helper makes to message or
    ' gourl reaches a variable passed by the caller. Literal arguments, as in the Save branch,
    ' pass temporary copies instead.
    Me.ASPX_Admin_Function.ReturnMsgBox(message, gourl)
End Sub
 
Public Overloads Sub ReturnNoBox(ByRef gourl)
    Me.ASPX_Admin_Function.ReturnNoBox(gourl)
End Sub
 
Public Overloads Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
    Me.ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
End Sub
 
Public Overloads Sub ReturnHtmlInfo2(ByRef title, ByRef info)
    Me.ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
End Sub
 
Public Overloads Sub ReturnErrMessage(ByRef title, ByRef info)
    Me.ASPX_Admin_Function.ReturnErrMessage(title, info)
End Sub
 
''' <summary>
''' Each function from here on returns the helper's result unchanged, typed Object because no As
''' clause is given.
''' </summary>
Public Overloads Function CheckSytavexDomain()
    Return Me.ASPX_Admin_Function.CheckSytavexDomain()
End Function
Public Overloads Function SytavexDomainFree()
    Return Me.ASPX_Admin_Function.SytavexDomainFree()
End Function
Public Overloads Function CheckFile(ByRef FilePath)
    Return Me.ASPX_Admin_Function.CheckFile(FilePath)
End Function
Public Overloads Function ReadText(ByRef Fileurl, ByRef Charset)
    Return Me.ASPX_Admin_Function.ReadText(Fileurl, Charset)
End Function
Public Overloads Function IsObjInstalled(ByRef strClassString)
    Return Me.ASPX_Admin_Function.IsObjInstalled(strClassString)
End Function
Public Overloads Function CreateDir(ByRef sPATH)
    Return Me.ASPX_Admin_Function.CreateDir(sPATH)
End Function
Public Overloads Function CreateFolder(ByRef sPATH)
    Return Me.ASPX_Admin_Function.CreateFolder(sPATH)
End Function
Public Overloads Function DelFile(ByRef fPath)
    Return Me.ASPX_Admin_Function.DelFile(fPath)
End Function
Public Overloads Function rannumkey(ByRef digits)
    Return Me.ASPX_Admin_Function.rannumkey(digits)
End Function
Public Overloads Function FormatDate(ByRef sTime, ByRef Types)
    Return Me.ASPX_Admin_Function.FormatDate(sTime, Types)
End Function
Public Overloads Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
    Return Me.ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
End Function
Public Overloads Function getFileInfo(ByRef FileName)
    Return Me.ASPX_Admin_Function.getFileInfo(FileName)
End Function
Public Overloads Function getPathList(ByRef pathName)
    Return Me.ASPX_Admin_Function.getPathList(pathName)
End Function
Public Overloads Function getFileIcons(ByRef Sytavex_Net_Str)
    Return Me.ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
End Function
Public Overloads Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
    Return Me.ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
End Function
Public Overloads Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
    Return Me.ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function
Public Overloads Function randomStr(ByRef intLength)
    Return Me.ASPX_Admin_Function.randomStr(intLength)
End Function
Public Overloads Function CopyFiles(ByRef TempSource, ByRef TempEnd)
    Return Me.ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
End Function
Public Overloads Function DeleteFiles(ByRef FilePath)
    Return Me.ASPX_Admin_Function.DeleteFiles(FilePath)
End Function
Public Overloads Function FileExist(ByRef FilePath)
    Return Me.ASPX_Admin_Function.FileExist(FilePath)
End Function
Public Overloads Function DisI(ByRef b)
    Return Me.ASPX_Admin_Function.DisI(b)
End Function
''' <summary>
''' RD and Path take sPath ByVal, unlike most forwarders here, so a change the helper makes to it
''' stays inside the call; the brackets only escape the name.
''' </summary>
Public Overloads Function RD(ByVal sPath)
    Return Me.ASPX_Admin_Function.RD([sPath])
End Function
Public Overloads Function Path(ByVal sPath)
    Return Me.ASPX_Admin_Function.Path([sPath])
End Function
Public Overloads Function bc(ByRef t, ByRef s)
    Return Me.ASPX_Admin_Function.bc(t, s)
End Function
Public Overloads Function getcode()
    Return Me.ASPX_Admin_Function.getcode()
End Function
Public Overloads Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
    Return Me.ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
End Function
Public Overloads Function PermitLevelIF(ByRef levelstr)
    Return Me.ASPX_Admin_Function.PermitLevelIF(levelstr)
End Function
Public Overloads Function LoadHtmlStr(ByRef sPath)
    Return Me.ASPX_Admin_Function.LoadHtmlStr(sPath)
End Function
Public Overloads Function ReadFile(ByRef filePath, ByRef CharSet)
    Return Me.ASPX_Admin_Function.ReadFile(filePath, CharSet)
End Function
Public Overloads Function showcount(ByRef datatable, ByRef wherestr)
    Return Me.ASPX_Admin_Function.showcount(datatable, wherestr)
End Function
Public Overloads Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
    Return Me.ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
End Function
Public Overloads Function addzero(ByRef ID)
    Return Me.ASPX_Admin_Function.addzero(ID)
End Function
Public Overloads Function CheckShowTimes(ByRef TheChar, ByRef TheString)
    Return Me.ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
End Function
Public Overloads Function CopyFolders(ByRef fromfile, ByRef tofile)
    Return Me.ASPX_Admin_Function.CopyFolders(fromfile, tofile)
End Function
Public Overloads Function SetArchiveBit(ByRef filepath)
    Return Me.ASPX_Admin_Function.SetArchiveBit(filepath)
End Function
Public Overloads Function ReplaceBadChar(ByRef strChar)
    Return Me.ASPX_Admin_Function.ReplaceBadChar(strChar)
End Function
''' <summary>
''' The MD5 forwarders from here through MD5 chain through ASPX_Admin_Function.ASPX_Inc_MD5 and need
''' that nested member to be set.
''' </summary>
Public Overloads Function LShift(ByRef lValue, ByRef iShiftBits)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
End Function
Public Overloads Function RShift(ByRef lValue, ByRef iShiftBits)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
End Function
Public Overloads Function RotateLeft(ByRef lValue, ByRef iShiftBits)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
End Function
Public Overloads Function AddUnsigned(ByRef lX, ByRef lY)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
End Function
Public Overloads Function md5_F(ByRef x, ByRef y, ByRef z)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
End Function
Public Overloads Function md5_G(ByRef x, ByRef y, ByRef z)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
End Function
Public Overloads Function md5_H(ByRef x, ByRef y, ByRef z)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
End Function
Public Overloads Function md5_I(ByRef x, ByRef y, ByRef z)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
End Function
''' <summary>
''' These four are Subs and return nothing, so the caller sees only what the helper writes into the
''' ByRef arguments, which are forwarded by reference, or into its own state.
''' </summary>
Public Overloads Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
End Sub
Public Overloads Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
End Sub
Public Overloads Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
End Sub
Public Overloads Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    Me.ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
End Sub
Public Overloads Function ConvertToWordArray(ByRef sMessage)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function
Public Overloads Function WordToHex(ByRef lValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function
Public Overloads Function MD5(ByRef sMessage, ByRef stype)
    Return Me.ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
End Function
''' <summary>
''' These forward to ASPX_Admin_Function.ASPX_Inc_Function. For the ByVal ones, the caller's
''' variables keep their values whatever the helper assigns to its parameters.
''' </summary>
Public Overloads Function InStrCheck(ByVal cValue, ByVal iValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function
Public Overloads Function CheckRadio(ByVal sValue, ByVal cValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function
Public Overloads Function MCheckRadio(ByVal sValue, ByVal cValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function
Public Overloads Function CheckSelect(ByVal sValue, ByVal cValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function
Public Overloads Function CheckNull(ByVal sValue, ByVal cValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function
Public Overloads Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function
Public Overloads Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function
Public Overloads Function TitleSignIcon(ByVal tValue)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function
Public Overloads Function DiffDay(ByRef sTime)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function
Public Overloads Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function
Public Overloads Function MyState(ByRef s)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
End Function
Public Overloads Function FilterBadWord(ByRef c, ByRef b)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
End Function
Public Overloads Function StopBadWord(ByRef c, ByRef b)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
End Function
Public Overloads Function StopReg(ByRef c, ByRef b)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
End Function
Public Overloads Function htmlencode2(ByRef Sytavex_Net_Str)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function
Public Overloads Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function
''' <summary>
''' The Base64 and string-length forwarders go to ASPX_Admin_Function.ASPX_Inc_Base64; all but
''' strAnsi2Unicode take their argument ByVal.
''' </summary>
Public Overloads Function Base64Encode(ByVal asContents)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
End Function
Public Overloads Function Base64Decode(ByVal asContents)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
End Function
Public Overloads Function strUnicodeLen(ByVal asContents)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
End Function
Public Overloads Function strUnicode2Ansi(ByVal asContents)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
End Function
Public Overloads Function strAnsi2Unicode(ByRef asContents)
    Return Me.ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
End Function
'添加皮肤: 名称、代码、作者、预览图、CSS/JS、页头、页脚、首页、搜索页与网站地图模板; Action=Save 保存(名称不能为空)
Public Sub Sytavex_Net_Page_Init()
    ' Helper setup runs in the order Conn, Admin_Admin, Admin_Function. All of it runs before the
    ' Save branch, which reads Conn and calls ReturnMsgBox through these helpers.
    ASPX_Conn.Sytavex_Net_Page_Init()
    ASPX_Admin_Admin.Sytavex_Net_Page_Init()
    ASPX_Admin_Function.Sytavex_Net_Page_Init()
    ' Only the exact query value Save takes this branch. A missing Action reads as Nothing, which
    ' VB compares as an empty string, so a plain visit just writes the form. The form below posts
    ' to SkinClassAdd.aspx?Action=Save, which is how a submit lands here.
    If Request.QueryString("Action") = "Save" Then
        SkinTitle = Trim(Request.Form("SkinTitle")) : SkinCode = Trim(Request.Form("SkinCode")) : SkinAuthor = Trim(Request.Form("SkinAuthor"))
        FileUrl1 = Trim(Request.Form("FileUrl1")) : FileUrl2 = Trim(Request.Form("FileUrl2"))
        CssJsStr = Request.Form("CssJsStr") & "" : HeaderStr = Request.Form("HeaderStr") & "" : BottomStr = Request.Form("BottomStr") & ""
        IndexStr = Request.Form("IndexStr") & "" : SiteMapStr = Request.Form("SiteMapStr") & ""
        ' Trim turns a missing SkinTitle into an empty string too, so both an absent and a blank
        ' name lead to this message call, with an empty target URL.
        If SkinTitle = "" Then ReturnMsgBox("The skin name must not be empty.", "")
        ' Created late-bound through COM, so cmd is typed Object and each member used below is
        ' resolved at run time.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' Eleven positional placeholders: they are bound in the order the parameters are appended,
        ' not by name.
        cmd.CommandText = "insert into Sytavex_Skin (SkinName,SkinCode,SkinAuthor,FileUrl1,FileUrl2,cssjs,header,bottom,indextemplate,searchtemplate,sitemaptemplate) values (?,?,?,?,?,?,?,?,?,?,?)"
        ' The array order is the column order above. For example, the ninth value, IndexStr, lands
        ' in indextemplate, and the tenth lands in searchtemplate; that tenth value is the
        ' SearchStr field, read inline because it has no page field. Moving an entry here without
        ' moving its column swaps data between columns.
        For Each v In New Object() {SkinTitle, SkinCode, SkinAuthor, FileUrl1, FileUrl2, CssJsStr, HeaderStr, BottomStr, IndexStr, Request.Form("SearchStr") & "", SiteMapStr}
            ' Every value is appended in the loop's order, with an empty name, the same type code
            ' and direction, and a size of 1000000.
            cmd.Parameters.Append(cmd.CreateParameter("", 203, 1, 1000000, v))
        Next
        ' A single Execute runs the insert once with all eleven bound values.
        cmd.Execute()
        ' Reached after Execute returns; the message call gets SkinList.aspx as its target.
        ReturnMsgBox("Saved.", "SkinList.aspx")
    End If
    ' The form's action carries Action=Save, so submitting it re-enters this page through the Save
    ' branch above.
    Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Add skin</title></head><body><h3>Add skin</h3><form method=""post"" action=""SkinClassAdd.aspx?Action=Save"">")
    ' Input names here must match the Request.Form keys read in the Save branch. A renamed input
    ' would be read as missing and saved as an empty string.
    Response.Write("<p>Name: <input type=""text"" name=""SkinTitle"" /> Code: <input type=""text"" name=""SkinCode"" /> Author: <input type=""text"" name=""SkinAuthor"" /></p>")
    Response.Write("<p>Preview picture: <input type=""text"" name=""FileUrl1"" size=""40"" /> Large preview: <input type=""text"" name=""FileUrl2"" size=""40"" /></p>")
    ' Each entry is name|label: "BottomStr|Footer" gives a textarea named BottomStr captioned
    ' Footer, and that name is the key the Save branch reads. SearchStr is read there inline
    ' rather than into a field.
    For Each f In New String() {"CssJsStr|CSS and script", "HeaderStr|Header", "BottomStr|Footer", "IndexStr|Home page template", "SearchStr|Search page template", "SiteMapStr|Site map template"}
        ' Split index 1 is the caption and index 0 the field name. The textareas are written
        ' empty, so nothing from an earlier post is shown again.
        Response.Write("<p>" & Split(f, "|")(1) & ":<br /><textarea name=""" & Split(f, "|")(0) & """ rows=""8"" cols=""100""></textarea></p>")
    Next
    Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
End Sub

End Class
