' Serves a back-office page that adds, edits and deletes rows of the SytaVex_Block table, choosing
' the action from the Result query value. Page_Load stores the page in Flash_Host_Class_Object,
' then Flash_InitIncludeFiles builds the three include-class instances and hands each that host
' reference, and only then does Flash_Page_Init run. The many late-bound properties and functions
' simply forward to those instances, so they only work between Flash_InitIncludeFiles and
' Flash_UnloadIncludeFiles. Flash_Page_Init reads the request, runs a parameterised ADO command
' through the shared Conn, and either reports the result through ReturnMsgBox or writes a plain
' HTML form. Every exit path releases the include instances first.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data.SqlClient
Imports System.Web
Imports System.Web.Caching
Imports System.Security.Cryptography

Partial Public Class _System_BlockEdit
	Inherits System.Web.UI.Page
	''' <summary>
	''' Late-bound reference to the hosting page, set to Me in Page_Load before any include class is
	''' created and copied into each include instance so they can reach back to this page.
	''' </summary>
	Public Flash_Host_Class_Object

  '******************************************************
  '定义页面类的公共变量、属性、事件、过程和函数
  '******************************************************

	Public Shared ReadOnly Property BASE_64_CHARACTERS

		Get

      ' Fixed string from a shared property, separate from the instance property
      ' sBASE_64_CHARACTERS further down, which reads and writes the value held by the Base64
      ' include instance.
      BASE_64_CHARACTERS = "135792"

		End Get

	End Property

#Region "包含其它文件类的对象实例"

    '关于本清空代码段的说明
    '本段由代码生成器自动生成，请不要在本段内写代码，写了也没用

    '******************************************************
    '定义页面使用的包含文件类的实例
    '******************************************************

    Public ASPX_Include_Const As _Include_Const
    ''' <summary>
    ''' Owns the site database connection that the Conn and ConnStr properties forward to; it also
    ''' exposes the nested function and Base64 include objects reached by most properties below.
    ''' </summary>
    Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
    ''' <summary>
    ''' Supplies ReplaceBadChar, its own Flash_Page_Init, and FoundOrBack, which is used when
    ''' loading an existing block.
    ''' </summary>
    Public ASPX_System_CheckAdmin As _System_CheckAdmin

    '******************************************************
    '属性声明代码段开始
    '******************************************************

    '******************************************************
    '使用<%=变量、表达式 %>的格式直接在ASPX页面内输出
    '******************************************************

    Public Result
    ''' <summary>
    ''' Numeric block key parsed with Val in Flash_Page_Init; 0 means a new block (insert), and any
    ''' other value selects the row to update, delete or load.
    ''' </summary>
    Public ID
    ''' <summary>
    ''' Filled from the trimmed posted form value when saving, or from the database row when
    ''' editing, and then written HTML-encoded into the form.
    ''' </summary>
    Public BlockName
    ''' <summary>
    ''' Block text kept untrimmed as posted; it is read from the Content column on edit and
    ''' HTML-encoded into the textarea.
    ''' </summary>
    Public Content
    Public SysRootDir
    Public Str_Soft_Version
    Public SytavexConfig
    Public IsDatabaseType
    Public SiteDataAccess
    Public DEF_SQLserver
    Public DEF_SQLdatabase
    Public DEF_SQLusername
    Public DEF_SQLpassword
    Public SystemVersionType
    Public CompanyAdminName
    Public CompanyAdminPurview
    Public CompanyLoginSystem
    Public CompanyAdminLoginCode
    Public CompanyAdminLoginIP
    Public EnableSiteManageCode
    Public SiteManageCode

    '******************************************************
    '属性声明代码段结束
    '******************************************************

    '******************************************************
    '定义包含文件映射到WEB页面虚拟类的属性或方法代码段开始
    '******************************************************

    '____包含文件Include/Const.aspx的属性和方法---------开始

    '属性
    Public Property Conn() As Object
        Get
            ' Reads the connection held by the ConnSiteData instance at call time, so it throws if
            ' used before Flash_InitIncludeFiles or after Flash_UnloadIncludeFiles has cleared
            ' that field.
            Conn = ASPX_Include_ConnSiteData.Conn '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ' Assigning here replaces the connection inside the include instance, which changes
            ' what every later Conn read returns, including the ADO command in Flash_Page_Init.
            ASPX_Include_ConnSiteData.Conn = Value  '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property ConnStr() As Object
        Get
            ConnStr = ASPX_Include_ConnSiteData.ConnStr '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ConnStr = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property SiteTitle() As Object
        Get
            ' Goes one level deeper, through the function include object nested inside
            ' ConnSiteData; every site-setting property below follows this same two-hop path.
            SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property SiteUrl() As Object
        Get
            SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property ComName() As Object
        Get
            ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Address() As Object
        Get
            Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property ZipCode() As Object
        Get
            ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Telephone() As Object
        Get
            Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Fax() As Object
        Get
            Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Email() As Object
        Get
            Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Keywords() As Object
        Get
            Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Descriptions() As Object
        Get
            Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property IcpNumber() As Object
        Get
            IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property SiteDetail() As Object
        Get
            SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property SiteJs() As Object
        Get
            SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property FlashMusic() As Object
        Get
            FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property FlashSlideShow() As Object
        Get
            FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property FlashLogo() As Object
        Get
            FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property FlashVideoMain() As Object
        Get
            FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property textBgColor() As Object
        Get
            textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property menuOverColor() As Object
        Get
            menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property menuOutColor() As Object
        Get
            menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property btnOverColor() As Object
        Get
            btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property btnOutColor() As Object
        Get
            btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property menuBgColor() As Object
        Get
            menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property menuMainOverColor() As Object
        Get
            menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property menuMainOutColor() As Object
        Get
            menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property htmlBgColor() As Object
        Get
            htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property Copyright() As Object
        Get
            Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    Public Property sBASE_64_CHARACTERS() As Object
        Get
            ' Three hops deep: ConnSiteData, then its function include, then that object's Base64
            ' include.
            sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS '得到包含文件的变量，或调用包含文件的属性
        End Get
        Set(ByVal Value As Object)
            ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = Value '设置包含文件的变量，或调用包含文件的属性
        End Set
    End Property


    '方法
    Public Sub SiteInfo()
        ' Forwards with no extra work; any site settings it loads end up in the nested include
        ' object that the properties above read from.
        ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
    End Sub

    Public Function CheckBadChar(ByRef strChar)
        ' The argument is passed straight through; the callee alone decides whether the variable
        ' is changed.
        CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
    End Function

    Public Function CheckFlashDomain()
        CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
    End Function

    Public Function CheckFile(ByRef FilePath)
        CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
    End Function

    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl, Charset)
    End Function

    Public Function Base64Encode(ByVal asContents)
        ' Base64 helpers forward to the nested Base64 include instance, the same object that holds
        ' sBASE_64_CHARACTERS.
        Base64Encode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Encode(asContents)
    End Function

    Public Function Base64Decode(ByVal asContents)
        Base64Decode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.Base64Decode(asContents)
    End Function

    Public Function strUnicodeLen(ByVal asContents)
        strUnicodeLen = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicodeLen(asContents)
    End Function

    Public Function strUnicode2Ansi(ByVal asContents)
        strUnicode2Ansi = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Function strAnsi2Unicode(ByRef asContents)
        strAnsi2Unicode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.strAnsi2Unicode(asContents)
    End Function

    '____包含文件System/CheckAdmin.aspx的方法---------开始

    '方法

    Public Function ReplaceBadChar(ByRef strChar)
        ' The only forwarder that targets the CheckAdmin instance instead of the ConnSiteData
        ' chain.
        ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
    End Function

    '____包含文件包含文件System/CheckAdmin.aspx的方法---------结束

    '******************************************************
    '定义包含文件映射到WEB页面虚拟类的属性或方法代码段结束
    '******************************************************

#End Region

#Region "初始化包含文件或其他引用文件的实例"

    '关于本清空代码段的说明
    '本段由代码生成器自动生成，请不要在本段内写代码，写了也没用

    '******************************************************
    '初始化包含文件代表的类的实例【被页面本身自相调用】
    '******************************************************

    Public Sub Flash_InitIncludeFiles()
        ' Order matters: each instance gets the host reference before its own
        ' Flash_InitIncludeFiles runs, so that call can already reach the page. Const comes first,
        ' then ConnSiteData, then CheckAdmin.
        ASPX_Include_Const = New _Include_Const   '初始化定义文件Include/Const.aspx的实例
		Me.ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_Const.Flash_InitIncludeFiles()

		' After this call the Conn and site-setting properties are usable.
		ASPX_Include_ConnSiteData = New _Include_ConnSiteData   '初始化包含文件Include/ConnSiteData.aspx的实例
		Me.ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()

		ASPX_System_CheckAdmin = New _System_CheckAdmin   '初始化包含文件System/CheckAdmin.aspx的实例
		Me.ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
        ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
	End Sub

#End Region

#Region "释放包含文件或其他引用文件的实例"

    '关于本清空代码段的说明
    '本段由代码生成器自动生成，请不要在本段内写代码，写了也没用

    '******************************************************
    '释放包含文件代表的类的实例【被页面本身自相调用】
    '******************************************************

    Public Sub Flash_UnloadIncludeFiles()
        ' Each include is told to release its own instances before the page drops its reference. A
        ' second call would fail on the cleared fields, so this runs exactly once per path through
        ' Flash_Page_Init.
        ASPX_Include_Const.Flash_UnloadIncludeFiles()
        ASPX_Include_Const = Nothing '释放包含文件Include/Const.aspx在页面类内的实例
        ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
        ASPX_Include_ConnSiteData = Nothing '释放包含文件Include/ConnSiteData.aspx在页面类内的实例
        ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
        ASPX_System_CheckAdmin = Nothing '释放包含文件System/CheckAdmin.aspx在页面类内的实例
    End Sub

#End Region

#Region "页面初始化事件和卸载事件"

    '******************************************************
    '页面首次加载时进行这里的事件初始化代码段开始
    '******************************************************

    Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '关于本清空代码段的说明
        '本段由代码生成器自动生成，清请不要在本段内写代码，写了也没用

        Flash_Host_Class_Object = Me

        ' Must follow the assignment above, because the host reference is copied into each include
        ' during initialisation.
        Me.Flash_InitIncludeFiles() '初始化包含文件的实例

        ' Runs only after every include instance exists, since Flash_Page_Init calls into them
        ' immediately.
        Me.Flash_Page_Init() '【优先执行此处】初始化页面实例的运行

	  End Sub

#End Region

#Region "执行页面具体功能的过程"


#End Region


#Region "区块的表单、保存和删除"
	'无 Result 时为表单(有 ID 为修改, 否则添加); Result=Save 保存(须有名称); Result=Del 删除
	Public Sub Flash_Page_Init()
		' The command and recordset are late-bound ADO COM objects. One command is shared by all
		' branches, and its parameters are appended per branch and bound by position to the ?
		' placeholders.
		Dim cmd, rs
		' Both include page initialisations run before any request value is read or any SQL is
		' executed.
		ASPX_Include_Const.Flash_Page_Init()
		ASPX_System_CheckAdmin.Flash_Page_Init()
		' Appending "" turns a missing value into an empty string. Any value other than "Save" or
		' "Del" skips both Case branches and goes straight to the form.
		Result = Request("Result") & ""
		' Val reads leading digits only: "12" and "12abc" both give 12, while a missing value or
		' "abc" gives 0, which is treated as a new block.
		ID = Val(Request("ID") & "")
		cmd = CreateObject("ADODB.Command")
		' Uses the connection owned by the ConnSiteData include, which is why the includes are
		' initialised before this method.
		cmd.ActiveConnection = Conn
		Select Case Result
			Case "Save"
				' Trim means a name of only spaces counts as empty and is rejected below; Content
				' is deliberately not trimmed.
				BlockName = Trim(Request.Form("BlockName") & "")
				Content = Request.Form("Content") & ""
				If BlockName = "" Then
					' Includes are released before the message call, matching the other exit
					' paths.
					Flash_UnloadIncludeFiles()
					Call New Sytavex.Web._Function().ReturnMsgBox("Enter the block name.", "")
				End If
				' The insert has two placeholders and the update has three, so the id parameter
				' appended below is needed only for the update.
				cmd.CommandText = IIf(ID = 0, "insert into SytaVex_Block (BlockName,Content) values (?,?)", "update SytaVex_Block set BlockName=?,Content=? where ID=?")
				' The arguments after the name are type code, direction, size and value. The name
				' is declared with size 50, and the parameter order name, content, id must match
				' the placeholder order in the SQL text.
				cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 50, BlockName))
				' Size follows the actual text length plus one, so empty content still gets size
				' 1, and text of 300 characters gets size 301.
				cmd.Parameters.Append(cmd.CreateParameter("content", 203, 1, Len(Content) + 1, Content))
				' ID is nonzero here only when editing, which matches the update text chosen
				' above.
				If ID <> 0 Then cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
				cmd.Execute()
				Flash_UnloadIncludeFiles()
				' Returns to the block list once the row has been written.
				Call New Sytavex.Web._Function().ReturnMsgBox("Saved.", "/System/BlockList.aspx")
			Case "Del"
				' Deletes by the Val-parsed ID; a missing or non-numeric ID becomes 0 and is used
				' as the key as it stands.
				cmd.CommandText = "delete from SytaVex_Block where ID=?"
				cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
				cmd.Execute()
				Flash_UnloadIncludeFiles()
				Call New Sytavex.Web._Function().ReturnMsgBox("Deleted.", "/System/BlockList.aspx")
		End Select
		' Loads the existing row so the form shows current values; with ID 0 the form opens empty
		' in add mode.
		If ID <> 0 Then
			' On the form path neither Case branch ran, so the command has no parameters yet, and
			' this single id parameter matches the single placeholder.
			cmd.CommandText = "select * from SytaVex_Block where ID=?"
			cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 0, ID))
			' The recordset, a not-found message and the list URL are handed to FoundOrBack, and
			' the fields are read from whatever it returns.
			rs = ASPX_System_CheckAdmin.FoundOrBack(cmd.Execute(), "There is no such block.", "/System/BlockList.aspx")
			BlockName = rs("BlockName") : Content = rs("Content")
			' The recordset is closed as soon as the two columns have been copied into page
			' fields.
			rs.Close()
		End If
		' The heading follows ID, so the same markup serves both add and edit; the charset markup
		' comes from a shared member of _Include_Const.
		Response.Write("<html><head>" & _Include_Const.Charsetutf8 & "<title>Block</title></head><body><h3>" & IIf(ID = 0, "Add a block", "Edit a block") & "</h3>")
		' Posts back to this page with Result=Save and the current ID, so submitting updates the
		' loaded row or inserts when ID is 0. The &amp; entity is decoded to & by the browser
		' before the request is sent.
		Response.Write("<form method=""post"" action=""/System/BlockEdit.aspx?Result=Save&amp;ID=" & ID & """>")
		' Appending "" gives HtmlEncode a string even when the value is empty or null, and
		' encoding keeps quotes and angle brackets in the name from breaking the attribute.
		Response.Write("<p>Name: <input type=""text"" name=""BlockName"" value=""" & Server.HtmlEncode(BlockName & "") & """ /></p>")
		Response.Write("<p>Text: <textarea name=""Content"" rows=""12"" cols=""60"">" & Server.HtmlEncode(Content & "") & "</textarea></p>")
		Response.Write("<p><input type=""submit"" value=""Save"" /></p></form></body></html>")
		' Form path exit: the include instances are released after all output has been written.
		Flash_UnloadIncludeFiles()
	End Sub
#End Region
End Class
