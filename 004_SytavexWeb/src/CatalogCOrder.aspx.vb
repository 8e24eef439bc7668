' Renders an admin page that lists catalog rows grouped under each top-level catalog, with one
' editable order box per row, inside a single form posted to the update handler. Page_Load stores
' the page as host, then builds three includes: connection, admin and function helpers.
' Sytavex_Net_Page_Init then runs each include's page init and writes the whole HTML table from
' two nested recordset loops. Most other members forward to those includes or to their nested
' members, so they work only while the include fields are set. The shared properties return fixed
' constants and need no instance.
Imports System.Web.UI

Partial Public Class _Admin_CatalogCOrder
   Inherits System.Web.UI.Page
   ''' <summary>
   ''' Set to the page itself in Page_Load. Sytavex_Net_InitIncludeFiles copies this reference into
   ''' each include's field of the same name.
   ''' </summary>
   Public Sytavex_Net_Host_Class_Object As Object
   ''' <summary>
   ''' These fields are declared As Object, so every use is late-bound. rs and trs hold whatever
   ''' objects Conn.Execute and CreateObject return, and calls on them such as EOF, MoveNext and
   ''' Close are resolved at run time.
   ''' </summary>
   Public sql As Object
   Public rs As Object
   Public trs As Object
   Public uporders As Object
   Public doorders As Object
   ''' <summary>
   ''' Holds the ID of the top-level catalog the outer loop is on. It is concatenated into the inner
   ''' query, so it must be read from the current outer row before trs is opened.
   ''' </summary>
   Public RootID As Object
   ''' <summary>
   ''' Not a counter here: it holds the "&lt;MainID&gt;_&lt;ID&gt;" key of the current inner row,
   ''' reused for both the hidden value and the text box name.
   ''' </summary>
   Public i As Object
   Public IsSqlDataBase As Object
   Public HttpUrl As Object
   Public SytavexCopyRight As Object
   Public SytavexXMLConfig As Object
   Public DataBaseName As Object
   Public ExtName As Object
   Public SqlLocalName As Object
   Public SqlDatabaseName As Object
   Public SqlUsername As Object
   Public SqlPassword As Object
   Public AdminCheckID As Object
   Public AdminCheckUserName As Object
   Public AdminCheckPassWord As Object
   Public AdminCheckIsAdmin As Object
   Public AdminCheckLoginState As Object
   ''' <summary>
   ''' These three fields are Nothing until Sytavex_Net_InitIncludeFiles runs and again after
   ''' Sytavex_Net_UnloadIncludeFiles.
   ''' </summary>
   Public ASPX_Conn As _Conn
   Public ASPX_Admin_Admin As _Admin_Admin
   Public ASPX_Admin_Function As _Admin_Function
   ''' <summary>
   ''' The includes are built in a fixed order (connection, admin, function helpers). When each
   ''' later include's init runs, the earlier include fields on this page are already set.
   ''' </summary>
   Public Sub Sytavex_Net_InitIncludeFiles()
      ASPX_Conn = New _Conn
      ' Each include gets the host reference before its own Sytavex_Net_InitIncludeFiles runs, so
      ' that init can already reach the page through it. Keep this assignment ahead of the init
      ' call for all three includes.
      ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
      ASPX_Conn.Sytavex_Net_InitIncludeFiles()
      ASPX_Admin_Admin = New _Admin_Admin
      ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
      ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
      ASPX_Admin_Function = New _Admin_Function
      ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
      ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
   End Sub
   ''' <summary>
   ''' Only valid after Sytavex_Net_InitIncludeFiles. If an include field is still Nothing, its
   ''' unload call throws, and the includes after it are neither unloaded nor cleared.
   ''' </summary>
   Public Sub Sytavex_Net_UnloadIncludeFiles()
      ' The includes are unloaded in the order they were created, and each field is cleared right
      ' after its own unload.
      ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
      ASPX_Conn = Nothing
      ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
      ASPX_Admin_Admin = Nothing
      ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
      ASPX_Admin_Function = Nothing
   End Sub
   ''' <summary>
   ''' This handler has no postback check, so on every request the includes are rebuilt and the full
   ''' table is written again.
   ''' </summary>
   Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
      ' The page must be stored as the host before the includes are built, because
      ' Sytavex_Net_InitIncludeFiles hands this field to each include. If it were set later, every
      ' include would receive Nothing.
      Sytavex_Net_Host_Class_Object = Me
      ' Sytavex_Net_Page_Init runs after this call so that every wrapper in this class already has
      ' a live include instance to forward to.
      Sytavex_Net_InitIncludeFiles()
      Sytavex_Net_Page_Init()
   End Sub

   '版块排序: 按一级栏目分组, 每个栏目一个排序框 order_<上级ID>_<ID>, oId 列出 <上级ID>_<ID>; 提交到 CatalogUpdate.aspx?RotType=5
   Public Sub Sytavex_Net_Page_Init()
      ' The queries below read Conn through the forwarding property, so ASPX_Conn must exist
      ' before this point. The three include inits run in the same order the includes were built.
      ASPX_Conn.Sytavex_Net_Page_Init()
      ASPX_Admin_Admin.Sytavex_Net_Page_Init()
      ASPX_Admin_Function.Sytavex_Net_Page_Init()
      ' The page is produced entirely by Response.Write. The head's charset tag comes from
      ' _Inc_Const.Charsetutf8.
      Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Board order</title></head><body>")
      ' All rows sit inside this one form, so a single submit sends every oId and every order_
      ' field together. The browser sends them in document order, one oId per row.
      Response.Write("<form method=""post"" action=""CatalogUpdate.aspx?RotType=5""><table border=""1""><tr><th>Catalog</th><th>Order</th></tr>")
      ' Only top-level catalogs (MainID=0) are selected. They are sorted by ShowOrders with ID as
      ' the tie-breaker, which fixes the order of the groups on the page.
      sql = "select ID,MainID,title,ShowOrders from sytavex_catalog where MainID=0 order by ShowOrders,ID"
      rs = Conn.Execute(sql)
      ' With no top-level rows this loop is skipped, and the form still renders with just the
      ' header row and the Save button.
      Do While Not rs.EOF
         RootID = rs("ID")
         ' A new recordset object is made for each top-level row. The inner walk therefore never
         ' moves the outer rs.
         trs = CreateObject(_Inc_Const.CE_RS)
         ' This query fetches the root row and its direct children only; a row whose MainID points
         ' at a child is not matched. Sorting by MainID puts the root first, because its MainID is
         ' 0 and each child's is RootID, as long as that is above 0. Example: root 3 with children
         ' 7 (ShowOrders 2) and 9 (ShowOrders 1) comes back as 3, 9, 7. The arguments 1, 1 are
         ' ADO's keyset cursor and read-only lock.
         trs.Open("select ID,MainID,title,ShowOrders from sytavex_catalog where ID=" & RootID & " or MainID=" & RootID & " order by MainID,ShowOrders,ID", Conn, 1, 1)
         Do While Not trs.EOF
            ' For the example above, i becomes "0_3", then "3_9", then "3_7". A root key always
            ' starts with "0_" because the outer query returns only MainID=0 rows.
            i = trs("MainID") & "_" & trs("ID")
            ' IIf evaluates both branches, but both are plain literals, so this changes nothing.
            ' Root rows are bold, and child rows get an indent and a dash. Appending "" before
            ' HtmlEncode turns a null title into an empty string. The hidden oId sits in the same
            ' cell, so each row posts exactly one key.
            Response.Write("<tr><td>" & IIf(trs("MainID") = 0, "<b>", "&nbsp;&nbsp;- ") & Server.HtmlEncode(trs("title") & "") & IIf(trs("MainID") = 0, "</b>", "") & "<input type=""hidden"" name=""oId"" value=""" & i & """ /></td>")
            ' The text box name carries the same key as the hidden oId, so a posted key "3_9"
            ' pairs with the field order_3_9. The box starts with the row's current ShowOrders
            ' value.
            Response.Write("<td><input type=""text"" name=""order_" & i & """ value=""" & trs("ShowOrders") & """ size=""4"" /></td></tr>")
            trs.MoveNext()
         Loop
         ' Each group's recordset is closed here, before the outer MoveNext, so it is released
         ' before the next top-level row creates its own.
         trs.Close()
         rs.MoveNext()
      Loop
      rs.Close()
      ' This closes the table, form and document that were opened by the writes at the top of this
      ' method.
      Response.Write("</table><p><input type=""submit"" value=""Save order"" /></p></form></body></html>")
   End Sub
#Region "--------动态语句转化成静态语句"
   ''' <summary>
   ''' Conn, ConnStr and DB keep no value on the page: each Get reads ASPX_Conn's member and each
   ''' Set writes it. Outside the window from Sytavex_Net_InitIncludeFiles to unload, ASPX_Conn is
   ''' Nothing and any access throws.
   ''' </summary>
   Public Property Conn()
      Get
         Conn = ASPX_Conn.Conn
      End Get
      Set(ByVal value)
         ASPX_Conn.Conn = value
      End Set
   End Property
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
   ''' CloseConn and CloseRs return whatever ASPX_Conn returns. The page keeps no cleanup state of
   ''' its own.
   ''' </summary>
   Public Function CloseConn()
      CloseConn = ASPX_Conn.CloseConn
   End Function
   Public Function CloseRs()
      CloseRs = ASPX_Conn.CloseRs
   End Function
#End Region

   ''' <summary>
   ''' These shared properties work without an instance and before any include exists. Each one
   ''' returns the matching _Inc_Const value.
   ''' </summary>
   Public Shared ReadOnly Property CE_Conn()
      Get
         CE_Conn = _Inc_Const.CE_Conn
      End Get
   End Property

   Public Shared ReadOnly Property CE_RS()
      Get
         CE_RS = _Inc_Const.CE_RS
      End Get
   End Property

   Public Shared ReadOnly Property CE_FSO()
      Get
         CE_FSO = _Inc_Const.CE_FSO
      End Get
   End Property

   Public Shared ReadOnly Property CE_HTTP()
      Get
         CE_HTTP = _Inc_Const.CE_HTTP
      End Get
   End Property

   Public Shared ReadOnly Property Charsetutf8()
      Get
         Charsetutf8 = _Inc_Const.Charsetutf8
      End Get
   End Property

   ''' <summary>
   ''' These word-size constants agree with each other: 4 bytes of 8 bits give the 32 returned by
   ''' BITS_TO_A_WORD.
   ''' </summary>
   Public Shared ReadOnly Property BITS_TO_A_BYTE()
      Get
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

   ''' <summary>
   ''' This string holds the 64 symbols of the standard Base64 alphabet in index order, followed by
   ''' "=" as the padding character at index 64.
   ''' </summary>
   Public Shared ReadOnly Property BASE_64_CHARACTERS()
      Get
         BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/="
      End Get
   End Property

#Region "/Inc/Class_MD5.aspx --------动态语句转化成静态语句"
   ''' <summary>
   ''' These instance properties read and write members of ASPX_Admin_Function. They therefore need
   ''' Sytavex_Net_InitIncludeFiles to have run.
   ''' </summary>
   Public Property InstalledObjects()
      Get
         Return ASPX_Admin_Function.InstalledObjects
      End Get
      Set(ByVal value)
         ASPX_Admin_Function.InstalledObjects = value
      End Set
   End Property
   Public Property o()
      Get
         o = ASPX_Admin_Function.o
      End Get
      Set(ByVal value)
         ASPX_Admin_Function.o = value
      End Set
   End Property
   ''' <summary>
   ''' This property reaches two levels down, into ASPX_Admin_Function's ASPX_Inc_MD5 member. Both
   ''' objects must be set, or the access throws.
   ''' </summary>
   Public Property m_lOnBits()
      Get
         Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
      End Get
      Set(ByVal value)
         ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
      End Set
   End Property
   Public Property m_l2Power()
      Get
         Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
      End Get
      Set(ByVal value)
         ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
      End Set
   End Property
#End Region

#Region "Inc/Class_NoSqlHack.aspx --------动态语句转化成静态语句"
   ''' <summary>
   ''' Each of these properties goes straight through to ASPX_Admin_Function.ASPX_Inc_NoHack with no
   ''' page-side copy. A value set here is what that include's own member then holds.
   ''' </summary>
   Public Property server_v1()
      Get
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
#End Region


#Region "/Inc/Class_Base64.aspx --------动态语句转化成静态语句"
   ''' <summary>
   ''' This is separate from the shared BASE_64_CHARACTERS above. It reads and writes the Base64
   ''' include's instance member, so setting it leaves the shared constant unchanged.
   ''' </summary>
   Public Property sBASE_64_CHARACTERS()
      Get
         sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
      End Get
      Set(ByVal value)
         ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
      End Set
   End Property
#End Region

#Region "/Inc/Class_md5.asp --------动态语句转化成静态语句"
   ''' <summary>
   ''' Each wrapper in this region passes its arguments on as given and returns the target's result.
   ''' The page adds no checks, so null or empty arguments reach the target unchanged.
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
   ''' The four round-step wrappers are Subs that return nothing. Any effect must come back through
   ''' their ByRef arguments or through state in the MD5 include.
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
   ''' <summary>
   ''' CheckSytavexDomain and SytavexDomainFree take no arguments and return exactly what
   ''' ASPX_Admin_Function returns for them.
   ''' </summary>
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
   ''' RD and Path take their argument ByVal, unlike most wrappers here. A change the target makes
   ''' to its parameter only alters this wrapper's copy and cannot reach the caller's variable.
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
   ''' <summary>
   ''' The shift, add and round helpers forward to ASPX_Admin_Function.ASPX_Inc_MD5, the same member
   ''' used by the FF to II steps and by MD5 further down.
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
   ''' This returns the MD5 include's result for the given message and stype, with nothing added or
   ''' changed on the page side.
   ''' </summary>
   Public Function MD5(ByRef sMessage, ByRef stype)
      MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
   End Function
   ''' <summary>
   ''' These check and icon helpers forward to ASPX_Admin_Function.ASPX_Inc_Function, a third nested
   ''' member that must be set like the MD5 and NoHack ones. All of the first eight take their
   ''' arguments ByVal.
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
   ''' DiffDay and the helpers after it in this region take ByRef parameters, unlike the ByVal check
   ''' helpers just above.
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

#Region "Inc/Class_Base64.asp --------动态语句转化成静态语句"
   ''' <summary>
   ''' All five Base64 helpers go to ASPX_Admin_Function.ASPX_Inc_Base64. Only strAnsi2Unicode takes
   ''' its argument ByRef; the other four use ByVal, so changes made by the target cannot reach
   ''' their callers.
   ''' </summary>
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
   Public Function strAnsi2Unicode(ByRef asContents)
      strAnsi2Unicode = ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
   End Function
#End Region
End Class
