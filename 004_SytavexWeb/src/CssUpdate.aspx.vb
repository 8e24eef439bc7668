' Saves the stylesheet text posted from an admin form into the skin rows whose ID appears as
' SysSkinID in Sytavex_Setting, then passes a confirmation message and a follow-up page to a
' message helper. Page_Load makes the page its own host, builds three helper objects that each
' receive that host, and then runs the page init, which runs each helper's own init before issuing
' a parameterised ADO update. Most other members are thin pass-throughs: properties read and write
' fields on the helpers, and methods return whatever the helper returns, so the page keeps no copy
' of that state. These members work only after Sytavex_Net_InitIncludeFiles has run, because until
' then the helper references are Nothing and any access throws a NullReferenceException.
Partial Public Class _Admin_CssUpdate
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' The constructor does nothing, so the helpers and the host field stay unset until Page_Load
    ''' runs.
    ''' </summary>
    Public Sub New()
    End Sub
    '---[操作变量]--------------------------------------------------------------
    Public Sytavex_Net_Host_Class_Object
    'general items
    Public sql,rs,i
    ''' <summary>
    ''' Like the fields above, these have no As clause and are therefore typed Object, so any value
    ''' can be stored and calls on them bind late at run time.
    ''' </summary>
    Public sql1,rs1
    Public sql2,rs2

    '[环境变量]----------------------------------------------------------------
    Public IsSqlDataBase	'数据库类型,1为Access数据库,0为SqlServer数据库
    Public HttpUrl			'网站域名
    Public SytavexCopyRight	'版权信息
    Public SytavexXMLConfig	'自动加载XML配置文件
    Public DataBaseName		'数据库路径
    Public ExtName			'UE编辑器上传目录
    '[Access数据连接变量]------------------------------------------------------
    '[SqlServer数据连接变量]---------------------------------------------------
    Public SqlLocalName		'数据库服务器地址
    Public SqlDatabaseName	'数据库名称
    Public SqlUsername		'数据库用户名
    Public SqlPassword		'数据库密码
    '[登陆变量]----------------------------------------------------------------
    Public AdminCheckID
    Public AdminCheckUserName
    Public AdminCheckPassWord
    Public AdminCheckIsAdmin
    Public AdminCheckLoginState

    '---[类引用变量]----------------------------------------------------------
    Public ASPX_Conn As _Conn

    ''' <summary>
    ''' Set in Sytavex_Net_InitIncludeFiles and reset to Nothing in Sytavex_Net_UnloadIncludeFiles. It
    ''' is only usable between the two calls.
    ''' </summary>
    Public ASPX_Admin_Admin As _Admin_Admin

    ''' <summary>
    ''' The MD5, NoHack, Base64 and Function helpers are all reached through this object's members,
    ''' so most forwarding members below fail if this field is Nothing, not only the ones that name
    ''' it directly.
    ''' </summary>
    Public ASPX_Admin_Function As _Admin_Function


    '---[初始化引用的库文件]----------------------------------------------------
    Public Sub Sytavex_Net_InitIncludeFiles()
        ' Each helper is created, handed the host and then initialised, in the order connection,
        ' admin, function; the host must be assigned before each helper's own init so that init
        ' can already see the page.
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

    '---[卸载引用的库文件]----------------------------------------------------
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Each helper is unloaded before its reference is cleared, in the same order as creation;
        ' calling this before Sytavex_Net_InitIncludeFiles throws, because the first line
        ' dereferences a Nothing field.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '---[属性与方法映射]-------------------------------------------------------------

    '数据库连接
    Public Property Conn As Object	'数据库连接对象
        Get
            ' The getter reads ASPX_Conn.Conn on every access instead of caching it, so a
            ' connection replaced inside the helper is seen here immediately.
            Conn = ASPX_Conn.Conn
        End Get
        Set(v As Object)
            ASPX_Conn.Conn = v
        End Set
    End Property

    Public Property ConnStr As Object '数据库连接语句
        Get
            ' Reads and writes go straight to the connection helper's field; the page stores
            ' nothing of its own.
            ConnStr = ASPX_Conn.ConnStr
        End Get
        Set(v As Object)
            ASPX_Conn.ConnStr = v
        End Set
    End Property

    Public Property DB As Object	'数据库类型
        Get
            ' Same pass-through as Conn and ConnStr, so setting DB here changes the value the
            ' connection helper itself uses.
            DB = ASPX_Conn.DB
        End Get
        Set(v As Object)
            ASPX_Conn.DB = v
        End Set
    End Property

    Public Function CloseConn()
        ' The function has no As clause, so it returns Object, and the value is whatever the
        ' helper's CloseConn returns.
        CloseConn=ASPX_Conn.CloseConn()
    End Function

    Public Function CloseRs()
        ' Forwards to the connection helper and returns its result unchanged.
        CloseRs=ASPX_Conn.CloseRs()
    End Function

    '流处理并发符号
    Public Shared ReadOnly Property CE_Conn() As Object
        Get
            ' Shared and read-only, so it can be read without a page instance and yields the same
            ' value on every call; the four properties below it work the same way.
            CE_Conn = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_RS() As Object
        Get
            CE_RS = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_FSO() As Object
        Get
            CE_FSO = ""
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP() As Object
        Get
            CE_HTTP = ""
        End Get
    End Property

    Public Shared ReadOnly Property Charsetutf8() As Object
        Get
            Charsetutf8 = ""
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_BYTE() As Object
        Get
            ' These three shared constants are consistent with each other: 8 bits per byte times 4
            ' bytes per word gives 32, which is &H20 in BITS_TO_A_WORD.
            BITS_TO_A_BYTE = &H08
        End Get
    End Property

    Public Shared ReadOnly Property BYTES_TO_A_WORD() As Object
        Get
            ' Hex &H04 is 4, the byte count per word used in the product above.
            BYTES_TO_A_WORD = &H04
        End Get
    End Property

    Public Shared ReadOnly Property BITS_TO_A_WORD() As Object
        Get
            ' Hex &H20 is 32, equal to BITS_TO_A_BYTE times BYTES_TO_A_WORD (8 times 4).
            BITS_TO_A_WORD = &H20
        End Get
    End Property

    Public Shared ReadOnly Property BASE_64_CHARACTERS() As Object
        Get
            ' This shared value is separate from the instance property sBASE_64_CHARACTERS, which
            ' reads the Base64 helper's field; changing one does not affect the other.
            BASE_64_CHARACTERS = ""
        End Get
    End Property

    '数据量
    Public Property InstalledObjects As Object	'获取第三方支持信息
        Get
            ' Get and Set both go to the function helper, so a value written here is the one the
            ' helper's own code later reads.
            InstalledObjects = ASPX_Admin_Function.InstalledObjects
        End Get
        Set(v As Object)
            ASPX_Admin_Function.InstalledObjects = v
        End Set
    End Property

    Public Property o As Object	'虚拟一个空白Dictionary组件
        Get
            ' Pure pass-through to the function helper's field of the same name.
            o = ASPX_Admin_Function.o
        End Get
        Set(v As Object)
            ASPX_Admin_Function.o = v
        End Set
    End Property

    Public Property m_lOnBits As Object
        Get
            ' The path goes through ASPX_Admin_Function to its MD5 helper, so this needs both
            ' objects to exist; the same holds for m_l2Power below.
            m_lOnBits = ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = v
        End Set
    End Property

    Public Property m_l2Power As Object
        Get
            m_l2Power = ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = v
        End Set
    End Property

    Public Property server_v1 As Object
        Get
            ' The NoHack helper is reached through ASPX_Admin_Function, so this and the following
            ' NoHack properties depend on that helper having been built.
            server_v1 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = v
        End Set
    End Property

    Public Property server_v2 As Object
        Get
            server_v2 = ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_AllStr As Object
        Get
            ' Each CSB_NoSqlHack property reads and writes the NoHack helper's field directly, so
            ' state set through the page and state set inside the helper stay the same value.
            CSB_NoSqlHack_AllStr = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_Str As Object
        Get
            CSB_NoSqlHack_Str = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlGet As Object
        Get
            CSB_NoSqlHack_ComeUrlGet = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_ComeUrlPost As Object
        Get
            CSB_NoSqlHack_ComeUrlPost = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_Get As Object
        Get
            CSB_NoSqlHack_Get = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_Post As Object
        Get
            CSB_NoSqlHack_Post = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = v
        End Set
    End Property

    Public Property CSB_NoSqlHack_i As Object
        Get
            CSB_NoSqlHack_i = ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = v
        End Set
    End Property

    Public Property sBASE_64_CHARACTERS As Object
        Get
            ' Instance pass-through to the Base64 helper; unlike the shared BASE_64_CHARACTERS,
            ' its value depends on what that helper holds.
            sBASE_64_CHARACTERS = ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(v As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = v
        End Set
    End Property

    '---[调用方法]----------------------------------------------------------------------------------
    '客户处理消息方法（有返回值）
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' Both arguments are passed on as received; the page-init routine calls this last with
        ' "Saved." and "Css.aspx" once the update has run.
        ASPX_Admin_Function.ReturnMsgBox(message,gourl)
    End Sub

    '客户处理消息方法（无返回值）
    Public Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    '系统信息提示
    Public Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
    End Sub

    '系统信息提示
    Public Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
    End Sub

    '系统错误提示
    Public Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title,info)
    End Sub

    '函数F
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' Every argument is ByRef here, so if the MD5 helper also takes them ByRef, a change it
        ' makes to a reaches the caller's variable; md5_GG, md5_HH and md5_II are forwarded the
        ' same way.
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub

    '函数G
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub

    '函数H
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub

    '函数I
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub

    '判断脚本解释地址是否与主机一致
    Public Function CheckSytavexDomain()
        ' Returns whatever the function helper returns, typed Object because no As clause is
        ' given.
        CheckSytavexDomain=ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    '判断脚本解释地址是否与主机一致
    Public Function SytavexDomainFree()
        SytavexDomainFree=ASPX_Admin_Function.SytavexDomainFree()
    End Function

    '判断文件是否存在
    Public Function CheckFile(ByRef FilePath)
        CheckFile=ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    '读取文件内容
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ' The file path and charset are forwarded unchanged; any reading or decoding happens in
        ' the helper.
        ReadText=ASPX_Admin_Function.ReadText(Fileurl,Charset)
    End Function

    '判断第三方组件是否支持
    Public Function IsObjInstalled(ByRef strClassString)
        IsObjInstalled=ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    'java script 用对话框创建文件夹
    Public Function CreateDir(ByRef sPATH)
        CreateDir=ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    '创建文件夹
    Public Function CreateFolder(ByRef sPATH)
        CreateFolder=ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    '删除文件或文件夹
    Public Function DelFile(ByRef fPath)
        DelFile=ASPX_Admin_Function.DelFile(fPath)
    End Function

    '随机生成文件名
    Public Function rannumkey(ByRef digits)
        ' The digit count goes to the helper as is; no range check happens here.
        rannumkey=ASPX_Admin_Function.rannumkey(digits)
    End Function

    '日期格式化
    Public Function FormatDate(ByRef sTime, ByRef Types)
        FormatDate=ASPX_Admin_Function.FormatDate(sTime,Types)
    End Function

    '返回cookies自带中文乱码函数
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        gotTopic=ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
    End Function

    '获取不同文件类型的图标
    Public Function getFileInfo(ByRef FileName)
        getFileInfo=ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    '获取远程站点的文件夹列表
    Public Function getPathList(ByRef pathName)
        getPathList=ASPX_Admin_Function.getPathList(pathName)
    End Function

    '获取不同文件类型的图标
    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        getFileIcons=ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    '获取站点空间总量
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        ' Both arguments are forwarded together and the helper's total is returned unchanged.
        GetTotalSize=ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    '转换时间为字符串
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        DateToStr=ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
    End Function


    '生成固定位数的随机字符串
    Public Function randomStr(ByRef intLength)
        randomStr=ASPX_Admin_Function.randomStr(intLength)
    End Function

    '复制文件
    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        CopyFiles=ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
    End Function

    '删除文件与文件夹
    Public Function DeleteFiles(ByRef FilePath)
        DeleteFiles=ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    '检测文件是否存在
    Public Function FileExist(ByRef FilePath)
        FileExist=ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Public Function DisI(ByRef b)
        ' Forwards b to the function helper and returns its result; nothing else happens here.
        DisI=ASPX_Admin_Function.DisI(b)
    End Function

    '获取上级目录
    Public Function RD(sPath)
        ' The parameter has no ByRef, so it is passed ByVal and the helper cannot rebind the
        ' caller's variable; Path below behaves the same way.
        RD=ASPX_Admin_Function.RD(sPath)
    End Function

    '获取当前目录
    Public Function Path(sPath)
        Path=ASPX_Admin_Function.Path(sPath)
    End Function

    '字符转码GB2312
    Public Function bc(ByRef t, ByRef s)
        bc=ASPX_Admin_Function.bc(t,s)
    End Function

    '验证码
    Public Function getcode()
        getcode=ASPX_Admin_Function.getcode()
    End Function

    '邮件发送Email
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' All four mail arguments go to the helper in the same order, and its return value is
        ' passed back unchanged.
        SendMyMail=ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
    End Function

    '权限判定
    Public Function PermitLevelIF(ByRef levelstr)
        PermitLevelIF=ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    '加载HTML文件内容
    Public Function LoadHtmlStr(ByRef sPath)
        LoadHtmlStr=ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    '读取文件全部内容
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        ReadFile=ASPX_Admin_Function.ReadFile(filePath,CharSet)
    End Function

    Public Function showcount(ByRef datatable, ByRef wherestr)
        ' Table name and where-string are handed through untouched; how they are used is up to the
        ' helper.
        showcount=ASPX_Admin_Function.showcount(datatable,wherestr)
    End Function

    '---[功能函数--------------------------------------------------------------------------------]
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        ' The four arguments are passed in the same order to the function helper.
        GetContent=ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
    End Function
    ' 功能:截取字符串
    Public Function addzero(ByRef ID)
        ' Forwards ID to the helper and returns its result.
        addzero=ASPX_Admin_Function.addzero(ID)
    End Function
    ' 功能:补足零(0)
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        ' The argument order is kept: TheChar first, then TheString.
        CheckShowTimes=ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
    End Function
    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        CopyFolders=ASPX_Admin_Function.CopyFolders(fromfile,tofile)
    End Function

    '设置文件属性为存档
    Public Function SetArchiveBit(ByRef filepath)
        SetArchiveBit=ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    '替换不正常的字符
    Public Function ReplaceBadChar(ByRef strChar)
        ReplaceBadChar=ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    '---[加密处理-MD5]-------------------------------------------------------------------------------
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The MD5 bit helpers from here to WordToHex are reached through
        ' ASPX_Admin_Function.ASPX_Inc_MD5 and return its results unchanged.
        LShift=ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
    End Function

    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift=ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
    End Function

    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft=ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
    End Function

    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned=ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
    End Function

    '函数F
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F=ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x,y,z)
    End Function

    '函数G
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G=ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x,y,z)
    End Function

    '函数H
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H=ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x,y,z)
    End Function

    '函数I
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I=ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x,y,z)
    End Function

    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray=ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Function WordToHex(ByRef lValue)
        WordToHex=ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    '方法
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' Both the message and stype are forwarded to the MD5 helper, and its result comes back as
        ' Object.
        MD5=ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function

    '---[基础函数]-----------------------------------------------------------------------------------
    '判断是否存在
    Public Function InStrCheck(cValue, iValue)
        ' This and the following Check helpers declare parameters without ByRef, so they are ByVal
        ' and the caller's variables cannot be replaced by the helper.
        InStrCheck = ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
    End Function

    '判断输入是否相等
    Public Function CheckRadio(sValue, cValue)
        CheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
    End Function

    '判断输入是否相等(复选)
    Public Function MCheckRadio(sValue, cValue)
        MCheckRadio = ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
    End Function

    '判断输入是否相等
    Public Function CheckSelect(sValue, cValue)
        CheckSelect = ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
    End Function

    '判断输入是否相等
    Public Function CheckNull(sValue, cValue)
        CheckNull = ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
    End Function
    Public Function CheckIsNo(sValue, isValue, noValue)
        ' The three values keep their order: the value to test, then isValue, then noValue.
        CheckIsNo = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue, noValue)
    End Function
    '判断输入是否相等
    Public Function CheckIsValue(cValue, tValue, isValue)
        CheckIsValue = ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue, isValue)
    End Function

    '返回ICON图
    Public Function TitleSignIcon(tValue)
        TitleSignIcon=ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    '计算新旧时间
    Public Function DiffDay(ByRef sTime)
        DiffDay=ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    '判断是否显示新旧标志
    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        ' The time, show flag and day count are forwarded by reference in that order.
        IsNewIcon = ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
    End Function

    '返回状态
    Public Function MyState(ByRef s)
        MyState=ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    '过滤敏感字,可选*
    Public Function FilterBadWord(ByRef c, ByRef b)
        ' FilterBadWord, StopBadWord and StopReg all forward c and b in that order to the same
        ' helper.
        FilterBadWord=ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
    End Function

    '逐字获取
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord=ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
    End Function

    '判断是否是禁止的账号
    Public Function StopReg(ByRef c, ByRef b)
        StopReg=ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
    End Function

    '输出内容处理(新增第二种处理方式,减少<br>换行)
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 =ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    '定长截取字符串
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr =ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
    End Function

    '---[Base64处理]--------------------------------------------------------------------------------
    'Base64编码
    Public Function Base64Encode(asContents)
        ' Parameters without ByRef make this and the next two Base64 members ByVal pass-throughs.
        Base64Encode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    'Base64解码
    Public Function Base64Decode(asContents)
        Base64Decode=ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    'Base64解码:获取真实长度
    Public Function strUnicodeLen(asContents)
        strUnicodeLen=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    'Base64解码:转码成ANSI
    Public Function strUnicode2Ansi(asContents)
        strUnicode2Ansi=ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    'Base64解码:转码成ANSI
    Public Function strAnsi2Unicode(ByRef asContents)
        ' Unlike the three Base64 members above, this one takes its argument ByRef.
        strAnsi2Unicode=ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function

    Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' The host must be set before the helpers are built, because Sytavex_Net_InitIncludeFiles
        ' copies this field into each helper. Swapping the two lines would hand every helper
        ' Nothing as its host.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        ' Must come after Sytavex_Net_InitIncludeFiles, because page init calls into the three
        ' helpers and reads Conn through ASPX_Conn.
        Sytavex_Net_Page_Init()
    End Sub
    '保存站点样式表: 写入当前皮肤(设置中的 SysSkinID)的 cssjs
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' own page init runs first, so whatever ASPX_Conn leaves in its Conn field at
        ' that point is the connection the command below uses.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' CreateObject returns a late-bound COM object, so the member calls on cmd are resolved at
        ' run time.
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        ' The posted text is bound to the ? placeholder by position and is never spliced into the
        ' SQL string; the IN subquery updates every skin row whose ID matches any SysSkinID in
        ' Sytavex_Setting, so one setting row with SysSkinID 3 changes only skin 3.
        cmd.CommandText = "update Sytavex_Skin set cssjs=? where ID in (select SysSkinID from Sytavex_Setting)"
        ' In ADO, type 203 is a long Unicode text and direction 1 is an input parameter, with a
        ' declared size of 100000 characters; concatenating with "" turns a missing form field
        ' into a string instead of Nothing.
        cmd.Parameters.Append(cmd.CreateParameter("cssjs", 203, 1, 100000, Request.Form("cssjs") & ""))
        ' Execute returns no rows here; if no skin ID matches a SysSkinID, the update touches zero
        ' rows and raises no error.
        cmd.Execute()
        ' This runs whether the update changed one row, several or none, so the message does not
        ' report how many rows were written.
        ReturnMsgBox("Saved.", "Css.aspx")
    End Sub

End Class
