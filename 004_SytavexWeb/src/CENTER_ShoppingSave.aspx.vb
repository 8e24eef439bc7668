' Handles a shopping-cart request: it reads the cart cookie, applies one action from the query
' string, writes the cookie back and redirects to Shopping.aspx. Page_Load points the host field
' at the page and builds the four helper objects through Sytavex_Net_InitIncludeFiles. It then
' runs Sytavex_Net_Page_Init, which lets every helper do its own page setup before editing the
' cart. The cart is one cookie whose subkeys are product IDs and whose values are quantities. Most
' other members keep no state and forward to a helper or to a helper's nested object, so they only
' work while the helpers exist.
Imports System.Web

Partial Public Class _MemberCENTER_ShoppingSave
    Inherits System.Web.UI.Page
	''' <summary>
	''' Set to the page itself in Page_Load and copied into each helper by
	''' Sytavex_Net_InitIncludeFiles. It is declared without a type, so it holds an Object.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	Public Sytavex_Net_Action
    ''' <summary>
    ''' Declared without As, so each of these is an Object. The Add branch stores its product lookup
    ''' recordset in rs.
    ''' </summary>
    Public rs,sql,IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword
    Public SytavexLanguage,LangSkinResult,LangSkinMessage,LangRunSubErr,LangBarMessage,LangSource,LangAuthor,LangPreNextNo,LangInfoPre,LangInfoNext,LangProPre,LangProNext,LangNothing
    Public LangUserName,LangPassword,LangMemberReg,LangSearchHigh,LangSearchLow,LangSearchNumber,LangSelectDefault,LangSelectClass,LangSearchInfo,LangSearchPro,LangSInfoDefault,LangSProDefault,LangSearchErr,LangSearchAdv,LangSAdvIntro,LangSystemErr,LangSystemMsg,LangTrueName,LangGender,LangBirthday,LangIDNum,LangMarry,LangMarryNo,LangMarryYes,LangHeight,LangHeightUnit,LangLocation,LangWorkYear,LangEnLevel,LangNormal,LangGood,LangVeryGood,LangEnClass,LangEnClassRem,LangLanguage,LangPCLevel,LangEduLevel,LangEdu1,LangEdu2,LangEdu3,LangEdu4,LangEdu5,LangEdu6,LangEduIntro,LangWorkIntro,LangSpecial,LangJobFunction,LangSalary,LangSalaryRem,LangAvaliDay,LangAvaliDay1,LangAvaliDay2,LangAvaliDay3,LangAvaliDay4,LangAvaliDay5,LangAvaliDay6,LangSelfIntro,LangMale,LangFemale,LangAge,LangMobile,LangTel,LangEmail,LangQQ,LangMSN,LangIndustry,LangPosition,LangCompany,LangAddress,LangPostCode,LangHttp,LangTitle,LangContent,LangIsMasterShow,LangYes,LangNo,LangReset,LangSubmit,LangVoteSubmit,LangVoteView,LangVoteViewBtn,LangCodeID,LangPrice,LangMPrice,LangDetail,LangOrder,LangSPrice,LangRMB,LangPageFirst,LangPagePrev,LangPageNext,LangPageLast,LangPageTotal,LangPageUnit,LangPageCount,LangJobSalary,LangJobDetail,LangJobName,LangJobNum,LangJobZone,LangJobEnd,LangJobStart,LangJobManage,LangApplyName,LangApply,LangdownNum,LangdownFile,LangProCode,LangClickSelect
    Public LangNavHome,LangMailSubmit,LangMailCancel,LangMailValue,LangVCodeName,LangVCode,LangVCodeTitle,LangFeedProName,LangFeedProNum,LangFeedBoxMsg
	''' <summary>
	''' These four helpers exist only between Sytavex_Net_InitIncludeFiles and
	''' Sytavex_Net_UnloadIncludeFiles. Every forwarding member below dereferences one of them, so
	''' touching it outside that span throws a NullReferenceException.
	''' </summary>
	Public ASPX_Conn As _Conn
    Public ASPX_Function As _Function
	Public ASPX_Inc_ConfigMember As _Inc_ConfigMember
	Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting
	''' <summary>
	''' Each helper gets the host reference before its own Sytavex_Net_InitIncludeFiles runs. Init
	''' code that reads the host therefore sees the page rather than Nothing. Keep each
	''' assign-then-init pair in this order.
	''' </summary>
	Public Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = New _Conn
		ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Conn.Sytavex_Net_InitIncludeFiles()
		ASPX_Function = New _Function
		ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Function.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigMember = New _Inc_ConfigMember
		ASPX_Inc_ConfigMember.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigMember.Sytavex_Net_InitIncludeFiles()
		ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
		ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
		ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()
	End Sub
	''' <summary>
	''' Each helper unloads before its reference is cleared, because after the clear the helper can
	''' no longer be reached. This assumes Sytavex_Net_InitIncludeFiles has already run. A second
	''' call fails on the first Nothing field.
	''' </summary>
	Public Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Function = Nothing
		ASPX_Inc_ConfigMember.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigMember = Nothing
		ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Inc_ConfigSetting = Nothing
	End Sub
	'购物车保存(Cookie, 商品编号=数量): Action=Add 加入一件商品(须存在), Edit 按表单 Num_编号 改数量(小于 1 则删除), Del 删除一件, Clear 清空; 然后回到购物车
	Public Sub Sytavex_Net_Page_Init()
		' Each helper runs its own page setup in the same order the helpers were created. This
		' happens before the cart code, so any state a helper builds there is in place when Conn
		' is read below.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Function.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigMember.Sytavex_Net_Page_Init()
		ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
		' The response cookie is built from scratch under the request cookie's name, so adding it
		' replaces the browser's cart. ID goes through Val: a query value of 12abc becomes 12, and
		' a missing ID becomes 0 because Val of an empty string is 0.
		Dim name = Sytavex_Net_SysPara.cookiepublicname & "_Cart", cart = New HttpCookie(name), old = Request.Cookies(name), ID = CStr(Val(Request.QueryString("ID") & "")), k, cmd
		' With no cart cookie the new cart starts empty, so Edit, Del and Clear change nothing and
		' only Add can put an item in.
		If Not old Is Nothing Then
			For Each k In old.Values.AllKeys
				' Only subkeys that parse to a positive number survive the copy, so keys such as
				' abc or 0 are dropped. Quantity strings are copied unchanged.
				If Val(k & "") > 0 Then cart.Values(k) = old.Values(k)
			Next
		End If
		' Appending an empty string turns a missing Action into an empty string. Select Case
		' compares exact strings, so a missing or unknown Action matches no Case and the filtered
		' cart is simply written back.
		Select Case Request.QueryString("Action") & ""
			Case "Add"
				' A parameterised ADODB command looks the product up, so the ID value is never
				' pasted into the SQL text.
				cmd = CreateObject("ADODB.Command")
				cmd.ActiveConnection = Conn
				cmd.CommandText = "select ID from Sytavex_Product where ID=?"
				' In ADODB, type 3 is a 4-byte integer and direction 1 is an input parameter,
				' which matches the size 4 given here.
				cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(ID)))
				' rs is the page-level field, so the recordset stays reachable until it is closed
				' two lines below.
				rs = cmd.Execute()
				' An empty recordset means no product has that ID. ReturnMsgBox forwards the
				' message and the cart page as target to ASPX_Function.
				If rs.EOF Then ReturnMsgBox("No such product.", "Shopping.aspx")
				rs.Close()
				' An absent subkey reads as Nothing, which the & turns into an empty string and
				' Val into 0, so the first Add stores 1. A stored 2 becomes 3.
				cart.Values(ID) = Val(cart.Values(ID) & "") + 1
			Case "Edit"
				' AllKeys returns an array, so removing subkeys inside the loop does not disturb
				' the iteration. The form field Num_ plus the key gives the new quantity: 2.9
				' becomes 2 through Int, while 0.5, a blank value or a missing field is below 1
				' and removes the item.
				For Each k In cart.Values.AllKeys
					If Val(Request.Form("Num_" & k) & "") < 1 Then cart.Values.Remove(k) Else cart.Values(k) = Int(Val(Request.Form("Num_" & k) & ""))
				Next
			Case "Del"
				' Removing a key the collection lacks does nothing, so Del for an ID not in the
				' cart, including 0, leaves the cart as it was.
				cart.Values.Remove(ID)
			Case "Clear"
				' Empties the subkeys so the expiry check below deletes the cookie.
				cart.Values.Clear()
		End Select
		' With no subkeys left, the expiry is set one day back so the browser discards the cookie
		' instead of keeping an empty one. Otherwise no expiry is set and the cookie stays a
		' session cookie.
		If cart.Values.Count = 0 Then cart.Expires = DateAdd("d", -1, Now())
		' It is added under the same name as the request cookie, so it overwrites the cart the
		' browser sent.
		Response.Cookies.Add(cart)
		' Every path ends back on the cart page, including an unknown Action.
		Response.Redirect("Shopping.aspx")
	End Sub
	''' <summary>
	''' The cart logic runs on every load, for GET and postback alike, because nothing here checks
	''' IsPostBack.
	''' </summary>
	Protected Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		' This must come before Sytavex_Net_InitIncludeFiles, which copies this field into each
		' helper. Swapping the two lines would give every helper a Nothing host.
		Sytavex_Net_Host_Class_Object = Me
		Call Sytavex_Net_InitIncludeFiles()
        ' Sytavex_Net_Page_Init ends with Response.Redirect, which ends the response. Code placed
        ' after this call would not run normally.
        Call Sytavex_Net_Page_Init()
	End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB keep no value on the page. Reads and writes go straight to ASPX_Conn,
    ''' so the Add branch's command uses the helper's connection.
    ''' </summary>
    Public Property Conn()
        Get 
			Conn=ASPX_Conn.Conn
        End Get
		Set(value)
			ASPX_Conn.Conn=value
        End Set
    End Property
    Public Property ConnStr()
        Get 
			ConnStr=ASPX_Conn.ConnStr
        End Get
		Set(value)
			ASPX_Conn.ConnStr=value
        End Set
    End Property
    Public Property DB()
        Get 
			DB=ASPX_Conn.DB
        End Get
		Set(value)
			ASPX_Conn.DB=value
        End Set
    End Property
	''' <summary>
	''' CloseConn and CloseRs return whatever the ASPX_Conn versions return, without any work of
	''' their own.
	''' </summary>
	Public Function CloseConn()
		CloseConn=ASPX_Conn.CloseConn()
	End Function
	Public Function CloseRs()
		CloseRs=ASPX_Conn.CloseRs()
	End Function
	''' <summary>
	''' These are Shared, so they can be read without a page instance. CE_Conn, CE_RS, CE_FSO and
	''' CE_HTTP each return an empty string on every read.
	''' </summary>
	Public Shared ReadOnly Property CE_Conn()
		Get
			CE_Conn = ""
		End Get
	End Property
    Public Shared ReadOnly Property CE_RS()
        Get
			CE_RS = ""
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO()
        Get
			CE_FSO = ""
        End Get
	End Property
    Public Shared ReadOnly Property CE_HTTP()
        Get
			CE_HTTP = ""
        End Get
	End Property
	''' <summary>
	''' Fixed charset name. The getter assigns to the property name, which VB treats as the return
	''' value regardless of case.
	''' </summary>
	Public Shared ReadOnly Property Charsetutf8
        Get 
			charsetutf8="utf-8"    
        End Get
	End Property
   	Public Shared ReadOnly Property BITS_TO_A_BYTE
        Get 
			Return 8
        End Get
	End Property   
   	Public Shared ReadOnly Property BYTES_TO_A_WORD
        Get 
			Return 4
        End Get
	End Property
	''' <summary>
	''' Equals BITS_TO_A_BYTE times BYTES_TO_A_WORD: 8 times 4 is 32. All three are fixed and do not
	''' depend on any helper.
	''' </summary>
	Public Shared ReadOnly Property BITS_TO_A_WORD
        Get 
			Return 32
        End Get
	End Property		
	  
	''' <summary>
	''' These reach through ASPX_Function to its ASPX_Inc_MD5 object, so they need both that helper
	''' and its nested object to be set.
	''' </summary>
	Public Property m_lOnBits()
        Get 
			m_lOnBits=ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
		Set(value)
			ASPX_Function.ASPX_Inc_MD5.m_lOnBits=value
        End Set
    End Property
	Public Property m_l2Power()
        Get 
			m_l2Power=ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
		Set(value)
			ASPX_Function.ASPX_Inc_MD5.m_l2Power=value
        End Set
    End Property
	''' <summary>
	''' Reads and writes the text held by the language object inside ASPX_Function.
	''' </summary>
	Public Property SytavexLangText()
        Get 
			SytavexLangText=ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
		Set(value)
			ASPX_Function.ASPX_Inc_Language.SytavexLangText=value
        End Set
    End Property	
	''' <summary>
	''' The message box routines pass their arguments ByRef straight to ASPX_Function and do no work
	''' here.
	''' </summary>
	Public Sub ReturnMsgBox(ByRef message,ByRef gourl)
		Call ASPX_Function.ReturnMsgBox(message,gourl)
	End Sub
   
	Public Sub ReturnMsgBoxB2(ByRef message)
		Call ASPX_Function.ReturnMsgBoxB2(message)
	End Sub
    Public Sub ReturnMsgBoxB3(ByRef message)
		Call ASPX_Function.ReturnMsgBoxB3(message)
	End Sub
	Public Sub ReturnMsgBoxB4(ByRef message)
        Call ASPX_Function.ReturnMsgBoxB4(message)
    End Sub
    ''' <summary>
    ''' The md5 round steps pass all seven arguments on by reference to ASPX_Inc_MD5. The helper
    ''' therefore receives the caller's own variables rather than local copies.
    ''' </summary>
    Public Sub md5_FF(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
		Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_GG(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
		Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
    End Sub
	Public Sub md5_HH(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
		Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
    End Sub
    Public Sub md5_II(byref a,byref b,byref c,byref d,byref x,byref s,byref ac)
		Call ASPX_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
    End Sub
	Public Function SendMyMail(byref mailsend,byref tomail,byref title,byref content)
		SendMyMail=ASPX_Function.SendMyMail(mailsend,tomail,title,content)
	End Function
	''' <summary>
	''' Shift, rotate and add helpers return ASPX_Inc_MD5's result unchanged.
	''' </summary>
	Public Function LShift(byref lValue,byref iShiftBits)
		LShift=ASPX_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
	End Function
	Public Function RShift(byref lValue,byref iShiftBits)
		RShift=ASPX_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
	End Function
	Public Function RotateLeft(byref lValue,byref iShiftBits)
		RotateLeft=ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
	End Function
	Public Function AddUnsigned(byref lX,byref lY)
		AddUnsigned=ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
	End Function
	Public Function md5_F(byref x,byref y,byref z)
		md5_F=ASPX_Function.ASPX_Inc_MD5.md5_F(x,y,z)
	End Function
    Public Function md5_G(byref x,byref y,byref z)
        md5_G=ASPX_Function.ASPX_Inc_MD5.md5_G(x,y,z)
    End Function
    Public Function md5_H(byref x,byref y,byref z)
        md5_H=ASPX_Function.ASPX_Inc_MD5.md5_H(x,y,z)
    End Function
    Public Function md5_I(byref x,byref y,byref z)
        md5_I=ASPX_Function.ASPX_Inc_MD5.md5_I(x,y,z)
    End Function
    Public Function ConvertToWordArray(byref sMessage)
		ConvertToWordArray=ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
   	Public Function WordToHex(byref lValue)
		WordToHex=ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    ''' <summary>
    ''' MD5 passes the message and the type value through. How the type shapes the output is decided
    ''' inside ASPX_Inc_MD5.
    ''' </summary>
    Public Function MD5(byref sMessage,byref stype)
		MD5=ASPX_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
    End Function
    ''' <summary>
    ''' The check and selection helpers forward to ASPX_Function.ASPX_Inc_Function and return its
    ''' result as is.
    ''' </summary>
    Public Function InStrCheck(cValue,iValue)
		InStrCheck=ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
	End Function
	Public Function CheckRadio(sValue,cValue)
		CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue) 
    End Function
    Public Function MCheckRadio(sValue,cValue)
        MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue) 
    End Function
    Public Function CheckSelect(sValue, cValue)
		CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue) 
	End Function
    Public Function CheckNull(sValue, cValue)
		CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue,cValue) 
    End Function
    Public Function CheckIsNo(sValue,isValue,noValue)
		CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
    End Function
    Public Function CheckIsValue(cValue,tValue,isValue)
		CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
    End Function
    ''' <summary>
    ''' Each function from here to cutStr sits on one line: the colon puts End Function on the same
    ''' line as the forwarding assignment.
    ''' </summary>
    Public Function FormatDate(byref sTime,byref Types)
        FormatDate=ASPX_Function.ASPX_Inc_Function.FormatDate(sTime,Types):End Function  
    Public Function DateToStr(byref Sytavex_Net_DateTime,byref ShowType)
        DateToStr=ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime,ShowType):End Function
    Public Function TitleSignIcon(tValue)
        TitleSignIcon=ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue):End Function
    Public Function DiffDay(byref sTime)
        DiffDay=ASPX_Function.ASPX_Inc_Function.DiffDay(sTime):End Function
    Public Function IsNewIcon(byref sTime,byref sShow,byref sDay)
        IsNewIcon=ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay):End Function
    Public Function MyState(byref s)
        MyState=ASPX_Function.ASPX_Inc_Function.MyState(s):End Function      
    Public Function FilterBadWord(byref c,byref b)
        FilterBadWord=ASPX_Function.ASPX_Inc_Function.FilterBadWord(c,b):End Function
    Public Function StopBadWord(byref c,byref b)
        StopBadWord=ASPX_Function.ASPX_Inc_Function.StopBadWord(c,b):End Function
    Public Function StopReg(byref c,byref b)
        StopReg=ASPX_Function.ASPX_Inc_Function.StopReg(c,b):End Function
    Public Function htmlencode2(byref Sytavex_Net_Str)
        htmlencode2=ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str):End Function
    Public Function cutStr(byref Sytavex_Net_Str,byref strlen)
        cutStr=ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen):End Function

    ' Member settings: every property in this group reads and writes ASPX_Inc_ConfigMember. A
    ' value set through the page lands in that helper and is seen by any code that uses the
    ' helper.
    Public Property sqlmember()
        Get 
			sqlmember=ASPX_Inc_ConfigMember.sqlmember
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.sqlmember=value
        End Set
    End Property
    Public Property rsmember()
        Get 
			rsmember=ASPX_Inc_ConfigMember.rsmember
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.rsmember=value
        End Set
    End Property
	Public Property cachememberdata()
        Get 
			cachememberdata=ASPX_Inc_ConfigMember.cachememberdata
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.cachememberdata=value
        End Set
    End Property
    Public Property TermTitle()
        Get 
			TermTitle=ASPX_Inc_ConfigMember.TermTitle
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.TermTitle=value
        End Set
    End Property
    Public Property WelcomeInfo()
        Get 
			WelcomeInfo=ASPX_Inc_ConfigMember.WelcomeInfo
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.WelcomeInfo=value
        End Set
    End Property
    Public Property TermContent()
        Get 
			TermContent=ASPX_Inc_ConfigMember.TermContent
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.TermContent=value
        End Set
    End Property
    Public Property IsReg()
        Get 
			IsReg=ASPX_Inc_ConfigMember.IsReg
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.IsReg=value
        End Set
    End Property
    Public Property RegMail()
        Get 
			RegMail=ASPX_Inc_ConfigMember.RegMail
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.RegMail=value
        End Set
    End Property
    Public Property IsLock()
        Get 
			IsLock=ASPX_Inc_ConfigMember.IsLock
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.IsLock=value
        End Set
    End Property
	Public Property IsLogin()
        Get 
			IsLogin=ASPX_Inc_ConfigMember.IsLogin
        End Get
		Set(value)
			ASPX_Inc_ConfigMember.IsLogin=value
        End Set
    End Property
    ''' <summary>
    ''' Site settings: from here to the end, every property forwards to ASPX_Inc_ConfigSetting and
    ''' keeps no copy on the page.
    ''' </summary>
    Public Property sqlsetting()
        Get 
			sqlsetting=ASPX_Inc_ConfigSetting.sqlsetting
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.sqlsetting=value
        End Set
    End Property
    Public Property rssetting()
        Get 
			rssetting=ASPX_Inc_ConfigSetting.rssetting
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.rssetting=value
        End Set
    End Property
	Public Property cachesysdata()
        Get 
			cachesysdata=ASPX_Inc_ConfigSetting.cachesysdata
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.cachesysdata=value
        End Set
    End Property	
	''' <summary>
	''' The getter returns whatever the settings helper currently holds, so a value set here is what
	''' later reads see.
	''' </summary>
	Public Property TemplateHtml()
        Get 
			TemplateHtml=ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.TemplateHtml=value
        End Set
    End Property	
    Public Property FName()
        Get 
			FName=ASPX_Inc_ConfigSetting.FName
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FName=value
        End Set
    End Property
    Public Property MainMenuID()
        Get 
			MainMenuID=ASPX_Inc_ConfigSetting.MainMenuID
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.MainMenuID=value
        End Set
    End Property
    Public Property SiteName()
        Get 
			SiteName=ASPX_Inc_ConfigSetting.SiteName
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteName=value
        End Set
    End Property
    Public Property SiteIsClose()
        Get 
			SiteIsClose=ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteIsClose=value
        End Set
    End Property
    Public Property CloseIntro()
        Get 
			CloseIntro=ASPX_Inc_ConfigSetting.CloseIntro
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CloseIntro=value
        End Set
    End Property
    Public Property CompanyName()
        Get 
			CompanyName=ASPX_Inc_ConfigSetting.CompanyName
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CompanyName=value
        End Set
    End Property
    Public Property CreatTime()
        Get 
			CreatTime=ASPX_Inc_ConfigSetting.CreatTime
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CreatTime=value
        End Set
    End Property
    Public Property SiteICP()
        Get 
			SiteICP=ASPX_Inc_ConfigSetting.SiteICP
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SiteICP=value
        End Set
    End Property
    Public Property AdminMail()
        Get 
			AdminMail=ASPX_Inc_ConfigSetting.AdminMail
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.AdminMail=value
        End Set
    End Property
	Public Property HtmlPath()
        Get 
			HtmlPath=ASPX_Inc_ConfigSetting.HtmlPath
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.HtmlPath=value
        End Set
    End Property
    Public Property FNExtName()
        Get 
			FNExtName=ASPX_Inc_ConfigSetting.FNExtName
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FNExtName=value
        End Set
    End Property
    Public Property FNType()
        Get 
			FNType=ASPX_Inc_ConfigSetting.FNType
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.FNType=value
        End Set
    End Property
    Public Property ProFNType()
        Get 
			ProFNType=ASPX_Inc_ConfigSetting.ProFNType
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.ProFNType=value
        End Set
    End Property
	''' <summary>
	''' The PerPage group forwards one value per content kind. The cart code in this page reads none
	''' of them.
	''' </summary>
	Public Property PerPageInfo()
        Get 
			PerPageInfo=ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageInfo=value
        End Set
    End Property
	Public Property PerPagePic()
        Get 
			PerPagePic=ASPX_Inc_ConfigSetting.PerPagePic
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPagePic=value
        End Set
    End Property
	Public Property PerPagePro()
        Get 
			PerPagePro=ASPX_Inc_ConfigSetting.PerPagePro
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPagePro=value
        End Set
    End Property
	Public Property PerPageShop()
        Get 
			PerPageShop=ASPX_Inc_ConfigSetting.PerPageShop
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageShop=value
        End Set
    End Property
    Public Property PerPageDown()
        Get 
			PerPageDown=ASPX_Inc_ConfigSetting.PerPageDown
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageDown=value
        End Set
    End Property
    Public Property PerPageJob()
        Get 
			PerPageJob=ASPX_Inc_ConfigSetting.PerPageJob
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.PerPageJob=value
        End Set
    End Property
    Public Property NewIsClose()
        Get 
			NewIsClose=ASPX_Inc_ConfigSetting.NewIsClose
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.NewIsClose=value
        End Set
    End Property
    Public Property NewDays()
        Get 
			NewDays=ASPX_Inc_ConfigSetting.NewDays
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.NewDays=value
        End Set
    End Property
    Public Property SysSkinID()
        Get 
			SysSkinID=ASPX_Inc_ConfigSetting.SysSkinID
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SysSkinID=value
        End Set
    End Property
    Public Property CateJobID()
        Get 
			CateJobID=ASPX_Inc_ConfigSetting.CateJobID
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.CateJobID=value
        End Set
    End Property
    Public Property IndexTitle()
        Get 
			IndexTitle=ASPX_Inc_ConfigSetting.IndexTitle
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexTitle=value
        End Set
    End Property
	Public Property IndexFileName()
        Get 
			IndexFileName=ASPX_Inc_ConfigSetting.IndexFileName
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexFileName=value
        End Set
    End Property
	Public Property IndexKeywords()
        Get 
			IndexKeywords=ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexKeywords=value
        End Set
    End Property
	Public Property IndexDescription()
        Get 
			IndexDescription=ASPX_Inc_ConfigSetting.IndexDescription
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.IndexDescription=value
        End Set
    End Property
	Public Property SplitText()
        Get 
			SplitText=ASPX_Inc_ConfigSetting.SplitText
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.SplitText=value
        End Set
    End Property
    ''' <summary>
    ''' rsskin and sqlskin forward to the same-named members of ASPX_Inc_ConfigSetting, and the cart
    ''' code does not touch them.
    ''' </summary>
    Public Property rsskin()
        Get 
			rsskin=ASPX_Inc_ConfigSetting.rsskin
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.rsskin=value
        End Set
    End Property
    Public Property sqlskin()
        Get 
			sqlskin=ASPX_Inc_ConfigSetting.sqlskin
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.sqlskin=value
        End Set
    End Property
	''' <summary>
	''' Setting one of the show_ properties replaces the value on ASPX_Inc_ConfigSetting itself, not
	''' a page-level copy.
	''' </summary>
	Public Property show_indextemplate()
        Get 
			show_indextemplate=ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_indextemplate=value
        End Set
    End Property
	Public Property show_cssjs()
        Get 
			show_cssjs=ASPX_Inc_ConfigSetting.show_cssjs
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_cssjs=value
        End Set
    End Property
	Public Property show_header()
        Get 
			show_header=ASPX_Inc_ConfigSetting.show_header
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_header=value
        End Set
    End Property
	Public Property show_bottom()
        Get 
			show_bottom=ASPX_Inc_ConfigSetting.show_bottom
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_bottom=value
        End Set
    End Property
	Public Property show_searchtemplate()
        Get 
			show_searchtemplate=ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_searchtemplate=value
        End Set
    End Property
	Public Property show_sitemaptemplate()
        Get 
			show_sitemaptemplate=ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.show_sitemaptemplate=value
        End Set
    End Property
    ''' <summary>
    ''' This is the last forwarded setting. Like the others it is an untyped Object property, so a
    ''' value of any type can be assigned.
    ''' </summary>
    Public Property dataskin()
        Get 
			dataskin=ASPX_Inc_ConfigSetting.dataskin
        End Get
		Set(value)
			ASPX_Inc_ConfigSetting.dataskin=value
        End Set
    End Property
End Class
