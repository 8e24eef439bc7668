' Places a signed-in member's order from the cart cookie and the posted form, and forwards many
' properties and methods to three helper objects. Page_Load sets the page as host, builds the
' helpers with Sytavex_Net_InitIncludeFiles, then runs Sytavex_Net_Page_Init. That method first
' runs each helper's own Page_Init, then does the order work through ADODB commands on the Conn
' held by the connection helper. The order work checks the member, inserts an order header with a
' zero total and reads back its ID, inserts one item row per valid cart entry, writes the summed
' total, and expires the cart cookie. Every forwarding member reads a helper field on each call,
' so each one needs the helpers created and not yet unloaded.
Partial Public Class _MemberCENTER_OrderSave
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' Declared without a type, so each is Object. Page_Load sets the host object to this page, and
    ''' Sytavex_Net_InitIncludeFiles passes it to every helper.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object, sql, rs, i 'Public Object
    ''' <summary>
    ''' Like the fields above, these are untyped, so each is Object and stays Nothing until
    ''' something assigns it; being public, they can be reached by code that holds the page as host.
    ''' </summary>
    Public IsSqlDataBase,HttpUrl,SytavexCopyRight,SytavexXMLConfig,DataBaseName,ExtName,SqlLocalName,SqlDatabaseName,SqlUsername,SqlPassword,SytavexLanguage,LangSkinResult,LangSkinMessage,LangRunSubErr,LangBarMessage,LangSource,LangAuthor,LangPreNextNo,LangInfoPre,LangInfoNext,LangProPre,LangProNext,LangNothing,LangUserName,LangPassword,LangMemberReg,LangSearchHigh,LangSearchLow,LangSearchNumber,LangSelectDefault,LangSelectClass,LangSearchInfo,LangSearchPro,LangSInfoDefault,LangSProDefault,LangSearchErr,LangSearchAdv,LangSAdvIntro,LangSystemErr,LangSystemMsg,LangTrueName,LangGender,LangBirthday,LangIDNum,LangMarry,LangMarryNo,LangMarryYes,LangHeight,LangHeightUnit,LangLocation,LangWorkYear,LangEnLevel,LangNormal,LangGood,LangVeryGood,LangEnClass,LangEnClassRem,LangLanguage,LangPCLevel,LangEduLevel,LangEdu1,LangEdu2,LangEdu3,LangEdu4,LangEdu5,LangEdu6,LangEduIntro,LangWorkIntro,LangSpecial,LangJobFunction,LangSalary,LangSalaryRem,LangAvaliDay,LangAvaliDay1,LangAvaliDay2,LangAvaliDay3,LangAvaliDay4,LangAvaliDay5,LangAvaliDay6,LangSelfIntro,LangMale,LangFemale,LangAge,LangMobile,LangTel,LangEmail,LangQQ,LangMSN,LangIndustry,LangPosition,LangCompany,LangAddress,LangPostCode,LangHttp,LangTitle,LangContent,LangIsMasterShow,LangYes,LangNo,LangReset,LangSubmit,LangVoteSubmit,LangVoteView,LangVoteViewBtn,LangCodeID,LangPrice,LangMPrice,LangDetail,LangOrder,LangSPrice,LangRMB,LangPageFirst,LangPagePrev,LangPageNext,LangPageLast,LangPageTotal,LangPageUnit,LangPageCount,LangJobSalary,LangJobDetail,LangJobName,LangJobNum,LangJobZone,LangJobEnd,LangJobStart,LangJobManage,LangApplyName,LangApply,LangdownNum,LangdownFile,LangProCode,LangClickSelect,LangNavHome,LangMailSubmit,LangMailCancel,LangMailValue,LangVCodeName,LangVCode,LangVCodeTitle,LangFeedProName,LangFeedProNum,LangFeedBoxMsg 'Page Language

#Const Sytavex_ASPX_Page_Init = True
#Const Sytavex_ASPX_Include_File = True

#If Sytavex_ASPX_Include_File Then

''' <summary>
''' These fields exist only while Sytavex_ASPX_Include_File is True. With it off, every forwarding
''' member below stops compiling because each one names them, and Page_Load does too while
''' Sytavex_ASPX_Page_Init is on.
''' </summary>
Public ASPX_Conn As _Conn
''' <summary>
''' Sytavex_Net_InitIncludeFiles creates a new instance for each of these, and
''' Sytavex_Net_UnloadIncludeFiles sets each back to Nothing.
''' </summary>
Public ASPX_Function As _Function
Public ASPX_Inc_ConfigSetting As _Inc_ConfigSetting

''' <summary>
''' Builds the helpers in a fixed order: connection, functions, config. Each helper gets the host
''' before its own Sytavex_Net_InitIncludeFiles runs, so that init can already reach the page. A
''' second call replaces the helpers with new instances without unloading the earlier ones.
''' </summary>
Public Sub Sytavex_Net_InitIncludeFiles()
ASPX_Conn = New _Conn
ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Conn.Sytavex_Net_InitIncludeFiles
ASPX_Function = New _Function
ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Function.Sytavex_Net_InitIncludeFiles
ASPX_Inc_ConfigSetting = New _Inc_ConfigSetting
ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles

End Sub

''' <summary>
''' Must run only after Sytavex_Net_InitIncludeFiles. If a field is still Nothing, or this is called
''' a second time, it throws NullReferenceException. After this, every forwarding member on the page
''' throws too, because each one reads the helper fields on every call.
''' </summary>
Public Sub Sytavex_Net_UnloadIncludeFiles()
' Each helper unloads itself before its field is cleared, in the same order the helpers were
' built.
ASPX_Conn.Sytavex_Net_UnloadIncludeFiles
ASPX_Conn = Nothing
ASPX_Function.Sytavex_Net_UnloadIncludeFiles
ASPX_Function = Nothing
ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles
ASPX_Inc_ConfigSetting = Nothing

End Sub

#End If


'下订单: 登录会员购物车(Cookie)中的商品按会员价(无则按价格)写入订单及订单明细, 订单总价为明细之和; 然后清空购物车
Public Sub Sytavex_Net_Page_Init()
' The helpers' own Page_Init calls run before any order work. The code below reaches Conn through
' the page property that forwards to ASPX_Conn, and ReturnMsgBox through ASPX_Function.
ASPX_Conn.Sytavex_Net_Page_Init()
ASPX_Function.Sytavex_Net_Page_Init()
ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
' cart is the cart cookie, or Nothing when the browser sent none; its subkey names are product IDs
' and their values are amounts. total starts at 0 and is added to only inside the item loop.
Dim cart = Request.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Cart"), total = 0, cmd, MemberID, OrderNo, OrderID, price, num, f
' Each SQL step builds a new ADODB.Command, so parameters from an earlier step are never carried
' over. In CreateParameter, ADO type 3 is a 4-byte integer, 202 a variable-length Unicode string
' and 5 a double, and direction 1 marks an input parameter.
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "select ID from Sytavex_Member where ID=? and PassWord=? and IsCheck=1 and IsLock=0"
' Both values come from the member cookie. Val turns a missing or non-numeric UserID into 0. The
' password text is compared as-is against the PassWord column.
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "UserID"))))
cmd.Parameters.Append(cmd.CreateParameter("pass", 202, 1, 50, Sytavex_Net_SysPara.cookieaccess_item(Sytavex_Net_SysPara.cookiepublicname & "_Member", "PassWord")))
rs = cmd.Execute()
' A row comes back only for a checked, unlocked member whose ID and password both match; otherwise
' the sign-in message is passed to ReturnMsgBox with Login.aspx as target.
If rs.EOF Then ReturnMsgBox("Please sign in to place an order.", "Login.aspx")
' MemberID is read before the recordset is closed. It is then used for the order number, the
' header row and the max(ID) lookup.
MemberID = rs("ID")
rs.Close()
' The member check runs before the cart check, so a signed-out user with an empty cart gets the
' sign-in message. A cart cookie with no subkeys counts as empty.
If cart Is Nothing OrElse cart.Values.Count = 0 Then ReturnMsgBox("Your cart is empty.", "Shopping.aspx")
' Appending an empty string turns a missing form field into an empty string before Trim, so an
' absent field counts as blank. Only name and address are required, and an empty target is passed
' to ReturnMsgBox here.
If Trim(Request.Form("TrueName") & "") = "" Or Trim(Request.Form("Address") & "") = "" Then ReturnMsgBox("Please enter your name and address.", "")
' The order number is the current time as 14 digits, year through second, followed by the member
' ID with no separator. For member 37 it is those 14 digits and then 37, so two orders from one
' member in the same second get the same number.
OrderNo = Format(Now(), "yyyyMMddHHmmss") & MemberID
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
' The header is inserted with TotalPrice 0 and State 0. The real total is written only after all
' items are in, by the update at the end.
cmd.CommandText = "insert into Sytavex_Order (OrderNo,MemberID,TrueName,Tel,Mobile,Fax,Address,PostCode,Email,Remark,TotalPrice,State,AddTime) values (?,?,?,?,?,?,?,?,?,?,0,0,Now())"
cmd.Parameters.Append(cmd.CreateParameter("no", 202, 1, 50, OrderNo))
cmd.Parameters.Append(cmd.CreateParameter("member", 3, 1, 4, MemberID))
' The eight form fields are appended in the same order as their columns in the insert, because ADO
' binds the question marks by position. Each value is trimmed and declared with a size of 255.
For Each f In Split("TrueName,Tel,Mobile,Fax,Address,PostCode,Email,Remark", ",")
cmd.Parameters.Append(cmd.CreateParameter(f, 202, 1, 255, Trim(Request.Form(f) & "")))
Next
cmd.Execute()
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
' The new order's ID is read back as the highest order ID stored for this member.
cmd.CommandText = "select max(ID) as ID from Sytavex_Order where MemberID=?"
cmd.Parameters.Append(cmd.CreateParameter("member", 3, 1, 4, MemberID))
rs = cmd.Execute()
OrderID = rs("ID")
rs.Close()
' Loops over the cart's subkey names, using the page field i as the loop variable. Val turns each
' key into a product ID, so a key that is not a number looks up ID 0.
For Each i In cart.Values.AllKeys
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "select ID,Title,Price,MPrice from Sytavex_Product where ID=?"
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(i & "")))
rs = cmd.Execute()
' The amount is the subkey's value as a whole number. Val reads the leading number and Int drops
' the fraction, so "3" gives 3, "2.7" gives 2, and "abc" or an empty value gives 0.
num = Int(Val(cart.Values(i) & ""))
' An entry is skipped when no product has that ID or the amount is 0 or less. A skipped entry adds
' nothing to total and gets no item row.
If Not rs.EOF And num > 0 Then
' The member price is used when it is above 0, otherwise the plain price. Example: MPrice 0, Price
' 12.5 and amount 3 give price 12.5 and add 37.5 to total; MPrice 10 with the same amount adds 30.
price = IIf(Val(rs("MPrice") & "") > 0, Val(rs("MPrice") & ""), Val(rs("Price") & ""))
total = total + price * num
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "insert into Sytavex_OrderItem (OrderID,ProductID,ProductName,Price,Amount) values (?,?,?,?,?)"
cmd.Parameters.Append(cmd.CreateParameter("order", 3, 1, 4, OrderID))
cmd.Parameters.Append(cmd.CreateParameter("product", 3, 1, 4, rs("ID")))
' The product title and the unit price chosen above are stored in the item row itself, so the row
' keeps its own copy of both.
cmd.Parameters.Append(cmd.CreateParameter("name", 202, 1, 255, rs("Title") & ""))
cmd.Parameters.Append(cmd.CreateParameter("price", 5, 1, 8, price))
cmd.Parameters.Append(cmd.CreateParameter("amount", 3, 1, 4, num))
cmd.Execute()
End If
' The recordset is closed for every cart entry, found or not, before the next pass replaces rs.
rs.Close()
Next
cmd = CreateObject("ADODB.Command")
cmd.ActiveConnection = Conn
cmd.CommandText = "update Sytavex_Order set TotalPrice=? where ID=?"
' total is the sum of price times amount over the inserted items. If no item was inserted it stays
' 0, and the order keeps a zero total.
cmd.Parameters.Append(cmd.CreateParameter("total", 5, 1, 8, total))
cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, OrderID))
cmd.Execute()
' Setting Expires one day in the past makes the browser drop the cart cookie. The cookie goes out
' with this response, after all rows are written.
Response.Cookies(Sytavex_Net_SysPara.cookiepublicname & "_Cart").Expires = DateAdd("d", -1, Now())
' The member sees the order number, while the target page receives the order's database ID.
ReturnMsgBox("Your order " & OrderNo & " is placed.", "OrderShow.aspx?ID=" & OrderID)
End Sub
''' <summary>
''' With Sytavex_ASPX_Page_Init set to False, this handler does nothing, no helper is created and the
''' host object stays Nothing.
''' </summary>
Protected Sub Page_Load(sender As Object, e As System.EventArgs) Handles Me.Load

#If Sytavex_ASPX_Page_Init Then
' The page hands itself to every helper as its host, so this must be set before
' Sytavex_Net_InitIncludeFiles runs. Otherwise each helper would be given Nothing.
Sytavex_Net_Host_Class_Object = Me
' This must run before Sytavex_Net_Page_Init, which calls into all three helpers at its start.
Call Sytavex_Net_InitIncludeFiles()
Call Sytavex_Net_Page_Init()
#End If
End Sub

''' <summary>
''' This is the connection the order commands use. Reads and writes go straight to ASPX_Conn, so the
''' page and that helper always hold the same value.
''' </summary>
Public Property Conn()
    Get
        Conn=ASPX_Conn.Conn
    End Get
    Set(vNewValue)
        ASPX_Conn.Conn=vNewValue
    End Set
End Property

Public Property ConnStr()
    Get
        ConnStr=ASPX_Conn.ConnStr
    End Get
    Set(vNewValue)
        ASPX_Conn.ConnStr=vNewValue
    End Set
End Property

Public Property DB()
    Get
        DB=ASPX_Conn.DB
    End Get
    Set(vNewValue)
        ASPX_Conn.DB=vNewValue
    End Set
End Property

''' <summary>
''' CloseConn and CloseRs return whatever the helper returns. They throw once
''' Sytavex_Net_UnloadIncludeFiles has set ASPX_Conn to Nothing.
''' </summary>
Public Function CloseConn()
    CloseConn=ASPX_Conn.CloseConn
End Function

Public Function CloseRs()
    CloseRs=ASPX_Conn.CloseRs
End Function

''' <summary>
''' The CE_ properties and Charsetutf8 are Shared and return a fixed value set here. They touch no
''' helper, so unlike the other members they work before the helpers exist and after unloading.
''' </summary>
Public Shared ReadOnly Property CE_Conn()
    Get
        CE_Conn= ""
    End Get
End Property

Public Shared ReadOnly Property CE_RS()
    Get
        CE_RS= ""
    End Get
End Property

Public Shared ReadOnly Property CE_FSO()
    Get
        CE_FSO= ""
    End Get
End Property

Public Shared ReadOnly Property CE_HTTP()
    Get
        CE_HTTP= ""
    End Get
End Property

Public Shared ReadOnly Property Charsetutf8()
    Get
        Charsetutf8= ""
    End Get
End Property

''' <summary>
''' These are fixed sizes that agree with each other: 8 bits per byte times 4 bytes per word gives
''' the 32 bits per word returned below.
''' </summary>
Public Shared ReadOnly Property BITS_TO_A_BYTE()
    Get
        BITS_TO_A_BYTE=8
    End Get
End Property

Public Shared ReadOnly Property BYTES_TO_A_WORD()
    Get
        BYTES_TO_A_WORD=4
    End Get
End Property

Public Shared ReadOnly Property BITS_TO_A_WORD()
    Get
        BITS_TO_A_WORD=32
    End Get
End Property

''' <summary>
''' This and m_l2Power go two levels deep, through ASPX_Function to its ASPX_Inc_MD5 member, so both
''' must be set for a read or write to work.
''' </summary>
Public Property m_lOnBits()
    Get
        m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
    End Get
    Set(vNewValue)
        ASPX_Function.ASPX_Inc_MD5.m_lOnBits = vNewValue
    End Set
End Property

Public Property m_l2Power()
    Get
        m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
    End Get
    Set(vNewValue)
        ASPX_Function.ASPX_Inc_MD5.m_l2Power = vNewValue
    End Set
End Property

''' <summary>
''' Forwards through ASPX_Function to its ASPX_Inc_Language member.
''' </summary>
Public Property SytavexLangText()
    Get
        SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
    End Get
    Set(vNewValue)
        ASPX_Function.ASPX_Inc_Language.SytavexLangText = vNewValue
    End Set
End Property

''' <summary>
''' The order code calls this for each refusal and for the final message. The message and target are
''' passed on to ASPX_Function.
''' </summary>
Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
    ASPX_Function.ReturnMsgBox(message,gourl)
End Sub

Public Sub ReturnMsgBoxB2(ByRef message)
    ASPX_Function.ReturnMsgBoxB2(message)
End Sub

Public Sub ReturnMsgBoxB3(ByRef message)
    ASPX_Function.ReturnMsgBoxB3(message)
End Sub

Public Sub ReturnMsgBoxB4(ByRef message)
    ASPX_Function.ReturnMsgBoxB4(message)
End Sub

''' <summary>
''' The MD5 step methods take every argument ByRef and pass it on. A change the helper makes to a,
''' for example, reaches the caller's variable only if the helper's own parameter is ByRef too.
''' </summary>
Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_FF(a,b,c,d,x,s,ac)
End Sub

Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_GG(a,b,c,d,x,s,ac)
End Sub

Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_HH(a,b,c,d,x,s,ac)
End Sub

Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
    ASPX_Function.ASPX_Inc_MD5.md5_II(a,b,c,d,x,s,ac)
End Sub

Public Function SendMyMail(ByRef mailsend,ByRef tomail,ByRef title,ByRef content)
    SendMyMail = ASPX_Function.SendMyMail(mailsend,tomail,title,content)
End Function

''' <summary>
''' LShift through MD5 each return the value from ASPX_Function.ASPX_Inc_MD5 with no change.
''' </summary>
Public Function LShift(ByRef lValue, ByRef iShiftBits)
    LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue,iShiftBits)
End Function

Public Function RShift(ByRef lValue, ByRef iShiftBits)
    RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue,iShiftBits)
End Function

Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
    RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue,iShiftBits)
End Function

Public Function AddUnsigned(ByRef lX, ByRef lY)
    AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX,lY)
End Function

Public Function md5_F(ByRef x, ByRef y, ByRef z)
    md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x,y,z)
End Function

Public Function md5_G(ByRef x, ByRef y, ByRef z)
    md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x,y,z)
End Function

Public Function md5_H(ByRef x, ByRef y, ByRef z)
    md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x,y,z)
End Function

Public Function md5_I(ByRef x, ByRef y, ByRef z)
    md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x,y,z)
End Function

Public Function ConvertToWordArray(ByRef sMessage)
    ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
End Function

Public Function WordToHex(ByRef lValue)
    WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
End Function

Public Function MD5(ByRef sMessage,ByRef stype)
    MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage,stype)
End Function

''' <summary>
''' From here through cutStr, the calls go to ASPX_Function.ASPX_Inc_Function. These parameters
''' carry no ByRef, so they are ByVal, and the helper cannot change the caller's variables through
''' them.
''' </summary>
Public Function InStrCheck(cValue, iValue)
    InStrCheck = ASPX_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
End Function

Public Function CheckRadio(sValue, cValue)
    CheckRadio = ASPX_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
End Function

Public Function MCheckRadio(sValue, cValue)
    MCheckRadio = ASPX_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
End Function

Public Function CheckSelect(sValue, cValue)
    CheckSelect = ASPX_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
End Function

Public Function CheckNull(sValue, cValue)
    CheckNull = ASPX_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
End Function

Public Function CheckIsNo(sValue, isValue, noValue)
    CheckIsNo = ASPX_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
End Function

Public Function CheckIsValue(cValue, tValue, isValue)
    CheckIsValue = ASPX_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
End Function

''' <summary>
''' FormatDate and DateToStr go back to ByRef parameters, so what reaches the caller follows the
''' same rule as the MD5 steps.
''' </summary>
Public Function FormatDate(ByRef sTime, ByRef Types)
    FormatDate = ASPX_Function.ASPX_Inc_Function.FormatDate(sTime, Types)
End Function

Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
    DateToStr = ASPX_Function.ASPX_Inc_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
End Function

Public Function TitleSignIcon(tValue)
    TitleSignIcon = ASPX_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
End Function

Public Function DiffDay(ByRef sTime)
    DiffDay = ASPX_Function.ASPX_Inc_Function.DiffDay(sTime)
End Function

Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
    IsNewIcon = ASPX_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
End Function

Public Function MyState(ByRef s)
    MyState = ASPX_Function.ASPX_Inc_Function.MyState(s)
End Function

''' <summary>
''' FilterBadWord, StopBadWord and StopReg each pass two ByRef arguments and return the helper's
''' result.
''' </summary>
Public Function FilterBadWord(ByRef c,ByRef b)
    FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c,b)
End Function

Public Function StopBadWord(ByRef c,ByRef b)
    StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c,b)
End Function

Public Function StopReg(ByRef c,ByRef b)
    StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c,b)
End Function

''' <summary>
''' htmlencode2 and cutStr pass their string ByRef, so a change the helper makes can reach the
''' caller's variable under the same rule as the MD5 steps.
''' </summary>
Public Function htmlencode2(ByRef Sytavex_Net_Str)
    htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
End Function

Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
    cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
End Function

''' <summary>
''' From here to the end, each property reads and writes the member of the same name on
''' ASPX_Inc_ConfigSetting and keeps no copy on the page. A value set through the page is the one
''' the helper holds, and the reverse.
''' </summary>
Public Property sqlsetting()
    Get
        sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.sqlsetting = vNewValue
    End Set
End Property

Public Property rssetting()
    Get
        rssetting = ASPX_Inc_ConfigSetting.rssetting
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.rssetting = vNewValue
    End Set
End Property

Public Property cachesysdata()
    Get
        cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.cachesysdata = vNewValue
    End Set
End Property

Public Property TemplateHtml()
    Get
        TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.TemplateHtml = vNewValue
    End Set
End Property

Public Property FName()
    Get
        FName = ASPX_Inc_ConfigSetting.FName
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.FName = vNewValue
    End Set
End Property

Public Property MainMenuID()
    Get
        MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.MainMenuID = vNewValue
    End Set
End Property

Public Property SiteName()
    Get
        SiteName = ASPX_Inc_ConfigSetting.SiteName
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.SiteName = vNewValue
    End Set
End Property

''' <summary>
''' Like every config forwarder, this throws once Sytavex_Net_UnloadIncludeFiles has set
''' ASPX_Inc_ConfigSetting to Nothing.
''' </summary>
Public Property SiteIsClose()
    Get
        SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.SiteIsClose = vNewValue
    End Set
End Property

Public Property CloseIntro()
    Get
        CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.CloseIntro = vNewValue
    End Set
End Property

Public Property CompanyName()
    Get
        CompanyName = ASPX_Inc_ConfigSetting.CompanyName
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.CompanyName = vNewValue
    End Set
End Property

Public Property CreatTime()
    Get
        CreatTime = ASPX_Inc_ConfigSetting.CreatTime
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.CreatTime = vNewValue
    End Set
End Property

Public Property SiteICP()
    Get
        SiteICP = ASPX_Inc_ConfigSetting.SiteICP
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.SiteICP = vNewValue
    End Set
End Property

Public Property AdminMail()
    Get
        AdminMail = ASPX_Inc_ConfigSetting.AdminMail
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.AdminMail = vNewValue
    End Set
End Property

Public Property HtmlPath()
    Get
        HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.HtmlPath = vNewValue
    End Set
End Property

Public Property FNExtName()
    Get
        FNExtName = ASPX_Inc_ConfigSetting.FNExtName
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.FNExtName = vNewValue
    End Set
End Property

Public Property FNType()
    Get
        FNType = ASPX_Inc_ConfigSetting.FNType
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.FNType = vNewValue
    End Set
End Property

Public Property ProFNType()
    Get
        ProFNType = ASPX_Inc_ConfigSetting.ProFNType
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.ProFNType = vNewValue
    End Set
End Property

''' <summary>
''' PerPageInfo through PerPageJob share no storage on the page; each maps to its own member of
''' ASPX_Inc_ConfigSetting.
''' </summary>
Public Property PerPageInfo()
    Get
        PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPageInfo = vNewValue
    End Set
End Property

Public Property PerPagePic()
    Get
        PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPagePic = vNewValue
    End Set
End Property

Public Property PerPagePro()
    Get
        PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPagePro = vNewValue
    End Set
End Property

Public Property PerPageShop()
    Get
        PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPageShop = vNewValue
    End Set
End Property

Public Property PerPageDown()
    Get
        PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPageDown = vNewValue
    End Set
End Property

Public Property PerPageJob()
    Get
        PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.PerPageJob = vNewValue
    End Set
End Property

Public Property NewIsClose()
    Get
        NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.NewIsClose = vNewValue
    End Set
End Property

Public Property NewDays()
    Get
        NewDays = ASPX_Inc_ConfigSetting.NewDays
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.NewDays = vNewValue
    End Set
End Property

Public Property SysSkinID()
    Get
        SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.SysSkinID = vNewValue
    End Set
End Property

Public Property CateJobID()
    Get
        CateJobID = ASPX_Inc_ConfigSetting.CateJobID
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.CateJobID = vNewValue
    End Set
End Property

Public Property IndexTitle()
    Get
        IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.IndexTitle = vNewValue
    End Set
End Property

Public Property IndexFileName()
    Get
        IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.IndexFileName = vNewValue
    End Set
End Property

Public Property IndexKeywords()
    Get
        IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.IndexKeywords = vNewValue
    End Set
End Property

Public Property IndexDescription()
    Get
        IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.IndexDescription = vNewValue
    End Set
End Property

Public Property SplitText()
    Get
        SplitText = ASPX_Inc_ConfigSetting.SplitText
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.SplitText = vNewValue
    End Set
End Property

''' <summary>
''' rsskin and sqlskin, like rssetting and sqlsetting above, are untyped, so whatever the helper
''' holds is passed through as Object.
''' </summary>
Public Property rsskin()
    Get
        rsskin = ASPX_Inc_ConfigSetting.rsskin
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.rsskin = vNewValue
    End Set
End Property

Public Property sqlskin()
    Get
        sqlskin = ASPX_Inc_ConfigSetting.sqlskin
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.sqlskin = vNewValue
    End Set
End Property

Public Property show_indextemplate()
    Get
        show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_indextemplate = vNewValue
    End Set
End Property

Public Property show_cssjs()
    Get
        show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_cssjs = vNewValue
    End Set
End Property

Public Property show_header()
    Get
        show_header = ASPX_Inc_ConfigSetting.show_header
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_header = vNewValue
    End Set
End Property

Public Property show_bottom()
    Get
        show_bottom = ASPX_Inc_ConfigSetting.show_bottom
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_bottom = vNewValue
    End Set
End Property

Public Property show_searchtemplate()
    Get
        show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_searchtemplate = vNewValue
    End Set
End Property

Public Property show_sitemaptemplate()
    Get
        show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.show_sitemaptemplate = vNewValue
    End Set
End Property

''' <summary>
''' This is the last forwarder. Like every property since sqlsetting, it is not Shared and needs the
''' page's ASPX_Inc_ConfigSetting field to be set.
''' </summary>
Public Property dataskin()
    Get
        dataskin = ASPX_Inc_ConfigSetting.dataskin
    End Get
    Set(vNewValue)
        ASPX_Inc_ConfigSetting.dataskin = vNewValue
    End Set
End Property

End Class
