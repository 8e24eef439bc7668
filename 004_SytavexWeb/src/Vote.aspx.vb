' Renders the admin poll page: a form that adds a poll, or edits the poll whose ID is in the query
' string, followed by a table of every poll with its options and vote counts. Page_Load makes the
' page its own host, builds the connection, admin-check and shared-function helpers, and then
' calls Sytavex_Net_Page_Init. That method runs each helper's page init before it queries through
' the forwarded Conn. Both forms post to VoteUpdate.aspx, and every query this page runs itself is
' a select. The long tail of properties and methods only passes calls through to the helpers, so
' it works only between init and unload.
Option Explicit On
Imports Microsoft.VisualBasic

Partial Public Class _Admin_Vote
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Holds the page itself once Page_Load runs. Init copies this same reference into each helper
    ''' before that helper's own init, so all three share one host.
    ''' </summary>
    Public Sytavex_Net_Host_Class_Object As Object
    ''' <summary>
    ''' These are untyped, late-bound fields. Page_Init uses i for the requested poll ID, rs and rs2
    ''' for the poll and option recordsets, sql and sql2 for query text, and iii and iii2 as loop
    ''' counters. Because rs is a field and not a local, any code reading it sees whichever
    ''' recordset was assigned to it last.
    ''' </summary>
    Public sql As Object, rs As Object, sql2 As Object, rs2 As Object, iii As Object, i As Object, iii2 As Object, IsSqlDataBase As Object, HttpUrl As Object, SytavexCopyRight As Object, SytavexXMLConfig As Object, DataBaseName As Object, ExtName As Object, SqlLocalName As Object, SqlDatabaseName As Object, SqlUsername As Object, SqlPassword As Object, AdminCheckID As Object, AdminCheckUserName As Object, AdminCheckPassWord As Object, AdminCheckIsAdmin As Object, AdminCheckLoginState As Object
    ''' <summary>
    ''' ASPX_Conn, ASPX_Admin_Admin and ASPX_Admin_Function stay Nothing until
    ''' Sytavex_Net_InitIncludeFiles runs. Every forwarding member below dereferences one of them, so
    ''' calling any of those members earlier throws a NullReferenceException.
    ''' </summary>
    Public ASPX_Conn As _Conn
    Public ASPX_Admin_Admin As _Admin_Admin
    Public ASPX_Admin_Function As _Admin_Function
    ''' <summary>
    ''' Builds the helpers in a fixed order: connection, then admin check, then shared functions.
    ''' Each one receives the host reference before its own Sytavex_Net_InitIncludeFiles is called,
    ''' so that init can already see the page.
    ''' </summary>
    Public Sub Sytavex_Net_InitIncludeFiles()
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
    ''' Only valid after Sytavex_Net_InitIncludeFiles. A second call, or a call before init,
    ''' dereferences Nothing and throws.
    ''' </summary>
    Public Sub Sytavex_Net_UnloadIncludeFiles()
        ' Teardown follows the creation order, and each field is cleared only after its own unload
        ' returns. If one helper's unload throws, that helper and the ones after it stay set.
        ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Conn = Nothing
        ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Admin = Nothing
        ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
        ASPX_Admin_Function = Nothing
    End Sub
    '投票列表(各项及票数)和添加表单; 带 ID 时为该投票的修改表单(选项留空即删除); 提交到 VoteUpdate.aspx
    Public Sub Sytavex_Net_Page_Init()
        ' The helpers' page inits run in the order the helpers were built, and all of them finish
        ' before any query below uses Conn.
        ASPX_Conn.Sytavex_Net_Page_Init()
        ASPX_Admin_Admin.Sytavex_Net_Page_Init()
        ASPX_Admin_Function.Sytavex_Net_Page_Init()
        ' Val reads leading digits and yields 0 when there are none. A missing or non-numeric ID
        ' becomes 0, and "12abc" becomes 12. The chosen poll therefore depends only on that
        ' number.
        i = Val(Request.QueryString("ID"))
        Dim cmd = CreateObject("ADODB.Command")
        cmd.ActiveConnection = Conn
        cmd.CommandText = "select * from Sytavex_Vote where ID=?"
        ' These are ADO constants: type 3 is adInteger, direction 1 is adParamInput, and the size
        ' is 4 bytes. The ID is bound as a parameter and never concatenated into the SQL text.
        cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
        rs = cmd.Execute()
        ' Edit mode means the lookup returned a row. When no poll has the requested ID, the same
        ' page renders the empty add form instead.
        Dim edit As Boolean = Not rs.EOF
        ' The lambda reads the field rs at the moment it is called, not when it is defined. It
        ' appends "" so a database null becomes an empty string, and it HTML-encodes the value for
        ' use inside attributes. In add mode it returns "" for every column.
        Dim v = Function(name) If(edit, Server.HtmlEncode(rs(name) & ""), "")
        Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Polls</title></head><body>")
        ' The ampersand is written as &amp; because it sits inside an HTML attribute. For poll 7,
        ' the action becomes VoteUpdate.aspx?Action=Edit&amp;ID=7; in add mode it is
        ' VoteUpdate.aspx?Action=Add.
        Response.Write("<form method=""post"" action=""VoteUpdate.aspx?Action=" & If(edit, "Edit&amp;ID=" & i, "Add") & """><table>")
        Response.Write("<tr><td>Question</td><td><input type=""text"" name=""Title"" value=""" & v("Title") & """ /></td></tr>")
        ' Only a stored "1" preselects Several. In add mode v returns "", so the browser's default
        ' first option, One, stays selected.
        Response.Write("<tr><td>Choices</td><td><select name=""VoteType""><option value=""0"">One</option><option value=""1""" & If(v("VoteType") = "1", " selected=""selected""", "") & ">Several</option></select></td></tr>")
        ' Add mode pre-fills 24, and the unit select falls back to hours unless the stored
        ' IntervalType is "d". A new poll therefore starts at 24 hours.
        Response.Write("<tr><td>Vote again after</td><td><input type=""text"" name=""TimeInterval"" value=""" & If(edit, v("TimeInterval"), "24") & """ size=""4"" /> <select name=""IntervalType""><option value=""h"">hours</option><option value=""d""" & If(v("IntervalType") = "d", " selected=""selected""", "") & ">days</option></select></td></tr>")
        ' The box is checked for any new poll and for any stored value other than "0". A null
        ' IsShow arrives here as "" and so also shows as checked.
        Response.Write("<tr><td>Shown</td><td><input type=""checkbox"" name=""IsShow"" value=""1""" & If(Not edit OrElse v("IsShow") <> "0", " checked=""checked""", "") & " /></td></tr>")
        If edit Then
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            ' Options are sorted by OrderID, with ID breaking ties. This is the same order the
            ' list table uses below.
            cmd.CommandText = "select ID,ItemName,VoteNum from Sytavex_VoteItem where VoteID=? order by OrderID,ID"
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, i))
            rs2 = cmd.Execute()
            Do While Not rs2.EOF
                ' Each existing option's field name carries its row ID, for example ItemName15.
                ' This is what ties a posted value back to its option row. The vote count appears
                ' only in the label and is not posted.
                Response.Write("<tr><td>Option (" & rs2("VoteNum") & " votes)</td><td><input type=""text"" name=""ItemName" & rs2("ID") & """ value=""" & Server.HtmlEncode(rs2("ItemName") & "") & """ /></td></tr>")
                rs2.MoveNext()
            Loop
            rs2.Close()
        End If
        ' Exactly five blank inputs, named NewItem1 through NewItem5, are rendered in both add and
        ' edit mode.
        For iii = 1 To 5
            Response.Write("<tr><td>New option</td><td><input type=""text"" name=""NewItem" & iii & """ /></td></tr>")
        Next
        Response.Write("</table><p><input type=""submit"" value=""" & If(edit, "Save poll", "Add poll") & """ /></p></form>")
        ' The poll recordset must be closed before rs is reassigned to the list query below. After
        ' that point, a call to v would read the list recordset instead of the poll.
        rs.Close()
        Response.Write("<table border=""1""><tr><th>ID</th><th>Question</th><th>Options</th><th>Shown</th><th></th></tr>")
        ' This query has no user input and lists every poll with the highest ID first.
        sql = "select ID,Title,IsShow from Sytavex_Vote order by ID desc"
        rs = Conn.Execute(sql)
        Do While Not rs.EOF
            Response.Write("<tr><td>" & rs("ID") & "</td><td>" & Server.HtmlEncode(rs("Title") & "") & "</td><td>")
            ' A separate parameterized query runs for each poll row, so a list of N polls issues N
            ' option queries while the outer recordset stays open.
            sql2 = "select ItemName,VoteNum from Sytavex_VoteItem where VoteID=? order by OrderID,ID"
            cmd = CreateObject("ADODB.Command")
            cmd.ActiveConnection = Conn
            cmd.CommandText = sql2
            cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, rs("ID")))
            rs2 = cmd.Execute()
            ' The counter is reset for each poll so that the "; " separator goes only between
            ' options. For example, options Yes with 3 votes and No with 5 votes render as "Yes:
            ' 3; No: 5". A poll with no options leaves the cell empty.
            iii2 = 0
            Do While Not rs2.EOF
                Response.Write(If(iii2 > 0, "; ", "") & Server.HtmlEncode(rs2("ItemName") & "") & ": " & rs2("VoteNum"))
                iii2 = iii2 + 1
                rs2.MoveNext()
            Loop
            rs2.Close()
            ' Only a stored "0" shows No; null and any other value show Yes. Delete is a plain GET
            ' link to VoteUpdate.aspx that carries the poll ID.
            Response.Write("</td><td>" & If(rs("IsShow") & "" = "0", "No", "Yes") & "</td><td><a href=""Vote.aspx?ID=" & rs("ID") & """>Edit</a> <a href=""VoteUpdate.aspx?Action=Del&amp;ID=" & rs("ID") & """>Delete</a></td></tr>")
            rs.MoveNext()
        Loop
        rs.Close()
        Response.Write("</table></body></html>")
    End Sub
    Protected Sub Page_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The host must be set before init, because init copies this field into each helper as it
        ' builds them.
        Sytavex_Net_Host_Class_Object = Me
        Sytavex_Net_InitIncludeFiles()
        Sytavex_Net_Page_Init()
    End Sub

    ''' <summary>
    ''' This forwards to the connection helper, so it is Nothing-dependent until init runs. Every
    ''' ADODB.Command and Conn.Execute in Page_Init goes through this property.
    ''' </summary>
    Public Property Conn() As Object
        Get
            Return ASPX_Conn.Conn
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.Conn = value
        End Set
    End Property
    Public Property ConnStr() As Object
        Get
            Return ASPX_Conn.ConnStr
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.ConnStr = value
        End Set
    End Property
    Public Property DB() As Object
        Get
            Return ASPX_Conn.DB
        End Get
        Set(ByVal value As Object)
            ASPX_Conn.DB = value
        End Set
    End Property

    Public Function CloseConn()
        ' Both close calls are forwarded unchanged to the connection helper and return whatever it
        ' returns.
        CloseConn = ASPX_Conn.CloseConn()
    End Function
    Public Function CloseRs()
        CloseRs = ASPX_Conn.CloseRs()
    End Function


    ''' <summary>
    ''' The CE_ and constant members are Shared and hold fixed literals. Unlike the forwarding
    ''' members, they can be read without an instance and before init.
    ''' </summary>
    Public Shared ReadOnly Property CE_Conn()
        Get
            Return "23|67|77|98|60|98|107|65|109|65|113|65"
        End Get
    End Property
    
    Public Shared ReadOnly Property CE_RS()
        Get
            Return "23|67|77|98|60|98|104|86|107|65|109|65|113|65"
        End Get
    End Property
    
    Public Shared ReadOnly Property CE_FSO()
        Get
            Return "23|67|77|98|60|98|106|99|110|65|109|82|111|80|108|67"
        End Get
    End Property

    Public Shared ReadOnly Property CE_HTTP()
        Get
            Return "23|67|77|98|60|98|102|84|104|84|110|80|103|88|105|99|67|72|107|99|102"
        End Get
    End Property

    ''' <summary>
    ''' This is a separate member from _Inc_Const.Charsetutf8; the page header above is written from
    ''' the _Inc_Const one, not from this property.
    ''' </summary>
    Public Shared ReadOnly Property Charsetutf8()
        Get
            Return "21|67|70|62|67|82|61|86|56|67|63|72"
        End Get
    End Property

    ''' <summary>
    ''' The three size constants agree with each other: 8 bits times 4 bytes gives the 32 returned
    ''' by BITS_TO_A_WORD.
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
    ''' This Shared literal is distinct from the instance property sBASE_64_CHARACTERS further down,
    ''' which reads and writes the value held by the Base64 helper.
    ''' </summary>
    Public Shared ReadOnly Property BASE_64_CHARACTERS()
        Get
            Return "8|65|80|52|69|68|65|80|80|80|86|65|76|85|69|83|68|65|80|80|80"
        End Get
    End Property

    Public Property InstalledObjects() As Object
        Get
            ' The getter and setter forward to the shared-function helper, so values set here are
            ' stored in that helper, not on the page.
            Return ASPX_Admin_Function.InstalledObjects
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.InstalledObjects = value
        End Set
    End Property
    Public Property o() As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property
    Public Property m_lOnBits() As Object
        Get
            ' This reaches two levels deep, through the function helper's ASPX_Inc_MD5 member. It
            ' therefore needs both the helper and that member to be set.
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property
    Public Property m_l2Power() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property
    Public Property server_v1() As Object
        Get
            ' The NoHack properties all forward through the function helper's ASPX_Inc_NoHack
            ' member. Reads and writes go straight to that object's state.
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property
    Public Property server_v2() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Str() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Get() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_Post() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property
    Public Property CSB_NoSqlHack_i() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property
    Public Property sBASE_64_CHARACTERS() As Object
        Get
            ' Reads and writes go to the Base64 helper held by the function helper, not to the
            ' Shared BASE_64_CHARACTERS above.
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(ByVal value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property


    Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ' The message and gourl arguments are passed through by reference to the function helper
        ' unchanged. The same pattern holds for the other Return* methods below.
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
    '-----------MD5------------
    Public Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ' Each md5_ round method passes all seven ByRef arguments straight to the MD5 helper. Any
        ' changes the helper makes to a, b, c or d can reach the caller's variables through this
        ' chain.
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

    Public Function CheckSytavexDomain()
        ' The domain checks return exactly what the function helper returns, with no handling
        ' added on the page.
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function
    Public Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function

    Public Function CheckFile(ByRef FilePath)
        ' The file and text helpers take their path and charset arguments as given and pass them
        ' on unchanged.
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function
    Public Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function
    Public Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Public Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Public Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function

    Public Function rannumkey(ByRef digits)
        ' This forwards the digits argument as-is, so any limits on it are enforced in the
        ' function helper.
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function

    Public Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function
    Public Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Public Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Public Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function

    Public Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function
    Public Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function
    Public Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        ' This wrapper does no formatting of its own; the result comes entirely from the function
        ' helper.
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function

    Public Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        ' Source and destination are passed in that order. Swapping the arguments here would swap
        ' them in the helper as well.
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function
    Public Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Public Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Public Function DisI(ByRef b)
        ' DisI and the two methods after it are plain pass-throughs to the function helper.
        Return ASPX_Admin_Function.DisI(b)
    End Function
    Public Function RD(ByVal sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function
    Public Function Path(ByVal sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function
    Public Function bc(ByRef t, ByRef s)
        ' This passes both arguments unchanged to the function helper.
        Return ASPX_Admin_Function.bc(t, s)
    End Function
    Public Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function
    Public Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        ' Sender, recipient, title and content are forwarded in that order.
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    Public Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function
    Public Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function
    Public Function ReadFile(ByRef filePath, ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function
    Public Function showcount(ByRef datatable, ByRef wherestr)
        ' The table name and the where text are handed to the function helper exactly as received.
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function
    Public Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function
    Public Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function
    Public Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    Public Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function
    Public Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function
    Public Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function
    Public Function LShift(ByRef lValue, ByRef iShiftBits)
        ' The bit-shift and rotate functions forward to the MD5 helper, the same object that holds
        ' the m_lOnBits and m_l2Power values exposed above.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function
    Public Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function
    Public Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function
    Public Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function
    Public Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function
    Public Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function
    Public Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function
    Public Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function
    Public Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function
    Public Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function
    Public Function MD5(ByRef sMessage, ByRef stype)
        ' This returns the MD5 helper's result directly; the stype argument is passed on without
        ' being checked here.
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    Public Function InStrCheck(ByVal cValue, ByVal iValue)
        ' This and the check helpers below forward through the function helper's ASPX_Inc_Function
        ' member, a different object from the MD5 and NoHack members.
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function
    '------------<< checked check >>------------------------------------------------------------------------------------------------
    Public Function CheckRadio(ByVal sValue, ByVal cValue)
        ' The arguments go by value, so the helper cannot change the caller's variables through
        ' this wrapper.
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function
    '------------<< multiple checked >>------------------------------------------------------------------------------------------------
    Public Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function
    '------------<< selected check >>------------------------------------------------------------------------------------------------
    Public Function CheckSelect(ByVal sValue, ByVal cValue)
        ' As with the radio checks, the result comes straight from the helper.
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function
    '------------<< null check >>----------------------------------------------------------------------------------------------------
    Public Function CheckNull(ByVal sValue, ByVal cValue)
        ' The null check adds no handling of its own, so empty or null input is dealt with
        ' entirely by the helper.
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function
    Public Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function
    '------------<< == check >>--------------------------------------------------------------------------------------------
    Public Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        ' The three values are forwarded in their declared order.
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Function TitleSignIcon(ByVal tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Function DiffDay(ByRef sTime)
        ' This passes sTime by reference to the helper and returns its result.
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Function FilterBadWord(ByRef c, ByRef b)
        ' The bad-word and registration checks forward the text and the word list without any
        ' filtering on the page.
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function
    Public Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function
    Public Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function
    Public Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        ' The string and length arguments are forwarded unchanged.
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    Public Function Base64Encode(ByVal asContents)
        ' The Base64 and Unicode conversions forward to the Base64 helper, which also owns the
        ' sBASE_64_CHARACTERS value above.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function
    Public Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function
    Public Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function
    Public Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function
    Public Function strAnsi2Unicode(ByRef asContents)
        ' Unlike the other Base64 wrappers, this one takes its argument ByRef.
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function


End Class
