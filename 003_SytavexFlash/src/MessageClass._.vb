' Serves a page that edits one stored message. On load it sets the shared host object to this
' page, creates three helper objects and hands each that host, then runs page init, which leads to
' MesEdit. Nearly all properties and functions here hold no state of their own: they read, write
' or call through the connection-data helper and the objects it owns. So they work only between
' Flash_InitIncludeFiles and Flash_UnloadIncludeFiles. The last two methods read request values
' and open the connection for MesEdit.
Partial Public Class _System_MessageEdit
  Inherits System.Web.UI.Page
  ''' <summary>
  ''' Set to Me in Page_Load and passed to each helper in Flash_InitIncludeFiles, so every helper
  ''' gets a reference back to this page instance.
  ''' </summary>
  Public Flash_Host_Class_Object
  ''' <summary>
  ''' Numeric action code taken from the Result request field. MesEdit runs its checks only when it
  ''' is 1, and a missing or non-numeric value becomes 0.
  ''' </summary>
  Public Result
  Public ID
  ''' <summary>
  ''' MesEdit fills the m-prefixed fields from the form after NoHtml has stripped them, and binds
  ''' them into the UPDATE. Email, fax, mobile, address and zip code get a fixed placeholder text
  ''' when they are left blank.
  ''' </summary>
  Public mMesName
  Public mContent
  Public mLinkman
  Public mCompany
  Public mAddress
  Public mZipCode
  Public mTelephone
  Public mFax
  Public mMobile
  Public mEmail
  Public mAddTime
  Public mReplyContent
  Public mReplyTime
  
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
  ''' <summary>
  ''' Read by MesEdit when Result is 1, as the value written to the mAdminMark column.
  ''' </summary>
  Public CompanyAdminName
  Public CompanyAdminPurview
  Public CompanyLoginSystem
  Public CompanyAdminLoginCode
  Public CompanyAdminLoginIP
  
  Public EnableSiteManageCode
  Public SiteManageCode
  
  
  ''' <summary>
  ''' These helper objects exist only between Flash_InitIncludeFiles and Flash_UnloadIncludeFiles.
  ''' Every forwarding member below dereferences them, so calling one outside that window raises a
  ''' null-reference error.
  ''' </summary>
  Public ASPX_Include_Const As _Include_Const
  Public ASPX_Include_ConnSiteData As _Include_ConnSiteData
  Public ASPX_System_CheckAdmin As _System_CheckAdmin
  
  ''' <summary>
  ''' Page_Load sets Flash_Host_Class_Object to Me before calling this. If this ran earlier, each
  ''' helper would be given an empty host, because the host is assigned just before that helper's
  ''' own init call.
  ''' </summary>
  Sub Flash_InitIncludeFiles()
    ASPX_Include_Const = New _Include_Const
    ASPX_Include_Const.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_Const.Flash_InitIncludeFiles()
    ASPX_Include_ConnSiteData = New _Include_ConnSiteData
    ASPX_Include_ConnSiteData.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_Include_ConnSiteData.Flash_InitIncludeFiles()
    ASPX_System_CheckAdmin = New _System_CheckAdmin
    ASPX_System_CheckAdmin.Flash_Host_Class_Object = Flash_Host_Class_Object
    ASPX_System_CheckAdmin.Flash_InitIncludeFiles()
  End Sub
  ''' <summary>
  ''' Releases the helpers in creation order and clears each reference, so every forwarding member
  ''' fails after this. MesEdit calls it just before ending the response on the success path.
  ''' </summary>
  Sub Flash_UnloadIncludeFiles()
    ASPX_Include_Const.Flash_UnloadIncludeFiles()
    ASPX_Include_Const = Nothing
    ASPX_Include_ConnSiteData.Flash_UnloadIncludeFiles()
    ASPX_Include_ConnSiteData = Nothing
    ASPX_System_CheckAdmin.Flash_UnloadIncludeFiles()
    ASPX_System_CheckAdmin = Nothing
  End Sub
  ''' <summary>
  ''' The order matters: the host is set first, then the helpers are created, then Flash_Page_Init
  ''' runs, which reaches MesEdit and ends the response.
  ''' </summary>
  Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
    Flash_Host_Class_Object = Me
    Flash_InitIncludeFiles()
    
      Flash_Page_Init()
      
    
  End Sub
#Region "include 公共文件"
  
  
  ''' <summary>
  ''' A fixed shared string, separate from sBASE_64_CHARACTERS, which reads the alphabet held by the
  ''' Base64 helper. Changing one does not change the other.
  ''' </summary>
  Public Shared ReadOnly Property BASE_64_CHARACTERS
    Get
     Return "ABCDEFGHIJKLMNOPQRSTUVWXYZ*@.ebcfghijklmnopqrstuvwxyz1234567890+/=_"
    End Get
  End Property
  
  
  ''' <summary>
  ''' Conn and ConnStr pass straight through to the connection-data helper. MesEdit opens Conn with
  ''' ConnStr when its State is 0.
  ''' </summary>
  Public Property Conn
    Get
      Conn = ASPX_Include_ConnSiteData.Conn
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.Conn = value
    End Set
  End Property
  Public Property ConnStr
    Get
      ConnStr = ASPX_Include_ConnSiteData.ConnStr
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ConnStr = value
    End Set
  End Property
  
  
  ''' <summary>
  ''' From here on, each site setting property stores nothing itself. Both get and set go through
  ''' the function helper owned by the connection-data helper, so the value lives in that helper.
  ''' </summary>
  Public Property SiteTitle
    Get
      SiteTitle = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteTitle = value
    End Set
  End Property
  Public Property SiteUrl
    Get
      SiteUrl = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteUrl = value
    End Set
  End Property
  Public Property ComName
    Get
      ComName = ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.ComName = value
    End Set
  End Property
  Public Property Address
    Get
      Address = ASPX_Include_ConnSiteData.ASPX_Include_Function.Address
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Address = value
    End Set
  End Property
  Public Property ZipCode
    Get
      ZipCode = ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.ZipCode = value
    End Set
  End Property
  Public Property Telephone
    Get
      Telephone = ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Telephone = value
    End Set
  End Property
  Public Property Fax
    Get
      Fax = ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Fax = value
    End Set
  End Property
  Public Property Email
    Get
      Email = ASPX_Include_ConnSiteData.ASPX_Include_Function.Email
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Email = value
    End Set
  End Property
  Public Property Keywords
    Get
      Keywords = ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Keywords = value
    End Set
  End Property
  Public Property Descriptions
    Get
      Descriptions = ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Descriptions = value
    End Set
  End Property
  Public Property IcpNumber
    Get
      IcpNumber = ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.IcpNumber = value
    End Set
  End Property
  Public Property SiteDetail
    Get
      SiteDetail = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteDetail = value
    End Set
  End Property
  Public Property SiteJs
    Get
      SiteJs = ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteJs = value
    End Set
  End Property
  Public Property FlashMusic
    Get
      FlashMusic = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashMusic = value
    End Set
  End Property
  Public Property FlashSlideShow
    Get
      FlashSlideShow = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashSlideShow = value
    End Set
  End Property
  
  Public Property FlashLogo
    Get
      FlashLogo = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashLogo = value
    End Set
  End Property
  Public Property FlashVideoMain
    Get
      FlashVideoMain = ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.FlashVideoMain = value
    End Set
  End Property
  
  Public Property textBgColor
    Get
      textBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.textBgColor = value
    End Set
  End Property
  Public Property menuOverColor
    Get
      menuOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOverColor = value
    End Set
  End Property
  Public Property menuOutColor
    Get
      menuOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.menuOutColor = value
    End Set
  End Property
  Public Property btnOverColor
    Get
      btnOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOverColor = value
    End Set
  End Property
  Public Property btnOutColor
    Get
      btnOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.btnOutColor = value
    End Set
  End Property
  Public Property menuBgColor
    Get
      menuBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.menuBgColor = value
    End Set
  End Property
  Public Property menuMainOverColor
    Get
      menuMainOverColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOverColor = value
    End Set
  End Property
  Public Property menuMainOutColor
    Get
      menuMainOutColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.menuMainOutColor = value
    End Set
  End Property
  
  
  Public Property htmlBgColor
    Get
      htmlBgColor = ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.htmlBgColor = value
    End Set
  End Property
  Public Property Copyright
    Get
      Copyright = ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.Copyright = value
    End Set
  End Property
  
  
  ''' <summary>
  ''' Reads and writes the alphabet held on the Base64 helper, which is reached through the function
  ''' helper.
  ''' </summary>
  Public Property sBASE_64_CHARACTERS
    Get
      sBASE_64_CHARACTERS = ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS
    End Get
    Set(value)
      ASPX_Include_ConnSiteData.ASPX_Include_Function.ASPX_Include_Base64.sBASE_64_CHARACTERS = value
    End Set
  End Property
  ''' <summary>
  ''' Delegates to the function helper. Any values that call sets there become visible through the
  ''' properties above.
  ''' </summary>
  Public Sub SiteInfo()
   ASPX_Include_ConnSiteData.ASPX_Include_Function.SiteInfo()
  End Sub
  
  
  ''' <summary>
  ''' The ByRef parameters in these forwarders pass the caller's own variable on to the helper, so
  ''' any change the helper makes to it is seen by the caller.
  ''' </summary>
  Public Function CheckBadChar(ByRef strChar)
    CheckBadChar = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckBadChar(strChar)
  End Function
  
  Public Function CheckFlashDomain()
    CheckFlashDomain = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFlashDomain()
  End Function
  
  Public Function CheckFile(ByRef FilePath)
    CheckFile = ASPX_Include_ConnSiteData.ASPX_Include_Function.CheckFile(FilePath)
  End Function
  
  Public Function ReadText(ByRef Fileurl , ByRef Charset )
    ReadText = ASPX_Include_ConnSiteData.ASPX_Include_Function.ReadText(Fileurl,Charset)
  End Function
  
  ''' <summary>
  ''' The Base64 and Unicode/ANSI conversions all forward to the Base64 helper. Among them only
  ''' strAnsi2Unicode takes its argument ByRef.
  ''' </summary>
  Public Function Base64Encode(ByVal asContents)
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
  ''' <summary>
  ''' Unlike the other forwarders, this one calls the admin-check helper rather than the function
  ''' helper.
  ''' </summary>
  Public Function ReplaceBadChar(ByRef strChar)
    ReplaceBadChar = ASPX_System_CheckAdmin.ReplaceBadChar(strChar)
  End Function
 
#End Region
  
  
  
  
#Region "读取请求值与打开连接"
  '读取请求值: Kind 为 4 时取数字(不是数字时为 0), 否则取文字
  Function SytavexRequest(ByVal Name, ByVal Kind)
    ' Appending an empty string turns a missing field into "". So Kind 4 gives 0 and any other
    ' Kind gives "" instead of Nothing. For example "42" with Kind 4 yields 42 and "abc" yields 0,
    ' while Kind 3 returns either one unchanged as text.
    Dim Value
    Value = Request(Name) & ""
    If Kind = 4 Then
      SytavexRequest = IIf(IsNumeric(Value), Val(Value), 0)
    Else
      SytavexRequest = Value
    End If
  End Function
  '以连接字符串打开数据库连接
  Sub ConnRs(ByVal Connection, ByVal ConnectionString)
    ' MesEdit calls this only when the connection's State is 0, the ADO closed state, so an
    ' already open connection is never opened again.
    Connection.Open(ConnectionString)
  End Sub
#End Region
End Class
