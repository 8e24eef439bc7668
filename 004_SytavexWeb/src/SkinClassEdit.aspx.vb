' Lets an administrator view and change one row of the Sytavex_Skin table, and passes a large set
' of helper members straight through to helper objects. Page_Load points
' Sytavex_Net_Host_Class_Object at the page, builds the three helpers, and then runs
' Sytavex_Net_Page_Init. With Action=Save, Sytavex_Net_Page_Init writes the posted form values
' into the row. It then reads the row and writes an HTML form of text inputs and textareas whose
' post comes back to this page. The forwarding properties and methods keep no state of their own:
' each one reaches ASPX_Conn or ASPX_Admin_Function, or a member of it, on every call.
Partial Public Class _Admin_SkinClassEdit
	Inherits System.Web.UI.Page

	''' <summary>
	''' Declared without an As clause, so it is an Object. Page_Load sets it to the page itself, and
	''' each helper gets the same reference.
	''' </summary>
	Public Sytavex_Net_Host_Class_Object
	''' <summary>
	''' Of these fields, only sql, rs and ID are used here: the built UPDATE text, the recordset of
	''' the SELECT, and the skin number parsed from the query string.
	''' </summary>
	Public sql, rs, ID, IsSqlDataBase, HttpUrl, SytavexCopyRight, SytavexXMLConfig, DataBaseName, ExtName
	Public SqlLocalName, SqlDatabaseName, SqlUsername, SqlPassword, AdminCheckID, AdminCheckUserName, AdminCheckPassWord, AdminCheckIsAdmin, AdminCheckLoginState
	Public ASPX_Conn As _Conn
	Public ASPX_Admin_Admin As _Admin_Admin
	Public ASPX_Admin_Function As _Admin_Function
	''' <summary>
	''' Builds the three helpers in a fixed order. Each helper gets the host reference before its
	''' own Sytavex_Net_InitIncludeFiles runs, so that init can already reach back to this page.
	''' </summary>
	Sub Sytavex_Net_InitIncludeFiles()
		ASPX_Conn = New _Conn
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
	''' Call this only after Sytavex_Net_InitIncludeFiles. Called earlier, it throws on the first
	''' helper because ASPX_Conn is still Nothing. Afterwards every forwarding member throws until
	''' the helpers are built again.
	''' </summary>
	Sub Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Conn = Nothing
		ASPX_Admin_Admin.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Admin = Nothing
		ASPX_Admin_Function.Sytavex_Net_UnloadIncludeFiles()
		ASPX_Admin_Function = Nothing
	End Sub
	''' <summary>
	''' Runs on every request, posts included. The helpers must exist before Sytavex_Net_Page_Init,
	''' because that routine calls into all three at once and reads Conn.
	''' </summary>
	Protected Sub Page_Load(sender As Object, e As EventArgs) Handles Me.Load
		' The host reference has to be set before the helpers are built, because
		' Sytavex_Net_InitIncludeFiles copies it into each helper as it is created. If it were
		' assigned afterwards, every helper would keep Nothing.
		Sytavex_Net_Host_Class_Object = Me
		Sytavex_Net_InitIncludeFiles()
		Sytavex_Net_Page_Init()
	End Sub
        ''' <summary>
        ''' Reads and writes go straight to ASPX_Conn, so the page and the helper always see one
        ''' value. This works only between Sytavex_Net_InitIncludeFiles and
        ''' Sytavex_Net_UnloadIncludeFiles.
        ''' </summary>
        Public Property Conn ()
        Get
            return ASPX_Conn.Conn
        End Get
        Set    
            ASPX_Conn.Conn = value
        End Set
        End Property
        ''' <summary>
        ''' Like Conn, this passes straight through to ASPX_Conn and works only while ASPX_Conn is
        ''' set.
        ''' </summary>
        Public Property ConnStr ()
        Get
            return ASPX_Conn.ConnStr
        End Get
        Set    
            ASPX_Conn.ConnStr = value
        End Set
        End Property
        Public Property DB ()
        Get
            return ASPX_Conn.DB
        End Get
        Set    
            ASPX_Conn.DB = value
        End Set
        End Property
        ''' <summary>
        ''' Returns whatever ASPX_Conn.CloseConn returns, unchanged.
        ''' </summary>
        Function CloseConn()
            return ASPX_Conn.CloseConn()
        End Function
        Function CloseRs()
            return ASPX_Conn.CloseRs()
        End Function
        Public Const CE_Conn = &H13C188
        Public Const CE_RS = &H13C1AC
        Public Const CE_FSO = &H13C1CE
        Public Const CE_HTTP = &H13C1EA
        Public Const Charsetutf8 = &H13C1F8
	''' <summary>
	''' BITS_TO_A_WORD equals BITS_TO_A_BYTE times BYTES_TO_A_WORD (8 × 4 = 32), so a change to one
	''' of these three no longer matches the other two.
	''' </summary>
	Public Const BITS_TO_A_BYTE = 8
	Public Const BYTES_TO_A_WORD = 4
	Public Const BITS_TO_A_WORD = 32
	Public Const BASE_64_CHARACTERS = &H13C262
        ''' <summary>
        ''' Reads and writes go to ASPX_Admin_Function, so they throw while that field is Nothing,
        ''' just as the ASPX_Conn forwarders do.
        ''' </summary>
        Public Property InstalledObjects ()
        Get
            return ASPX_Admin_Function.InstalledObjects
        End Get
        Set
            ASPX_Admin_Function.InstalledObjects = value
        End Set
        End Property
	''' <summary>
	''' Arguments are passed on ByRef, so the caller's own variables change only if the helper also
	''' declares these parameters ByRef and assigns to them.
	''' </summary>
	Sub ReturnMsgBox(ByRef message, ByRef gourl)
            ASPX_Admin_Function.ReturnMsgBox(message,gourl)
	End Sub
	Sub ReturnNoBox(ByRef gourl)
            ASPX_Admin_Function.ReturnNoBox(gourl)
	End Sub
	Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
            ASPX_Admin_Function.ReturnHtmlInfo(title,info,gourl)
	End Sub
	Sub ReturnHtmlInfo2(ByRef title, ByRef info)
            ASPX_Admin_Function.ReturnHtmlInfo2(title,info)
	End Sub
        Sub ReturnErrMessage(ByRef title, ByRef info)
            ASPX_Admin_Function.ReturnErrMessage(title,info)
        End Sub
        '************************************************
        ' MD5 转换函数
        '************************************************
        Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
            ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
        End Sub
        Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
            ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
        End Sub
        Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
            ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
        End Sub
        Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
            ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
        End Sub
        Function CheckSytavexDomain()
            return ASPX_Admin_Function.CheckSytavexDomain()
        End Function
        Function SytavexDomainFree()
            return ASPX_Admin_Function.SytavexDomainFree()
        End Function
        Function CheckFile(ByRef FilePath)
            return ASPX_Admin_Function.CheckFile(FilePath)
        End Function
        Function ReadText(ByRef Fileurl, ByRef Charset)
            return ASPX_Admin_Function.ReadText(Fileurl,Charset)
        End Function
        Function IsObjInstalled (ByRef strClassString )
            return ASPX_Admin_Function.IsObjInstalled(strClassString)
        End Function
        Function CreateDir(ByRef sPATH)
            return ASPX_Admin_Function.CreateDir(sPATH)
        End Function
        Function CreateFolder(ByRef sPATH)
            return ASPX_Admin_Function.CreateFolder(sPATH)
        End Function
        Function DelFile(ByRef fPath)
            return ASPX_Admin_Function.DelFile(fPath)
        End Function
        Function rannumkey(ByRef digits)
            return ASPX_Admin_Function.rannumkey(digits)
            End Function
	Function FormatDate(ByRef sTime, ByRef Types)
            return ASPX_Admin_Function.FormatDate(sTime,Types)
	End Function
	Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
            return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str,strlen)
	End Function
	Function getFileInfo(ByRef FileName)
            return ASPX_Admin_Function.getFileInfo(FileName)
	End Function
	Function getPathList(ByRef pathName)
            return ASPX_Admin_Function.getPathList(pathName)
	End Function
	Function getFileIcons(ByRef Sytavex_Net_Str)
            return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
	End Function
	Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
            return ASPX_Admin_Function.GetTotalSize(GetLocal,Sytavex_Net_GetType)
	End Function
	Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
	'get datetime
            return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime,ShowType)
	End Function
	Function randomStr(ByRef intLength)
            return ASPX_Admin_Function.randomStr(intLength)
	End Function
	Function CopyFiles(ByRef TempSource, ByRef TempEnd)
            return ASPX_Admin_Function.CopyFiles(TempSource,TempEnd)
	End Function
	Function DeleteFiles(ByRef FilePath)
            return ASPX_Admin_Function.DeleteFiles(FilePath)
	End Function
	Function FileExist(ByRef FilePath)
            return ASPX_Admin_Function.FileExist(FilePath)
	End Function
	Public Function DisI(ByRef b)
            return ASPX_Admin_Function.DisI(b)
	End Function
	''' <summary>
	''' Unlike most neighbours, this and Path take sPath ByVal, so nothing the helper assigns to its
	''' parameter can reach the caller's variable.
	''' </summary>
	Public Function RD(ByVal sPath)
            return ASPX_Admin_Function.RD(sPath)
	End Function
	Function Path(ByVal sPath)
            return ASPX_Admin_Function.Path(sPath)
	End Function
	Function bc(ByRef t, ByRef s)
            return ASPX_Admin_Function.bc(t,s)
	End Function
	Function getcode()
            return ASPX_Admin_Function.getcode()
	End Function
	Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
            return ASPX_Admin_Function.SendMyMail(mailsend,tomail,title,content)
	End Function
	Function PermitLevelIF(ByRef levelstr)
            return ASPX_Admin_Function.PermitLevelIF(levelstr)
	End Function
	Function LoadHtmlStr(ByRef sPath)
		return ASPX_Admin_Function.LoadHtmlStr(sPath)
	End Function
	Function ReadFile(ByRef filePath, ByRef CharSet)
            return ASPX_Admin_Function.ReadFile(filePath,CharSet)
	End Function
	Function showcount(ByRef datatable, ByRef wherestr)
            return ASPX_Admin_Function.showcount(datatable,wherestr)
	End Function
	Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
            return ASPX_Admin_Function.GetContent(Sytavex_Net_Str,start,last,n)
	End Function
	Function addzero(ByRef ID)
            return ASPX_Admin_Function.addzero(ID)
	End Function
	Function CheckShowTimes(ByRef TheChar, ByRef TheString)
            return ASPX_Admin_Function.CheckShowTimes(TheChar,TheString)
	End Function
	Function CopyFolders(ByRef fromfile, ByRef tofile)
            return ASPX_Admin_Function.CopyFolders(fromfile,tofile)
	End Function
	Function SetArchiveBit(ByRef filepath)
            return ASPX_Admin_Function.SetArchiveBit(filepath)
	End Function
	Function ReplaceBadChar(ByRef strChar)
            return ASPX_Admin_Function.ReplaceBadChar(strChar)
	End Function
        ''' <summary>
        ''' Like the md5_ forwarders, each of these shift and word helpers needs
        ''' ASPX_Admin_Function.ASPX_Inc_MD5 to be set.
        ''' </summary>
        Function LShift(ByRef lValue, ByRef iShiftBits)
            return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
        End Function
        Function RShift(ByRef lValue, ByRef iShiftBits)
            return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
        End Function
        Function RotateLeft(ByRef lValue, ByRef iShiftBits)
            return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
        End Function
        Function AddUnsigned(ByRef lX, ByRef lY)
            return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
        End Function
        Function md5_F(ByRef x, ByRef y, ByRef z)
            return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
        End Function
        Function md5_G(ByRef x, ByRef y, ByRef z)
            return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
        End Function
        Function md5_H(ByRef x, ByRef y, ByRef z)
            return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
        End Function
        Function md5_I(ByRef x, ByRef y, ByRef z)
            return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
        End Function
        Function ConvertToWordArray(ByRef sMessage)
            return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
        End Function
        Function WordToHex(ByRef lValue)
            return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
        End Function
        Function MD5(ByRef sMessage, ByRef stype)
            return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
        End Function
        Public Property o ()
        Get
            return ASPX_Admin_Function.o
        End Get
        Set
            ASPX_Admin_Function.o = value
        End Set
        End Property
        ''' <summary>
        ''' The value lives on ASPX_Inc_MD5, not on the page, so a write here is seen by every later
        ''' MD5 call made through that helper.
        ''' </summary>
        Public Property m_lOnBits ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
        End Property
        Public Property m_l2Power ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
        End Property
        ''' <summary>
        ''' This and the CSB_NoSqlHack_ properties read and write
        ''' ASPX_Admin_Function.ASPX_Inc_NoHack, so that member must be set as well.
        ''' </summary>
        Public Property server_v1 ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
        End Property
        Public Property server_v2 ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_AllStr ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_Str ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_ComeUrlGet ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_ComeUrlPost ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_Get ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_Post ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
        End Property
        Public Property CSB_NoSqlHack_i ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
        End Property
        ''' <summary>
        ''' The value is stored on ASPX_Inc_Base64, the same object that Base64Encode and
        ''' Base64Decode below call into.
        ''' </summary>
        Public Property sBASE_64_CHARACTERS ()
        Get
            return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
        End Property
        ''' <summary>
        ''' The check and format functions from here on forward to
        ''' ASPX_Admin_Function.ASPX_Inc_Function, and many take ByVal arguments.
        ''' </summary>
        Function InStrCheck (ByVal cValue ,ByVal iValue )
            return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue,iValue)
        End Function
	Function CheckRadio(ByVal sValue, ByVal cValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue,cValue)
	End Function
	Function MCheckRadio(ByVal sValue, ByVal cValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue,cValue)
	End Function
	Function CheckSelect(ByVal sValue, ByVal cValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue,cValue)
	End Function
	Function CheckNull(ByVal sValue, ByVal cValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue,cValue)
	End Function
	Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue,isValue,noValue)
	End Function
	Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue,tValue,isValue)
	End Function
	Function TitleSignIcon(ByVal tValue)
            return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
	End Function
	Function DiffDay(ByRef sTime)
            return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
	End Function
	Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
            return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime,sShow,sDay)
	End Function
	Function MyState(ByRef s)
            return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
	End Function
	Function FilterBadWord(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c,b)
	End Function
	Function StopBadWord(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c,b)
	End Function
	Function StopReg(ByRef c, ByRef b)
		return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c,b)
	End Function
	Function htmlencode2(ByRef Sytavex_Net_Str)
		return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
	End Function
	Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
            return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str,strlen)
	End Function
	Function Base64Encode(ByVal asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
	End Function
	Function Base64Decode(ByVal asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
	End Function
	Function strUnicodeLen(ByVal asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
	End Function
	Function strUnicode2Ansi(ByVal asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
	End Function
	Function strAnsi2Unicode(ByRef asContents)
		return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
	End Function

	'修改皮肤: ID= 的皮肤表单(名称、代码、作者、预览图、CSS/JS、页头、页脚、首页、搜索页与网站地图模板); Action=Save&ID= 保存(名称不能为空)
	Public Sub Sytavex_Net_Page_Init()
		' The helpers' page init runs in the order they were built (connection first), and only
		' after that does the command below read Conn.
		ASPX_Conn.Sytavex_Net_Page_Init()
		ASPX_Admin_Admin.Sytavex_Net_Page_Init()
		ASPX_Admin_Function.Sytavex_Net_Page_Init()
		' Each entry is "column|label". The column name is also the form field name. The order
		' matters twice: the UPDATE binds values in this order, and the first five entries render
		' as one-line inputs.
		Dim fields = New String() {"SkinName|Name", "SkinCode|Code", "SkinAuthor|Author", "FileUrl1|Preview picture", "FileUrl2|Large preview", "cssjs|CSS and script", "header|Header", "bottom|Footer", "indextemplate|Home page template", "searchtemplate|Search page template", "sitemaptemplate|Site map template"}
		' A late-bound ADO Command. It is shared by the UPDATE and the SELECT, so its Parameters
		' collection holds every parameter appended to it.
		Dim cmd = CreateObject("ADODB.Command")
		cmd.ActiveConnection = Conn
		' Val reads leading digits and skips spaces, so "12abc" gives 12, " 1 2" gives 12, and a
		' missing or non-numeric ID gives 0. CInt then rounds to even: 2.5 becomes 2 and 3.5
		' becomes 4.
		ID = CInt(Val(Request.QueryString("ID")))
		' The comparison is case-sensitive, and a missing Action is Nothing, which is not equal to
		' "Save". Either way the request only shows the form.
		If Request.QueryString("Action") = "Save" Then
			' Trim of a missing or whitespace-only field gives "", so "   " also counts as an
			' empty name.
			If Trim(Request.Form("SkinName")) = "" Then ReturnMsgBox("The skin name must not be empty.", "")
			' The statement is built from the field list alone. Every form value goes into a
			' parameter, never into the SQL text.
			sql = "update Sytavex_Skin set "
			For Each f In fields
				' After the loop, sql ends "...sitemaptemplate=?," with one "=?," per field,
				' eleven in total.
				sql = sql & Split(f, "|")(0) & "=?,"
				' ADO type 203 is long Unicode text, direction 1 is input, and 1000000 is the
				' maximum size. Appending "" turns a field missing from the post (Nothing) into
				' "".
				cmd.Parameters.Append(cmd.CreateParameter("", 203, 1, 1000000, Request.Form(Split(f, "|")(0)) & ""))
			Next
			' Left drops the trailing comma, so the text ends "sitemaptemplate=? where ID=?".
			' Markers bind by position, so the eleven field values must come before the ID.
			cmd.CommandText = Left(sql, Len(sql) - 1) & " where ID=?"
			' Type 3 is a four-byte integer. Appended last, it fills the final marker in "where
			' ID=?".
			cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
			cmd.Execute()
			ReturnMsgBox("Saved.", "SkinList.aspx")
		End If
		' On a request without Action=Save, the collection is still empty here, so this single
		' parameter binds the one marker.
		cmd.CommandText = "select * from Sytavex_Skin where ID=?"
		cmd.Parameters.Append(cmd.CreateParameter("id", 3, 1, 4, ID))
		rs = cmd.Execute()
		' EOF is true at once when no row has this ID, for example when ID is 0.
		If rs.EOF Then ReturnMsgBox("No such skin.", "SkinList.aspx")
		' The form posts back to this page with Action=Save and the same ID. The ampersand is
		' written as &amp; because it sits inside an HTML attribute. ID is an integer, so it goes
		' into the markup as is.
		Response.Write("<html><head>" & _Inc_Const.Charsetutf8 & "<title>Edit skin</title></head><body><h3>Edit skin " & ID & "</h3><form method=""post"" action=""SkinClassEdit.aspx?Action=Save&amp;ID=" & ID & """>")
		For Each f In fields
			' The entries are distinct, so IndexOf gives each one's position. Indexes 0 to 4
			' (SkinName to FileUrl2) get text inputs; cssjs (index 5) and everything after it get
			' textareas.
			If Array.IndexOf(fields, f) < 5 Then
				' HtmlEncode keeps quotes and markup in a stored value from closing the value
				' attribute early. The browser decodes it back, so the same text is posted on
				' save.
				Response.Write("<p>" & Split(f, "|")(1) & ": <input type=""text"" name=""" & Split(f, "|")(0) & """ size=""40"" value=""" & Server.HtmlEncode(rs(Split(f, "|")(0)) & "") & """ /></p>")
			Else
				' Templates hold HTML. Encoding it stops a stored "</textarea>" from ending the
				' box, and the browser still shows and posts the original text.
				Response.Write("<p>" & Split(f, "|")(1) & ":<br /><textarea name=""" & Split(f, "|")(0) & """ rows=""8"" cols=""100"">" & Server.HtmlEncode(rs(Split(f, "|")(0)) & "") & "</textarea></p>")
			End If
		Next
		' The link hands the same number on as SkinID to SkinList.aspx.
		Response.Write("<p><a href=""SkinList.aspx?SkinID=" & ID & """>Templates of this skin</a></p><p><input type=""submit"" value=""Save"" /></p></form></body></html>")
		' Closed only after the loop, because every rs(...) read above needs the recordset to be
		' open.
		rs.Close()
	End Sub

End Class
