' Serves an admin page that deletes one comment and then lists recent comments, while handing most
' of its members on to three helper modules. Page_Load stores the page as the host object and then
' builds the modules. Each module gets that host reference before its own init runs. The page's
' own logic then reads the ID query value, runs a parameterized delete when it is positive, and
' writes an HTML table of the newest comments, where each row links back here with its ID. Nearly
' every property and function here keeps no state of its own and reads or writes straight through
' a module field, so none of them work until the modules exist.
Partial Public Class _Admin_CommentDel
    Inherits System.Web.UI.Page
''' <summary>
''' All page-level fields are late-bound Object. Sytavex_Net_Host_Class_Object is set to this page in
''' Page_Load and copied into each module during init, so it has to be assigned before init runs.
''' </summary>
Public Sytavex_Net_Host_Class_Object,sql,rs,i,IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword,AdminCheckID,AdminCheckUserName,AdminCheckPassWord,AdminCheckIsAdmin,AdminCheckLoginState As Object
''' <summary>
''' These three module references start as Nothing and are only filled by
''' Sytavex_Net_InitIncludeFiles.
''' </summary>
Public ASPX_Conn as _Conn
''' <summary>
''' Only the init, page-init and unload subs touch ASPX_Admin_Admin. Every forwarding member below
''' goes through ASPX_Conn or ASPX_Admin_Function, or through members reached from
''' ASPX_Admin_Function.
''' </summary>
Public ASPX_Admin_Admin as _Admin_Admin
Public ASPX_Admin_Function as _Admin_Function

    #Region " Inc\Conn.aspx "
    ''' <summary>
    ''' No copy is held on the page: each Get and Set goes to ASPX_Conn at the moment of access, so
    ''' the page and the module always see the same connection. Both the delete command and the
    ''' listing query in Sytavex_Net_Page_Init get their connection through here.
    ''' </summary>
    Public Property [Conn] As Object
        Get
            [Conn] = ASPX_Conn.Conn
        End Get
        Set
            ASPX_Conn.Conn = Value
        End Set
    End Property

    Public Property [ConnStr] As Object
        Get
            [ConnStr] = ASPX_Conn.ConnStr
        End Get
        Set
            ASPX_Conn.ConnStr = Value
        End Set
    End Property

    Public Property [DB] As Object
        Get
            [DB] = ASPX_Conn.DB
        End Get
        Set
            ASPX_Conn.DB = Value
        End Set
    End Property


	''' <summary>
	''' These pass back whatever the module returns, typed as Object. The page's own code calls
	''' neither of them.
	''' </summary>
	Public Function [CloseConn]()
		Return ASPX_Conn.[CloseConn]()
	End Function

	Public Function [CloseRs]()
		Return ASPX_Conn.[CloseRs]()
	End Function

    #End Region
    #Region " Inc\Const.aspx "
    ''' <summary>
    ''' Unlike the forwarding members, these Shared read-only values need no instance and no module,
    ''' so they can be read before Sytavex_Net_InitIncludeFiles has run. Each Get returns a literal
    ''' boxed as Object.
    ''' </summary>
    Public Shared ReadOnly Property [CE_Conn] As Object
        Get
            [CE_Conn] = "Conn"
        End Get
    End Property

    Public Shared ReadOnly Property [CE_RS] As Object
        Get
            [CE_RS] = "RS"
        End Get
    End Property

    Public Shared ReadOnly Property [CE_FSO] As Object
        Get
            [CE_FSO] = "FSO"
        End Get
    End Property

    Public Shared ReadOnly Property [CE_HTTP] As Object
        Get
            [CE_HTTP] = "HTTP"
        End Get
    End Property

    Public Shared ReadOnly Property [Charsetutf8] As Object
        Get
            [Charsetutf8] = "UTF-8"
        End Get
    End Property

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
    ''' This is BITS_TO_A_BYTE times BYTES_TO_A_WORD, 8 × 4 = 32. Changing either of the other two
    ''' does not update it.
    ''' </summary>
    Public Shared ReadOnly Property [BITS_TO_A_WORD] As Object
        Get
            [BITS_TO_A_WORD] = 32
        End Get
    End Property

    Public Shared ReadOnly Property [BASE_64_CHARACTERS] As Object
        Get
            ' The 64 characters sit in index order: 'A' is 0, 'a' is 26, '0' is 52, '+' is 62 and
            ' '/' is 63.
            [BASE_64_CHARACTERS] = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
        End Get
    End Property
    #End Region
    #Region " Inc\Function.aspx "
    ''' <summary>
    ''' The state behind these two properties lives in ASPX_Admin_Function. A value set here is the
    ''' value that module reads.
    ''' </summary>
    Public Property InstalledObjects As Object
        Get
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set
            ASPX_Admin_Function.InstalledObjects = Value
        End Set
    End Property

    Public Property o As Object
        Get
            o = ASPX_Admin_Function.o
        End Get
        Set
            ASPX_Admin_Function.o = Value
        End Set
    End Property

    ''' <summary>
    ''' The arguments are ByRef and are handed on as they are. This lets the caller's own variables
    ''' receive any change the module's Sub makes to them.
    ''' </summary>
    Public Sub [ReturnMsgBox](byRef [message], byRef [gourl])
        Call ASPX_Admin_Function.[ReturnMsgBox]([message], [gourl])
    End Sub

    Public Sub [ReturnNoBox](byRef [gourl])
        Call ASPX_Admin_Function.[ReturnNoBox]([gourl])
    End Sub

    Public Sub [ReturnHtmlInfo](byRef [title], byRef info, byRef [gourl])
        Call ASPX_Admin_Function.[ReturnHtmlInfo]([title], info, [gourl])
    End Sub

    Public Sub [ReturnHtmlInfo2](byRef [title], byRef info)
        Call ASPX_Admin_Function.[ReturnHtmlInfo2]([title], info)
    End Sub

    Public Sub [ReturnErrMessage](byRef [title], byRef [info])
        Call ASPX_Admin_Function.[ReturnErrMessage]([title], [info])
    End Sub


    Public Function [CheckSytavexDomain]()
        Return ASPX_Admin_Function.[CheckSytavexDomain]()
    End Function
    
    Public Function [SytavexDomainFree]()
        Return ASPX_Admin_Function.[SytavexDomainFree]()
    End Function

    ''' <summary>
    ''' The functions in this region declare no return type, so they return Object and pass the
    ''' module's result through unchanged.
    ''' </summary>
    Public Function [CheckFile](ByRef [FilePath])
        Return ASPX_Admin_Function.[CheckFile]([FilePath])
    End Function

    Public Function [ReadText](byRef [Fileurl],byRef [Charset])
        Return ASPX_Admin_Function.[ReadText]([Fileurl],[Charset])
    End Function
    
    Public Function [IsObjInstalled](byref [strClassString])
        return ASPX_Admin_Function.[IsObjInstalled]([strClassString])
    End Function

    Public Function [CreateDir](byRef [sPATH] )
        Return ASPX_Admin_Function.[CreateDir]( [sPATH] )
    End Function

    Public Function [CreateFolder](ByRef [sPATH] )
        Return ASPX_Admin_Function.[CreateFolder]([sPATH])
    End Function

    Public Function [DelFile](byRef [fPath])
        Return ASPX_Admin_Function.[DelFile]([fPath])
    End Function

    Public Function [rannumkey](byRef [digits])
        Return ASPX_Admin_Function.[rannumkey]([digits])
    End Function

    Public Function [FormatDate](byRef [sTime],byRef [Types])
        Return ASPX_Admin_Function.[FormatDate]([sTime],[Types])
    End Function

    Public Function [gotTopic](byRef [Sytavex_Net_Str],byRef [strlen])
        Return ASPX_Admin_Function.[gotTopic]([Sytavex_Net_Str],[strlen])
    End Function

    Public Function [getFileInfo](byref [FileName])
        Return ASPX_Admin_Function.[getFileInfo]([FileName])
    End Function

    Public Function [getPathList](byref [pathName])
        Return ASPX_Admin_Function.[getPathList]([pathName])
    End Function

    Public Function [getFileIcons](byref [Sytavex_Net_Str])
        Return ASPX_Admin_Function.[getFileIcons]([Sytavex_Net_Str])
    End Function

    Public Function [GetTotalSize](byRef [GetLocal],byRef [Sytavex_Net_GetType])
        Return ASPX_Admin_Function.[GetTotalSize]([GetLocal],[Sytavex_Net_GetType])
    End Function

    Public Function [DateToStr](byref [Sytavex_Net_DateTime],byref [ShowType])
        Return ASPX_Admin_Function.[DateToStr]([Sytavex_Net_DateTime],[ShowType])
    End Function

    Public Function [randomStr](byRef [intLength] )
        Return ASPX_Admin_Function.[randomStr]( [intLength] )
    End Function


    Public Function [CopyFiles](byRef [TempSource],byRef [TempEnd])
        Return ASPX_Admin_Function.[CopyFiles]([TempSource],[TempEnd])
    End Function

    Public Function [DeleteFiles](byRef [FilePath])
        Return ASPX_Admin_Function.[DeleteFiles]([FilePath])
    End Function

    Public Function [FileExist](byRef [FilePath])
        Return ASPX_Admin_Function.[FileExist]([FilePath])
    End Function

    Public Function [DisI](byRef [b])
        Return ASPX_Admin_Function.[DisI]([b])
    End Function

    ''' <summary>
    ''' RD and Path take their argument ByVal, so unlike their ByRef neighbours the caller's
    ''' variable can never be changed through them.
    ''' </summary>
    Public Function [RD](byVal [sPath])
        Return ASPX_Admin_Function.[RD]([sPath])
    End Function

    Public Function [Path](byVal [sPath])
        Return ASPX_Admin_Function.[Path]([sPath])
    End Function

    Public Function [bc](byRef [t],byRef [s])
        Return ASPX_Admin_Function.[bc]([t],[s])
    End Function

    Public Function [getcode]()
        Return ASPX_Admin_Function.[getcode]()
    End Function

    Public Function [SendMyMail](byref [mailsend],byref [tomail],byref [title],byref [content])
        Return ASPX_Admin_Function.[SendMyMail]([mailsend],[tomail],[title],[content])
    End Function

    Public Function [PermitLevelIF](byref [levelstr])
        Return ASPX_Admin_Function.[PermitLevelIF]([levelstr])
    End Function

    Public Function [LoadHtmlStr](byRef [sPath])
        Return ASPX_Admin_Function.[LoadHtmlStr]([sPath])
    End Function

    Public Function [ReadFile](byref [filePath],byref [CharSet])
        Return ASPX_Admin_Function.[ReadFile]([filePath],[CharSet])
    End Function

    Public Function [showcount](byref [datatable],byref [wherestr])
        Return ASPX_Admin_Function.[showcount]([datatable],[wherestr])
    End Function

    Public Function [GetContent](byref [Sytavex_Net_Str],byref [start],byref [last],byref [n])
       ' The call drops the brackets around the parameter names. It still passes the same four
       ' parameters, because the brackets only escape the names.
       Return ASPX_Admin_Function.[GetContent](Sytavex_Net_Str,start,last,n)
    End Function

    Public Function [addzero](byref [ID])
        Return ASPX_Admin_Function.[addzero](ID)
    End Function

    Public Function [CheckShowTimes](ByRef [TheChar], ByRef [TheString])
        Return ASPX_Admin_Function.[CheckShowTimes]([TheChar], [TheString])
    End Function

    Public Function [CopyFolders](ByRef [fromfile], ByRef [tofile])
        Return ASPX_Admin_Function.[CopyFolders]([fromfile], [tofile])
    End Function

    Public Function [SetArchiveBit](ByRef [filepath])
        Return ASPX_Admin_Function.[SetArchiveBit]([filepath])
    End Function

    Public Function [ReplaceBadChar](ByRef [strChar])
        Return ASPX_Admin_Function.[ReplaceBadChar]([strChar])
    End Function

#End Region
#Region " Inc\MD5.aspx " 
    Public Property m_lOnBits As Object
        Get
            ' This reaches two levels down, first ASPX_Admin_Function and then its ASPX_Inc_MD5
            ' member. If either of them is Nothing, the access throws.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property

    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property

    Public Function [LShift](ByRef [lValue] ,ByRef [iShiftBits] )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[LShift]( [lValue] , [iShiftBits] )
    End Function

    Public Function [RShift](ByRef [lValue]  ,ByRef [iShiftBits] )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[RShift]( [lValue]  , [iShiftBits] )
    End Function

    Public Function [RotateLeft](ByRef [lValue] ,ByRef [iShiftBits] )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[RotateLeft]( [lValue] , [iShiftBits] )
    End Function

    Public Function [AddUnsigned](ByRef [lX] ,ByRef [lY] )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[AddUnsigned]( [lX] , [lY] )
    End Function

    Public Function [md5_F](ByRef [x] ,ByRef [y],ByRef [z]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[md5_F]( [x] , [y] , [z]  )
    End Function

    Public Function [md5_G](ByRef [x] ,ByRef [y] ,ByRef [z]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[md5_G]( [x] , [y] , [z]  )
    End Function

    Public Function [md5_H](ByRef [x]  ,ByRef [y] ,ByRef [z]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[md5_H]( [x]  , [y] , [z]  )
    End Function

     Public Function [md5_I](ByRef [x]  ,ByRef [y] ,ByRef [z]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[md5_I]( [x]  , [y] , [z]  )
    End Function


    Public Sub md5_FF(ByRef [a]  ,ByRef [b]  ,ByRef [c]  ,ByRef [d]  ,ByRef [x]  ,ByRef [s]  ,ByRef [ac]  )
        ' These round steps are Subs, so their only way back to the caller is through the ByRef
        ' arguments such as a, not a return value.
        Call ASPX_Admin_Function.ASPX_Inc_MD5.[md5_FF]( [a]  , [b]  , [c]  , [d]  , [x]  , [s]  , [ac]  )
    End Sub

    Public Sub md5_GG(ByRef [a]  ,ByRef [b]  ,ByRef [c]  ,ByRef [d]  ,ByRef [x]  ,ByRef [s]  ,ByRef [ac]  )
        Call ASPX_Admin_Function.ASPX_Inc_MD5.[md5_GG]( [a]  , [b]  , [c]  , [d]  , [x]  , [s]  , [ac]  )
    End Sub

    Public Sub md5_HH(ByRef [a]  ,ByRef [b]  ,ByRef [c]  ,ByRef [d]  ,ByRef [x]  ,ByRef [s]  ,ByRef [ac]  )
        Call ASPX_Admin_Function.ASPX_Inc_MD5.[md5_HH]( [a]  , [b]  , [c]  , [d]  , [x]  , [s]  , [ac]  )
    End Sub

    Public Sub md5_II(ByRef [a]  ,ByRef [b]  ,ByRef [c]  ,ByRef [d]  ,ByRef [x]  ,ByRef [s]  ,ByRef [ac]  )
        Call ASPX_Admin_Function.ASPX_Inc_MD5.[md5_II]( [a]  , [b]  , [c]  , [d]  , [x]  , [s]  , [ac]  )
    End Sub

    Public Function [ConvertToWordArray](ByRef [sMessage]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[ConvertToWordArray]( [sMessage]  )
    End Function

    Public Function [WordToHex](ByRef [lValue]  )
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[WordToHex]( [lValue]  )
    End Function

    Public Function [MD5](ByRef [sMessage]  ,ByRef [stype]  )
        ' The message and its stype argument go to the MD5 member under ASPX_Admin_Function
        ' unchanged, and its result comes back as Object.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.[MD5]( [sMessage]  ,[stype]  )
    End Function
#End Region
#Region " Inc\NoHack.aspx "
    Public Property server_v1 As Object
        Get
            ' All eight properties in this region are backed by the ASPX_Inc_NoHack member of the
            ' function module. Setting one here changes the state that module sees.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = Value
        End Set
    End Property

    Public Property server_v2 As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_AllStr As Object
        Get
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = Value
        End Set
    End Property

    Public Property CSB_NoSqlHack_i As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = Value
        End Set
    End Property
#End Region
#Region " Inc\String.aspx "
	Public Function [InStrCheck](byVal [cValue],byVal [iValue])
		' These forward to ASPX_Admin_Function.ASPX_Inc_Function. Most take ByVal arguments, so
		' only DiffDay, IsNewIcon, MyState and the word and string helpers can write back to the
		' caller's variables.
		Return ASPX_Admin_Function.ASPX_Inc_Function.[InStrCheck]([cValue],[iValue])
	End Function

	Public Function [CheckRadio](byVal [sValue],byVal [cValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[CheckRadio]([sValue],[cValue])
	End Function

	Public Function [MCheckRadio](byVal [sValue],byVal [cValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[MCheckRadio]([sValue],[cValue])
	End Function

	Public Function [CheckSelect](byVal [sValue],byVal [cValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[CheckSelect]([sValue],[cValue])
	End Function

	Public Function [CheckNull](byVal [sValue],byVal [cValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[CheckNull]([sValue],[cValue])
	End Function		

	Public Function [CheckIsNo](byVal [sValue],byVal [isValue],byVal [noValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[CheckIsNo]([sValue],[isValue],[noValue])
	End Function

	Public Function [CheckIsValue](byVal [cValue],byVal [tValue],byVal [isValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[CheckIsValue]([cValue],[tValue],[isValue])
	End Function

	Public Function [TitleSignIcon](byVal [tValue])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[TitleSignIcon]([tValue])
	End Function

	Public Function [DiffDay](byRef [sTime])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[DiffDay]([sTime])
	End Function

	Public Function [IsNewIcon](byRef [sTime],byRef [sShow],byRef [sDay])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[IsNewIcon]([sTime],[sShow],[sDay])
	End Function

	Public Function [MyState](byref [s])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[MyState]([s])
	End Function
	
	Public Function [FilterBadWord](byRef [c],byRef [b])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[FilterBadWord]([c],[b])
	End Function

	Public Function [StopBadWord](byRef [c],byRef [b])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[StopBadWord]([c],[b])
	End Function

	Public Function [StopReg](byRef [c],byRef [b])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[StopReg]([c],[b])
	End Function

	Public Function [htmlencode2](byRef [Sytavex_Net_Str])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[htmlencode2]([Sytavex_Net_Str])
	End Function

	Public Function [cutStr](byRef [Sytavex_Net_Str],byRef [strlen])
		Return ASPX_Admin_Function.ASPX_Inc_Function.[cutStr]([Sytavex_Net_Str],[strlen])
	End Function

    Public Property sBASE_64_CHARACTERS As Object
        Get
            ' This settable alphabet lives in the Base64 helper and is separate from the Shared
            ' BASE_64_CHARACTERS literal above. Assigning this property leaves that literal as it
            ' is.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = Value
        End Set
    End Property

    Public Function [Base64Encode](byval [asContents])
        Return ASPX_Admin_Function.ASPX_Inc_Base64.[Base64Encode]([asContents])
    End Function

    Public Function [Base64Decode](byval [asContents])
        Return ASPX_Admin_Function.ASPX_Inc_Base64.[Base64Decode]([asContents])
    End Function

    Public Function [strUnicodeLen](byval [asContents])
        Return ASPX_Admin_Function.ASPX_Inc_Base64.[strUnicodeLen]([asContents])
    End Function

    Public Function [strUnicode2Ansi](byval [asContents])
        Return ASPX_Admin_Function.ASPX_Inc_Base64.[strUnicode2Ansi]([asContents])
    End Function

    Public Function [strAnsi2Unicode](byref [asContents])
        Return ASPX_Admin_Function.ASPX_Inc_Base64.[strAnsi2Unicode]([asContents])
    End Function
#End Region    
    ''========================================================================================初始化加载类
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each module is created, given the host, and then initialised, in the order Conn, Admin
        ' and Function. If the host were assigned after a module's init, that init would see
        ' Nothing.
        ASPX_Conn=new _Conn
        ASPX_Conn.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Admin=New _Admin_Admin
        ASPX_Admin_Admin.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
        ASPX_Admin_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Admin_Function=New _Admin_Function
        ASPX_Admin_Function.Sytavex_Net_Host_Class_Object=Sytavex_Net_Host_Class_Object
        ASPX_Admin_Function.Sytavex_Net_InitIncludeFiles()
    End Sub
    ''' <summary>
    ''' Each module is unloaded before its reference is dropped. After this the forwarding members
    ''' fail again until Sytavex_Net_InitIncludeFiles runs anew.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' If init never ran, ASPX_Conn is Nothing, so this first call throws and the two later
        ' modules are not unloaded. Nothing in this class calls this Sub.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn=Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin=Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function=Nothing
    End Sub
    '评论管理: 带 ID 时删除该评论; 列出最近的评论(种类、条目号、名称、内容), 每条一个删除链接
    Public Sub Sytavex_Net_Page_Init()
        ' The modules get their page-init calls before any use of Conn below, and in the same
        ' order they were created.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads leading digits and stops at the first character it cannot use. So "12abc"
        ' gives 12, a missing or non-numeric ID gives 0, and "-3" gives -3.
        i = Val(Request.QueryString("ID"))
        ' Only a positive number leads to a delete. A plain visit to the page with no ID skips
        ' straight to the listing.
        If i > 0 Then
            Dim cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' The ID goes through the ? placeholder and is never concatenated into the SQL text.
            cmd.CommandText = "delete from Sytavex_Comment where ID=?"
            ' In ADO, type 3 is adInteger and direction 1 is adParamInput, and 4 is the byte size
            ' of that integer.
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            cmd.Execute()
            ' The follow-up URL carries no ID, so reloading the page it leads to lists the
            ' comments without deleting again.
            ReturnMsgBox("Deleted.", "CommentDel.aspx")
        End If
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Comments</title></head><body><table border=""1"">")
        ' The header has seven columns, one for each of the seven cells that every row below
        ' writes.
        Response.Write("<tr><th>ID</th><th>On</th><th>Name</th><th>Comment</th><th>Sent</th><th>IP</th><th></th></tr>")
        ' Only the 200 highest IDs are read, largest first. With 350 rows, for example, the 150
        ' with the lowest IDs do not appear.
        sql = "select top 200 ID,SID,PostID,UserName,Content,AddTime,IP from Sytavex_Comment order by ID desc"
        rs = Conn.Execute(sql)
        ' rs.MoveNext at the end of the body is what moves the loop toward EOF. Without it the
        ' same row would be written forever.
        Do While Not rs.EOF
            ' Appending "" turns a DBNull field into an empty string before the comparison and the
            ' encoding. So an SID of "2" shows "Product", and any other value, null included,
            ' shows "Article".
            Response.Write("<tr><td>" & rs("ID") & "</td><td>" & IIf(rs("SID") & "" = "2", "Product ", "Article ") & rs("PostID") & "</td><td>" & Server.HtmlEncode(rs("UserName") & "") & "</td><td>" & Server.HtmlEncode(rs("Content") & ""))
            ' The link sends this row's ID back to the page, where the Val check above turns it
            ' into a delete.
            Response.Write("</td><td>" & rs("AddTime") & "</td><td>" & Server.HtmlEncode(rs("IP") & "") & "</td><td><a href=""CommentDel.aspx?ID=" & rs("ID") & """>Delete</a></td></tr>")
            rs.MoveNext()
        Loop
        ' The recordset is closed only after EOF is reached. An exception inside the loop would
        ' leave it open.
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub
    ''' <summary>
    ''' Order matters here. The host reference must be set before the modules are created, because
    ''' Sytavex_Net_InitIncludeFiles hands it to each of them. The page's own startup runs last so it
    ''' can already use every forwarding member in this class.
    ''' </summary>
    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The host is the page itself, stored as Object, so each module that receives it is
        ' working with this same page instance.
        Sytavex_Net_Host_Class_Object=me
        Call Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
End Class
