' Saves and deletes for the feedback admin: on each load it reads Action and ID from the query
' string and checks the posted form. It then writes feedback form classes, their fields, or
' replies to and deletions of feedback entries through parameterised ADO commands, and reports
' through ReturnMsgBox with a page to return to. Page_Load makes the page its own host, builds the
' connection helper and the admin function helper, then runs Sytavex_Net_Page_Init, which needs
' both. Apart from the setup methods and the shared properties that return fixed values, the
' members forward reads, writes and calls to those helpers or to the MD5, NoHack, Function and
' Base64 objects the admin helper exposes, so code holding the page can use the helpers' members
' as its own.
Partial Public Class _Admin_FeedUpdate
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Page_Init keeps the record number from ID in i, the main statement in sql, and the statement
    ''' and recordset it runs first in sql1 and rs1; as public Object fields they keep their last
    ''' values after the request's work ends, and calls made on them are late bound.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object,sql,rs,i,sql1,rs1,sql2,rs2 , IsSqlDataBase ,HttpUrl ,SytavexCopyRight ,SytavexXMLConfig ,DataBaseName ,ExtName ,SqlLocalName As Object
        Public SqlDatabaseName,SqlUsername,SqlPassword As Object
    ''' <summary>
    ''' ASPX_Conn backs Conn, ConnStr, DB, CloseConn and CloseRs; ASPX_Admin_Function backs every
    ''' other forwarding member, including those that reach its MD5, NoHack, Base64 and Function
    ''' sub-objects.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Function As _Admin_Function

    ''' <summary>
    ''' Builds nothing, so both helper fields start as Nothing and are first filled when Page_Load
    ''' calls Sytavex_Net_InitIncludeFiles.
    ''' </summary>
    Public Sub New()
    End Sub

    Sub Sytavex_Net_InitIncludeFiles()
        ' The connection helper is built and initialised completely before the admin function
        ' helper is created, so its setup has already run when the second helper's setup starts.
        ASPX_Conn = New _Conn
        ' The host is copied at this point, so assigning Sytavex_Net_Host_Class_Object later does
        ' not reach a helper that has already been built.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles
        ' The admin function helper receives the same host, so both helpers refer back to this one
        ' page object.
        ASPX_Admin_Function = New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles
    End Sub

    ''' <summary>
    ''' Each helper's own unload runs before its reference is dropped. After this, every forwarding
    ''' member throws until Sytavex_Net_InitIncludeFiles runs again. A second call throws, because
    ''' ASPX_Conn is already Nothing.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
        ASPX_Conn = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles
        ASPX_Admin_Function = Nothing
    End Sub

    '保存反馈: Action=AddClass/EditClass(名称不能为空)/DelClass(连同字段), AddItem&CID=/EditItem(名称不能为空, 列表与选择须有选项)/DelItem, Reply(回复不能为空)/Del; ID 为记录号
    Sub Sytavex_Net_Page_Init()
        ' Both helpers get their page-init step before any query or form value is read, the
        ' connection helper first; Conn, used by both kinds of command below, reads
        ' ASPX_Conn.Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Action & "" turns a missing key into an empty string, which falls through to Case Else;
        ' gourl is the return page used when no case replaces it.
        Dim Action = Request.QueryString("Action") & "", values As New List(Of Object), gourl = "FeedClassList.aspx"
        ' run executes text with exactly one parameter, bound as ADO type 3 (adInteger), direction
        ' 1 (adParamInput), size 4, so the statement must have a single ? placeholder; it returns
        ' what Execute returns, a recordset for the select statements.
        Dim run = Function(text As String, v As Object)
                      Dim c = CreateObject("ADODB.Command")
                      c.ActiveConnection = Conn
                      c.CommandText = text
                      c.Parameters.Append(c.CreateParameter("id", 3, 1, 4, v))
                      Return c.Execute()
                  End Function
        ' Val reads the leading number, so ID=12abc gives 12 and a missing or non-numeric ID gives
        ' 0; every statement except the two inserts filters on this value.
        i = Val(Request.QueryString("ID"))
        Select Case Action
            Case "AddClass", "EditClass"
                If Trim(Request.Form("ClassName")) = "" Then ReturnMsgBox("The form name must not be empty.", "")
                ' IIf evaluates both strings, which does no harm here; the insert has three
                ' placeholders and the update four, the fourth being the ID appended after the
                ' Select.
                sql = IIf(Action = "AddClass", "insert into Sytavex_FeedClass (ClassName,Intro,OrderID,AddTime) values (?,?,?,Now())", "update Sytavex_FeedClass set ClassName=?,Intro=?,OrderID=? where ID=?")
                values.Add(Trim(Request.Form("ClassName")))
                ' & "" stores a missing Intro as an empty string rather than Nothing, and OrderID
                ' becomes 0 when blank or non-numeric.
                values.Add(Request.Form("Intro") & "")
                values.Add(Val(Request.Form("OrderID")))
            Case "DelClass"
                ' The class's fields are deleted first through run, which executes at once, and
                ' the class row is deleted afterwards by the main command; with ID missing, both
                ' statements use 0.
                sql1 = "delete from Sytavex_FeedItem where ClassID=?"
                run(sql1, i)
                sql = "delete from Sytavex_FeedClass where ID=?"
            Case "AddItem", "EditItem"
                If Trim(Request.Form("ItemName")) = "" Then ReturnMsgBox("The field name must not be empty.", "")
                ' With ItemType=2 and a blank ItemValue the message is shown, while ItemType=1
                ' with a blank ItemValue passes this check.
                If Val(Request.Form("ItemType")) >= 2 And Trim(Request.Form("ItemValue")) = "" Then ReturnMsgBox("A list or choice field needs its choices.", "")
                If Action = "AddItem" Then
                    sql = "insert into Sytavex_FeedItem (ItemName,ItemType,ItemValue,IsMust,OrderID,ClassID) values (?,?,?,?,?,?)"
                    ' For a new field the return page comes from CID in the query: CID=3 gives
                    ' FeedList.aspx?CID=3, and the same Val(CID) is later bound as ClassID.
                    gourl = "FeedList.aspx?CID=" & Val(Request.QueryString("CID"))
                Else
                    sql = "update Sytavex_FeedItem set ItemName=?,ItemType=?,ItemValue=?,IsMust=?,OrderID=? where ID=?"
                    ' An edit learns the field's class from the database; if no row has that ID,
                    ' rs1 is at EOF and gourl stays at FeedClassList.aspx.
                    rs1 = run("select ClassID from Sytavex_FeedItem where ID=?", i)
                    If Not rs1.EOF Then gourl = "FeedList.aspx?CID=" & rs1("ClassID")
                    rs1.Close()
                End If
                ' The order of these Adds must match the placeholders: ItemName, ItemType,
                ' ItemValue, IsMust, OrderID, then ClassID for an insert or the ID for an update,
                ' giving six values either way.
                values.Add(Trim(Request.Form("ItemName")))
                values.Add(Val(Request.Form("ItemType")))
                values.Add(Trim(Request.Form("ItemValue") & ""))
                ' IsMust is 1 only when the posted value is exactly "1"; an unchecked box or any
                ' other value stores 0.
                values.Add(IIf(Request.Form("IsMust") = "1", 1, 0))
                values.Add(Val(Request.Form("OrderID")))
                If Action = "AddItem" Then values.Add(Val(Request.QueryString("CID")))
            Case "DelItem"
                ' The ClassID is read before the delete runs, because once the main command
                ' executes the row is gone and its class could no longer be found for the return
                ' page.
                rs1 = run("select ClassID from Sytavex_FeedItem where ID=?", i)
                If Not rs1.EOF Then gourl = "FeedList.aspx?CID=" & rs1("ClassID")
                rs1.Close()
                sql = "delete from Sytavex_FeedItem where ID=?"
            Case "Reply"
                If Trim(Request.Form("ReContent")) = "" Then ReturnMsgBox("The answer must not be empty.", "")
                sql = "update Sytavex_FeedBack set ReContent=?,ReTime=Now(),IsRead=1 where ID=?"
                ' The reply text is stored untrimmed, although the emptiness check trims it;
                ' ReTime and IsRead are set in the SQL itself, so only ReContent and the ID are
                ' bound.
                values.Add(Request.Form("ReContent") & "")
                ' ID=5 returns to FeedInfoList.aspx?ID=5.
                gourl = "FeedInfoList.aspx?ID=" & i
            Case "Del"
                sql = "delete from Sytavex_FeedBack where ID=?"
                gourl = "FeedInfoList.aspx"
            Case Else
                ' The target passed here is gourl, still FeedClassList.aspx.
                ReturnMsgBox("Unknown action.", gourl)
        End Select
        ' Only the two inserts lack a where ID=? clause, so every other statement gets i as its
        ' last value; for Action=Reply&ID=5 the list becomes the reply text, then 5.
        If Action <> "AddClass" And Action <> "AddItem" Then values.Add(i)
        ' ADO binds ? placeholders by position, not by the parameter name v that every value
        ' shares, so the order of values is what matters.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = sql
        For Each value In values
            ' Each value is bound as ADO type 200 (adVarChar), input, declared size 255, so
            ' numbers such as OrderID or i are passed as text for the provider to convert to the
            ' column type.
            cmd.Parameters.Append(cmd.CreateParameter("v", 200, 1, 255, value))
        Next
        cmd.Execute()
        ' Receives the page chosen above, for example FeedList.aspx?CID=3 after adding a field to
        ' class 3.
        ReturnMsgBox("Saved.", gourl)
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        ' The order matters. The host must be set before the helpers are built, because each
        ' helper copies it when it is created. The helpers must exist before Sytavex_Net_Page_Init
        ' runs, because every forwarding member below uses them.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles
        Sytavex_Net_Page_Init
    End Sub
    ''' <summary>
    ''' Reads and writes go straight to the connection helper's Conn, so the page keeps no
    ''' connection of its own; the commands in Page_Init use this property.
    ''' </summary>
    Public Property Conn()
        Get
            Conn = ASPX_Conn.Conn
        End Get
        Set(ByVal val)
            ASPX_Conn.Conn = val
        End Set
    End Property
    Public Property ConnStr()
        Get
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(ByVal val)
            ASPX_Conn.ConnStr = val
        End Set
    End Property
    Public Property DB()
        Get
            DB = ASPX_Conn.DB
        End Get
        Set(ByVal val)
            ASPX_Conn.DB = val
        End Set
    End Property
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn( )
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs( )
    End Function
    ''' <summary>
    ''' These shared properties return fixed values and, unlike the instance members, need no
    ''' helper, so they can be read before Sytavex_Net_InitIncludeFiles runs.
    ''' </summary>
    Public Shared  ReadOnly Property CE_Conn()
        Get
            CE_Conn = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS()
        Get
            CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property  CE_FSO()
        Get
            CE_FSO = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
            CE_HTTP = ""
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Charsetutf8 = ""
        End Get
    End Property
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
    ''' <summary>
    ''' BITS_TO_A_WORD equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 x 4 = 32.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_WORD()
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            BASE_64_CHARACTERS = ""
        End Get
    End Property
    ''' <summary>
    ''' From here on, properties read and write the admin function helper's state, or that of its
    ''' MD5, NoHack and Base64 sub-objects, at the moment of access; nothing is cached on the page.
    ''' </summary>
    Public Property InstalledObjects()
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.InstalledObjects = val
        End Set
    End Property
    Public Property o()
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.o = val
        End Set
    End Property
    Public Property m_lOnBits()
        Get
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = val
        End Set
    End Property
    Public Property m_l2Power()
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = val
        End Set
    End Property
    Public Property server_v1()
        Get
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = val
        End Set
    End Property
    Public Property server_v2()
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr()
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str()
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet()
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost()
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get()
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post()
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = val
        End Set
    End Property
    Public Property CSB_NoSqlHack_i()
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = val
        End Set
    End Property
    ''' <summary>
    ''' This is the Base64 helper's instance value, separate from the shared BASE_64_CHARACTERS
    ''' property above, which returns its fixed value.
    ''' </summary>
    Public Property sBASE_64_CHARACTERS()
        Get
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal val)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = val
        End Set
    End Property
    ''' <summary>
    ''' The message helpers are passed through with ByRef arguments; Page_Init calls ReturnMsgBox
    ''' both for rejected input, with an empty target, and for the final result.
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
    ''' The MD5 step subs take every argument ByRef, so any assignment the MD5 helper makes to a, b,
    ''' c or d during these calls reaches the caller's variables through both layers.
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
    ''' <summary>
    ''' The functions below return whatever the admin function helper returns for the same
    ''' arguments, passed ByRef so any change it makes to them reaches the caller.
    ''' </summary>
    Public Function CheckSytavexDomain()
        CheckSytavexDomain = ASPX_Admin_Function.CheckSytavexDomain( )
    End Function
    Public Function SytavexDomainFree()
        SytavexDomainFree = ASPX_Admin_Function.SytavexDomainFree( )
    End Function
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
    ''' RD and Path take their argument ByVal, unlike the functions around them, so the helper
    ''' cannot change the caller's variable through these two.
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
        getcode = ASPX_Admin_Function.getcode( )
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
    ''' Shift, rotate, add and the MD5 round functions reach ASPX_Inc_MD5 through the admin function
    ''' helper, so they need that helper to have been built.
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
    Public Function MD5(ByRef sMessage,ByRef stype)
        MD5 = ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function
    ''' <summary>
    ''' These forward to ASPX_Inc_Function and take ByVal arguments from InStrCheck through
    ''' TitleSignIcon; from DiffDay on they are ByRef again.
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
    ''' Base64Encode, Base64Decode, strUnicodeLen and strUnicode2Ansi take ByVal arguments while
    ''' strAnsi2Unicode takes ByRef; all of them go to ASPX_Inc_Base64.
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
End Class
