' Renders one order page for the logged-in member. Page_Load makes the page the host, builds seven
' helper objects, then Sytavex_Net_Page_Init looks up the order by the ID query value and the
' member's UserID. It writes the order header, the contact fields and the item rows with
' subtotals, then ends with the stored total. Page_Init calls each helper's own Page_Init in a
' fixed sequence: connection, admin, function and config before the query, header and left once a
' row is found, and footer last. Most remaining members forward a property or call to one helper,
' so the page exposes the helpers' members as its own.
Partial Public Class _MemberCENTER_OrderShow
    Inherits System.Web.UI.Page
    ''' <summary>
    ''' These helpers stay Nothing until Sytavex_Net_InitIncludeFiles runs. Every forwarding member
    ''' below dereferences one of them, so calling a forwarding member before Page_Load throws
    ''' NullReferenceException.
    ''' </summary>
    Public ASPX_Conn as _Conn
    Public ASPX_MemberCENTER_Admin as _MemberCENTER_Admin
    Public ASPX_Function as _Function
    Public ASPX_Inc_ConfigSetting as _Inc_ConfigSetting
    Public ASPX_MemberCENTER_Header as _MemberCENTER_Header
    Public ASPX_MemberCENTER_Left as _MemberCENTER_Left
    Public ASPX_MemberCENTER_Footer as _MemberCENTER_Footer
    ''' <summary>
    ''' Each helper is created, given the same host object and initialised before the next one is
    ''' made, so the connection helper exists before any other helper starts its own setup.
    ''' </summary>
    Sub Sytavex_Net_InitIncludeFiles()
        ASPX_Conn = new _Conn()
        ' The host comes from the page's own Sytavex_Net_Host_Class_Object, which Page_Load sets
        ' to Me before calling this, so every helper receives one shared host reference.
        ASPX_Conn.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Conn.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Admin = new _MemberCENTER_Admin()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Admin.Sytavex_Net_InitIncludeFiles()
        ASPX_Function = new _Function()
        ASPX_Function.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Function.Sytavex_Net_InitIncludeFiles()

        ASPX_Inc_ConfigSetting = new _Inc_ConfigSetting()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_Inc_ConfigSetting.Sytavex_Net_InitIncludeFiles()

        ASPX_MemberCENTER_Header = new _MemberCENTER_Header()
        ASPX_MemberCENTER_Header.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Header.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Left = new _MemberCENTER_Left()
        ASPX_MemberCENTER_Left.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Left.Sytavex_Net_InitIncludeFiles()
        ASPX_MemberCENTER_Footer = new _MemberCENTER_Footer()
        ASPX_MemberCENTER_Footer.Sytavex_Net_Host_Class_Object = Sytavex_Net_Host_Class_Object
        ASPX_MemberCENTER_Footer.Sytavex_Net_InitIncludeFiles()
        
    End Sub
    ''' <summary>
    ''' Releases helpers in the same order they were built, each getting its unload call before its
    ''' field is cleared; calling this twice, or before init, dereferences Nothing and throws.
    ''' </summary>
    Sub Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = nothing
        ASPX_MemberCENTER_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Admin = nothing
        ASPX_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Function = nothing
        ASPX_Inc_ConfigSetting.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Inc_ConfigSetting = nothing

        ASPX_MemberCENTER_Header.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Header = nothing
        ASPX_MemberCENTER_Left.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Left = nothing
        ASPX_MemberCENTER_Footer.Sytavex_Net_UnloadIncludeFiles()
        ASPX_MemberCENTER_Footer = nothing
        
    End Sub
    '查看订单: 只限登录会员的订单, 列出收货资料, 订单明细及总价
    Public Sub Sytavex_Net_Page_Init()
        ' These four helpers are initialised before the query runs, while header and left are held
        ' back until the lookup has found a row.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Admin.Sytavex_Net_Page_Init()
        ASPX_Function.Sytavex_Net_Page_Init()
        ASPX_Inc_ConfigSetting.Sytavex_Net_Page_Init()
        ' cmd, names, labels and i are untyped locals declared together, so each is an Object used
        ' through late binding.
        Dim cmd = CreateObject("ADODB.Command"), names, labels, i
        ' ActiveConnection takes the Conn property, which reads ASPX_Conn.Conn, so the connection
        ' helper's Page_Init above has to run before this line.
        cmd.ActiveConnection = Conn
        ' Filtering on both ID and MemberID means an order that belongs to another member returns
        ' no row, the same as an order that does not exist, so both cases get the same message.
        cmd.CommandText = "select * from Sytavex_Order where ID=? and MemberID=?"
        ' ADO binds parameters by position, so this first append fills the ID placeholder and the
        ' next fills MemberID; swapping the appends swaps the values. Appending "" makes a missing
        ' query value an empty string, which Val reads as 0, and Val reads "15abc" as 15.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, Val(Request.QueryString("ID") & "")))
        ' The member filter comes from the admin helper's UserID, so whatever member that helper
        ' resolves decides which orders can be seen.
        cmd.Parameters.Append(cmd.CreateParameter("member", 3, 1, 4, ASPX_MemberCENTER_Admin.UserID))
        ' rs is not a local here; it keeps the order row open until the total is written near the
        ' end and is closed only after that.
        rs = cmd.Execute()
        ' This check sits before any field is read from rs and before the header helper writes
        ' anything.
        If rs.EOF Then ReturnMsgBox("No such order.", "MyOrder.aspx")
        ' Header and left output start only once an order row exists, so the page frame follows
        ' the lookup.
        ASPX_MemberCENTER_Header.Sytavex_Net_Page_Init()
        ASPX_MemberCENTER_Left.Sytavex_Net_Page_Init()
        ' OrderNo is HTML-encoded, and appending "" turns a database null into an empty string
        ' first; AddTime is formatted through FormatDate with style 1.
        Response.Write("<h2>Order " & Server.HtmlEncode(rs("OrderNo") & "") & "</h2><table id=""order""><tr><td>Placed</td><td>" & FormatDate((rs("AddTime")), 1) & "</td></tr>")
        ' Choose is 1-based, so adding 1 maps stored State 0 to New, 2 to Shipped and 4 to
        ' Cancelled; a null State reads as 0 and shows New, and values outside 0 to 4 make Choose
        ' return Nothing, which leaves the cell empty.
        Response.Write("<tr><td>State</td><td>" & Choose(Val(rs("State") & "") + 1, "New", "Confirmed", "Shipped", "Finished", "Cancelled") & "</td></tr>")
        ' names and labels are parallel arrays where labels(i) captions column names(i), so both
        ' must keep the same length and order; the loop bound comes from names alone.
        names = Split("TrueName,Tel,Mobile,Fax,Address,PostCode,Email,Remark", ",")
        labels = New Object() {LangTrueName, LangTel, LangMobile, "Fax", LangAddress, LangPostCode, LangEmail, "Remark"}
        For i = 0 To UBound(names)
            ' Column values are encoded before output while labels are written as they stand;
            ' appending "" turns a null column into an empty cell.
            Response.Write("<tr><td>" & labels(i) & "</td><td>" & Server.HtmlEncode(rs(names(i)) & "") & "</td></tr>")
        Next
        ' The items table header has four columns, and the row loop below writes exactly four
        ' cells to match.
        Response.Write("</table><table id=""lines""><tr><th>" & LangFeedProName & "</th><th>" & LangPrice & "</th><th>" & LangFeedProNum & "</th><th>Subtotal</th></tr>")
        ' A fresh Command starts with an empty parameter list, so only the order ID is bound for
        ' the items query.
        cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select ProductName,Price,Amount from Sytavex_OrderItem where OrderID=? order by ID"
        ' The order ID comes from the found row, not from the query string, so the items always
        ' belong to the order that passed the member check.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, rs("ID")))
        Dim lines = cmd.Execute()
        Do While Not lines.EOF
            ' The subtotal is computed here as Price times Amount and formatted to two decimals:
            ' Price 12.5 and Amount 3 give 37.50. Amount itself is written raw, and a null Price
            ' or Amount counts as 0 through Val.
            Response.Write("<tr><td>" & Server.HtmlEncode(lines("ProductName") & "") & "</td><td>" & Format(Val(lines("Price") & ""), "0.00") & "</td><td>" & lines("Amount") & "</td><td>" & Format(Val(lines("Price") & "") * Val(lines("Amount") & ""), "0.00") & "</td></tr>")
            ' MoveNext must run on each pass, or EOF never becomes true and the loop keeps
            ' repeating the same row.
            lines.MoveNext()
        Loop
        lines.Close()
        ' The total comes from the stored TotalPrice column, not from summing the subtotals above,
        ' so the two agree only when the stored data does; rs must still be open here, which is
        ' why it is closed after this line.
        Response.Write("<tr><td colspan=""3"">Total</td><td>" & Format(Val(rs("TotalPrice") & ""), "0.00") & "</td></tr></table><p><a href=""MyOrder.aspx"">Back to my orders</a></p>")
        rs.Close()
        ' Footer output runs last so it follows both order tables.
        ASPX_MemberCENTER_Footer.Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Order matters: the host must be set before the helpers copy it, and the helpers must exist
    ''' before Page_Init dereferences them.
    ''' </summary>
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Call Sytavex_Net_Page_Init()
    End Sub
    ''' <summary>
    ''' Conn, ConnStr and DB forward both get and set to the connection helper, so an assignment
    ''' through the page changes the value held by that helper instance.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.Conn = Value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.ConnStr = Value
        End Set
    End Property
    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal Value As Object)
            ASPX_Conn.DB = Value
        End Set
    End Property

    ''' <summary>
    ''' Functions with no As clause return Object; the helper's result is assigned to the function
    ''' name and passed back unchanged.
    ''' </summary>
    Public Function CloseConn()
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function

    ''' <summary>
    ''' These Shared properties read the shared constants of _Inc_Const through the type name.
    ''' Unlike the instance forwards, they work before Page_Load and without any helper instance.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn As Object
        Get
            CE_Conn = _Inc_Const.CE_Conn
        End Get
    End Property
    Public Shared ReadOnly Property CE_RS As Object
        Get
            CE_RS = _Inc_Const.CE_RS
        End Get
    End Property
    Public Shared ReadOnly Property CE_FSO As Object
        Get
            CE_FSO = _Inc_Const.CE_FSO
        End Get
    End Property
    Public Shared ReadOnly Property CE_HTTP As Object
        Get
            CE_HTTP = _Inc_Const.CE_HTTP
        End Get
    End Property
    Public Shared ReadOnly Property Charsetutf8 As Object
        Get
            Charsetutf8 = _Inc_Const.Charsetutf8
        End Get
    End Property
    ''' <summary>
    ''' BITS_TO_A_BYTE, BYTES_TO_A_WORD and BITS_TO_A_WORD return literal values; 32 is 8 bits times
    ''' 4 bytes, so the three have to change together.
    ''' </summary>
    Public Shared ReadOnly Property BITS_TO_A_BYTE As Object
        Get
            BITS_TO_A_BYTE = 8
        End Get
    End Property
    Public Shared ReadOnly Property BYTES_TO_A_WORD As Object
        Get
            BYTES_TO_A_WORD = 4
        End Get
    End Property
    Public Shared ReadOnly Property BITS_TO_A_WORD As Object
        Get
            BITS_TO_A_WORD = 32
        End Get
    End Property
    ''' <summary>
    ''' m_lOnBits and m_l2Power reach two levels down, through ASPX_Function into its ASPX_Inc_MD5
    ''' member, so both links must be set; the page holds no copy, and each read or write goes
    ''' straight to that member.
    ''' </summary>
    Public Property m_lOnBits() As Object
        Get
            m_lOnBits = ASPX_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_lOnBits = Value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            m_l2Power = ASPX_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_MD5.m_l2Power = Value
        End Set
    End Property
    ''' <summary>
    ''' SytavexLangText forwards the same way, through ASPX_Function to its ASPX_Inc_Language
    ''' member.
    ''' </summary>
    Public Property SytavexLangText() As Object
        Get
            SytavexLangText = ASPX_Function.ASPX_Inc_Language.SytavexLangText
        End Get
        Set(ByVal Value As Object)
            ASPX_Function.ASPX_Inc_Language.SytavexLangText = Value
        End Set
    End Property
    ''' <summary>
    ''' The four message-box forwards take their arguments ByRef, so the caller's variables reach
    ''' the function helper by reference; ReturnMsgBox also carries a target page, as used above
    ''' with MyOrder.aspx.
    ''' </summary>
    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        Call ASPX_Function.ReturnMsgBox(message, gourl)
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
    ''' The md5_FF to md5_II forwards take seven ByRef arguments, so the caller's variables are
    ''' handed to the MD5 helper rather than copies made here.
    ''' </summary>
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub
    Public Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        Call ASPX_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub
    ''' <summary>
    ''' SendMyMail passes its four arguments through and returns whatever the function helper
    ''' returns.
    ''' </summary>
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        SendMyMail = ASPX_Function.SendMyMail(mailsend, tomail, title, content)
    End Function
    ''' <summary>
    ''' LShift, RShift, RotateLeft and AddUnsigned forward to the MD5 helper unchanged; this page
    ''' adds no checks on shift counts or operand ranges.
    ''' </summary>
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        LShift = ASPX_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        RShift = ASPX_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        RotateLeft = ASPX_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        AddUnsigned = ASPX_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    ''' <summary>
    ''' md5_F through md5_I forward three ByRef values each and return the helper's result as
    ''' Object.
    ''' </summary>
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        md5_F = ASPX_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        md5_G = ASPX_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        md5_H = ASPX_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        md5_I = ASPX_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    ''' <summary>
    ''' ConvertToWordArray, WordToHex and MD5 complete the MD5 forwards; MD5 passes stype through
    ''' without reading it here.
    ''' </summary>
    Public Function ConvertToWordArray(ByRef sMessage)
        ConvertToWordArray = ASPX_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        WordToHex = ASPX_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        MD5 = ASPX_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function
    ''' <summary>
    ''' From here through cutStr, calls go to ASPX_Function's ASPX_Inc_Function member, so both that
    ''' helper and its member must be set up. Parameters written without ByRef, as here, are ByVal
    ''' by the language default.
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
    ''' FormatDate is the forward that Page_Init uses for the order's AddTime, with Types 1.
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
    Public Function FilterBadWord(ByRef c, ByRef b)
        FilterBadWord = ASPX_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function
    Public Function StopBadWord(ByRef c, ByRef b)
        StopBadWord = ASPX_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        StopReg = ASPX_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    ''' <summary>
    ''' htmlencode2 is a different routine from Server.HtmlEncode; the order page itself encodes
    ''' only through Server.HtmlEncode.
    ''' </summary>
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        htmlencode2 = ASPX_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        cutStr = ASPX_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    ''' <summary>
    ''' From here to the end, each property forwards get and set to the config helper, so the values
    ''' live in that helper and a set through the page is what later reads from either side return.
    ''' </summary>
    Public Property sqlsetting() As Object
        Get
            sqlsetting = ASPX_Inc_ConfigSetting.sqlsetting
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlsetting = Value
        End Set
    End Property
    Public Property rssetting() As Object
        Get
            rssetting = ASPX_Inc_ConfigSetting.rssetting
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rssetting = Value
        End Set
    End Property
    Public Property cachesysdata() As Object
        Get
            cachesysdata = ASPX_Inc_ConfigSetting.cachesysdata
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.cachesysdata = Value
        End Set
    End Property
    Public Property TemplateHtml() As Object
        Get
            TemplateHtml = ASPX_Inc_ConfigSetting.TemplateHtml
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.TemplateHtml = Value
        End Set
    End Property
    Public Property FName() As Object
        Get
            FName = ASPX_Inc_ConfigSetting.FName
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FName = Value
        End Set
    End Property
    Public Property MainMenuID() As Object
        Get
            MainMenuID = ASPX_Inc_ConfigSetting.MainMenuID
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.MainMenuID = Value
        End Set
    End Property
    Public Property SiteName() As Object
        Get
            SiteName = ASPX_Inc_ConfigSetting.SiteName
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteName = Value
        End Set
    End Property
    Public Property SiteIsClose() As Object
        Get
            SiteIsClose = ASPX_Inc_ConfigSetting.SiteIsClose
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteIsClose = Value
        End Set
    End Property
    Public Property CloseIntro() As Object
        Get
            CloseIntro = ASPX_Inc_ConfigSetting.CloseIntro
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CloseIntro = Value
        End Set
    End Property
    Public Property CompanyName() As Object
        Get
            CompanyName = ASPX_Inc_ConfigSetting.CompanyName
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CompanyName = Value
        End Set
    End Property
    Public Property CreatTime() As Object
        Get
            CreatTime = ASPX_Inc_ConfigSetting.CreatTime
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CreatTime = Value
        End Set
    End Property
    Public Property SiteICP() As Object
        Get
            SiteICP = ASPX_Inc_ConfigSetting.SiteICP
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SiteICP = Value
        End Set
    End Property
    Public Property AdminMail() As Object
        Get
            AdminMail = ASPX_Inc_ConfigSetting.AdminMail
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.AdminMail = Value
        End Set
    End Property
    Public Property HtmlPath() As Object
        Get
            HtmlPath = ASPX_Inc_ConfigSetting.HtmlPath
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.HtmlPath = Value
        End Set
    End Property
    Public Property FNExtName() As Object
        Get
            FNExtName = ASPX_Inc_ConfigSetting.FNExtName
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNExtName = Value
        End Set
    End Property
    Public Property FNType() As Object
        Get
            FNType = ASPX_Inc_ConfigSetting.FNType
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.FNType = Value
        End Set
    End Property
    Public Property ProFNType() As Object
        Get
            ProFNType = ASPX_Inc_ConfigSetting.ProFNType
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.ProFNType = Value
        End Set
    End Property
    ''' <summary>
    ''' The PerPage settings are typed Object, so any numeric use converts the value at the point
    ''' where the caller reads it.
    ''' </summary>
    Public Property PerPageInfo() As Object
        Get
            PerPageInfo = ASPX_Inc_ConfigSetting.PerPageInfo
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageInfo = Value
        End Set
    End Property
    Public Property PerPagePic() As Object
        Get
            PerPagePic = ASPX_Inc_ConfigSetting.PerPagePic
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePic = Value
        End Set
    End Property
    Public Property PerPagePro() As Object
        Get
            PerPagePro = ASPX_Inc_ConfigSetting.PerPagePro
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPagePro = Value
        End Set
    End Property
    Public Property PerPageShop() As Object
        Get
            PerPageShop = ASPX_Inc_ConfigSetting.PerPageShop
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageShop = Value
        End Set
    End Property
    Public Property PerPageDown() As Object
        Get
            PerPageDown = ASPX_Inc_ConfigSetting.PerPageDown
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageDown = Value
        End Set
    End Property
    Public Property PerPageJob() As Object
        Get
            PerPageJob = ASPX_Inc_ConfigSetting.PerPageJob
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.PerPageJob = Value
        End Set
    End Property
    Public Property NewIsClose() As Object
        Get
            NewIsClose = ASPX_Inc_ConfigSetting.NewIsClose
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewIsClose = Value
        End Set
    End Property
    Public Property NewDays() As Object
        Get
            NewDays = ASPX_Inc_ConfigSetting.NewDays
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.NewDays = Value
        End Set
    End Property
    Public Property SysSkinID() As Object
        Get
            SysSkinID = ASPX_Inc_ConfigSetting.SysSkinID
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SysSkinID = Value
        End Set
    End Property
    Public Property CateJobID() As Object
        Get
            CateJobID = ASPX_Inc_ConfigSetting.CateJobID
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.CateJobID = Value
        End Set
    End Property
    Public Property IndexTitle() As Object
        Get
            IndexTitle = ASPX_Inc_ConfigSetting.IndexTitle
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexTitle = Value
        End Set
    End Property
    Public Property IndexFileName() As Object
        Get
            IndexFileName = ASPX_Inc_ConfigSetting.IndexFileName
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexFileName = Value
        End Set
    End Property
    Public Property IndexKeywords() As Object
        Get
            IndexKeywords = ASPX_Inc_ConfigSetting.IndexKeywords
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexKeywords = Value
        End Set
    End Property
    Public Property IndexDescription() As Object
        Get
            IndexDescription = ASPX_Inc_ConfigSetting.IndexDescription
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.IndexDescription = Value
        End Set
    End Property
    Public Property SplitText() As Object
        Get
            SplitText = ASPX_Inc_ConfigSetting.SplitText
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.SplitText = Value
        End Set
    End Property
    ''' <summary>
    ''' Like every config forward, rsskin holds no local value; it returns whatever the config
    ''' helper holds at the moment of the read.
    ''' </summary>
    Public Property rsskin() As Object
        Get
            rsskin = ASPX_Inc_ConfigSetting.rsskin
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.rsskin = Value
        End Set
    End Property
    Public Property sqlskin() As Object
        Get
            sqlskin = ASPX_Inc_ConfigSetting.sqlskin
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.sqlskin = Value
        End Set
    End Property
    Public Property show_indextemplate() As Object
        Get
            show_indextemplate = ASPX_Inc_ConfigSetting.show_indextemplate
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_indextemplate = Value
        End Set
    End Property
    Public Property show_cssjs() As Object
        Get
            show_cssjs = ASPX_Inc_ConfigSetting.show_cssjs
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_cssjs = Value
        End Set
    End Property
    Public Property show_header() As Object
        Get
            show_header = ASPX_Inc_ConfigSetting.show_header
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_header = Value
        End Set
    End Property
    Public Property show_bottom() As Object
        Get
            show_bottom = ASPX_Inc_ConfigSetting.show_bottom
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_bottom = Value
        End Set
    End Property
    Public Property show_searchtemplate() As Object
        Get
            show_searchtemplate = ASPX_Inc_ConfigSetting.show_searchtemplate
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_searchtemplate = Value
        End Set
    End Property
    Public Property show_sitemaptemplate() As Object
        Get
            show_sitemaptemplate = ASPX_Inc_ConfigSetting.show_sitemaptemplate
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.show_sitemaptemplate = Value
        End Set
    End Property
    ''' <summary>
    ''' dataskin is the last config forward; a new config setting needs its own get and set pair
    ''' here pointing at the matching member of the same helper.
    ''' </summary>
    Public Property dataskin() As Object
        Get
            dataskin = ASPX_Inc_ConfigSetting.dataskin
        End Get
        Set(ByVal Value As Object)
            ASPX_Inc_ConfigSetting.dataskin = Value
        End Set
    End Property
End Class
