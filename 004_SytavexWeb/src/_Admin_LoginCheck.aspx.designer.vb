Partial Public Class _Admin_LoginCheck

    Public Overloads Property o() As Object
        Get
            Return ASPX_Admin_Function.o
        End Get
        Set(value As Object)
            ASPX_Admin_Function.o = value
        End Set
    End Property

    Public Overloads Property m_lOnBits() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_lOnBits = value
        End Set
    End Property

    Public Overloads Property m_l2Power() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_MD5.m_l2Power = value
        End Set
    End Property

    Public Overloads Property server_v1() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v1 = value
        End Set
    End Property

    Public Overloads Property server_v2() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.server_v2 = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_AllStr() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_AllStr = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_Str() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Str = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_ComeUrlGet() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlGet = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_ComeUrlPost() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_ComeUrlPost = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_Get() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Get = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_Post() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_Post = value
        End Set
    End Property

    Public Overloads Property CSB_NoSqlHack_i() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_NoHack.CSB_NoSqlHack_i = value
        End Set
    End Property

    Public Overloads Property sBASE_64_CHARACTERS() As Object
        Get
            Return ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS
        End Get
        Set(value As Object)
            ASPX_Admin_Function.ASPX_Inc_Base64.sBASE_64_CHARACTERS = value
        End Set
    End Property

    Public Overloads Sub ReturnMsgBox(ByRef message, ByRef gourl)
        ASPX_Admin_Function.ReturnMsgBox(message, gourl)
    End Sub

    Public Overloads Sub ReturnNoBox(ByRef gourl)
        ASPX_Admin_Function.ReturnNoBox(gourl)
    End Sub

    Public Overloads Sub ReturnHtmlInfo(ByRef title, ByRef info, ByRef gourl)
        ASPX_Admin_Function.ReturnHtmlInfo(title, info, gourl)
    End Sub

    Public Overloads Sub ReturnHtmlInfo2(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnHtmlInfo2(title, info)
    End Sub

    Public Overloads Sub ReturnErrMessage(ByRef title, ByRef info)
        ASPX_Admin_Function.ReturnErrMessage(title, info)
    End Sub

    Public Overloads Sub md5_FF(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_FF(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_GG(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_GG(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_HH(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_HH(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Sub md5_II(ByRef a, ByRef b, ByRef c, ByRef d, ByRef x, ByRef s, ByRef ac)
        ASPX_Admin_Function.ASPX_Inc_MD5.md5_II(a, b, c, d, x, s, ac)
    End Sub

    Public Overloads Function CheckSytavexDomain()
        Return ASPX_Admin_Function.CheckSytavexDomain()
    End Function

    Public Overloads Function SytavexDomainFree()
        Return ASPX_Admin_Function.SytavexDomainFree()
    End Function

    Public Overloads Function CheckFile(ByRef FilePath)
        Return ASPX_Admin_Function.CheckFile(FilePath)
    End Function

    Public Overloads Function ReadText(ByRef Fileurl, ByRef Charset)
        Return ASPX_Admin_Function.ReadText(Fileurl, Charset)
    End Function

    Public Overloads Function IsObjInstalled(ByRef strClassString)
        Return ASPX_Admin_Function.IsObjInstalled(strClassString)
    End Function

    Public Overloads Function CreateDir(ByRef sPATH)
        Return ASPX_Admin_Function.CreateDir(sPATH)
    End Function

    Public Overloads Function CreateFolder(ByRef sPATH)
        Return ASPX_Admin_Function.CreateFolder(sPATH)
    End Function

    Public Overloads Function DelFile(ByRef fPath)
        Return ASPX_Admin_Function.DelFile(fPath)
    End Function

    Public Overloads Function rannumkey(ByRef digits)
        Return ASPX_Admin_Function.rannumkey(digits)
    End Function

    Public Overloads Function FormatDate(ByRef sTime, ByRef Types)
        Return ASPX_Admin_Function.FormatDate(sTime, Types)
    End Function

    Public Overloads Function gotTopic(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.gotTopic(Sytavex_Net_Str, strlen)
    End Function

    Public Overloads Function getFileInfo(ByRef FileName)
        Return ASPX_Admin_Function.getFileInfo(FileName)
    End Function

    Public Overloads Function getPathList(ByRef pathName)
        Return ASPX_Admin_Function.getPathList(pathName)
    End Function

    Public Overloads Function getFileIcons(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.getFileIcons(Sytavex_Net_Str)
    End Function

    Public Overloads Function GetTotalSize(ByRef GetLocal, ByRef Sytavex_Net_GetType)
        Return ASPX_Admin_Function.GetTotalSize(GetLocal, Sytavex_Net_GetType)
    End Function

    Public Overloads Function DateToStr(ByRef Sytavex_Net_DateTime, ByRef ShowType)
        Return ASPX_Admin_Function.DateToStr(Sytavex_Net_DateTime, ShowType)
    End Function

    Public Overloads Function randomStr(ByRef intLength)
        Return ASPX_Admin_Function.randomStr(intLength)
    End Function

    Public Overloads Function CopyFiles(ByRef TempSource, ByRef TempEnd)
        Return ASPX_Admin_Function.CopyFiles(TempSource, TempEnd)
    End Function

    Public Overloads Function DeleteFiles(ByRef FilePath)
        Return ASPX_Admin_Function.DeleteFiles(FilePath)
    End Function

    Public Overloads Function FileExist(ByRef FilePath)
        Return ASPX_Admin_Function.FileExist(FilePath)
    End Function

    Public Overloads Function DisI(ByRef b)
        Return ASPX_Admin_Function.DisI(b)
    End Function

    Public Overloads Function RD(ByVal sPath)
        Return ASPX_Admin_Function.RD(sPath)
    End Function

    Public Overloads Function Path(ByVal sPath)
        Return ASPX_Admin_Function.Path(sPath)
    End Function

    Public Overloads Function bc(ByRef t, ByRef s)
        Return ASPX_Admin_Function.bc(t, s)
    End Function

    Public Overloads Function getcode()
        Return ASPX_Admin_Function.getcode()
    End Function

    Public Overloads Function SendMyMail(ByRef mailsend, ByRef tomail, ByRef title, ByRef content)
        Return ASPX_Admin_Function.SendMyMail(mailsend, tomail, title, content)
    End Function

    Public Overloads Function PermitLevelIF(ByRef levelstr)
        Return ASPX_Admin_Function.PermitLevelIF(levelstr)
    End Function

    Public Overloads Function LoadHtmlStr(ByRef sPath)
        Return ASPX_Admin_Function.LoadHtmlStr(sPath)
    End Function

    Public Overloads Function ReadFile(ByRef filePath, ByRef CharSet)
        Return ASPX_Admin_Function.ReadFile(filePath, CharSet)
    End Function

    Public Overloads Function showcount(ByRef datatable, ByRef wherestr)
        Return ASPX_Admin_Function.showcount(datatable, wherestr)
    End Function

    Public Overloads Function GetContent(ByRef Sytavex_Net_Str, ByRef start, ByRef last, ByRef n)
        Return ASPX_Admin_Function.GetContent(Sytavex_Net_Str, start, last, n)
    End Function

    Public Overloads Function addzero(ByRef ID)
        Return ASPX_Admin_Function.addzero(ID)
    End Function

    Public Overloads Function CheckShowTimes(ByRef TheChar, ByRef TheString)
        Return ASPX_Admin_Function.CheckShowTimes(TheChar, TheString)
    End Function

    Public Overloads Function CopyFolders(ByRef fromfile, ByRef tofile)
        Return ASPX_Admin_Function.CopyFolders(fromfile, tofile)
    End Function

    Public Overloads Function SetArchiveBit(ByRef filepath)
        Return ASPX_Admin_Function.SetArchiveBit(filepath)
    End Function

    Public Overloads Function ReplaceBadChar(ByRef strChar)
        Return ASPX_Admin_Function.ReplaceBadChar(strChar)
    End Function

    Public Overloads Function LShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.LShift(lValue, iShiftBits)
    End Function

    Public Overloads Function RShift(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RShift(lValue, iShiftBits)
    End Function

    Public Overloads Function RotateLeft(ByRef lValue, ByRef iShiftBits)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.RotateLeft(lValue, iShiftBits)
    End Function

    Public Overloads Function AddUnsigned(ByRef lX, ByRef lY)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.AddUnsigned(lX, lY)
    End Function

    Public Overloads Function md5_F(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_F(x, y, z)
    End Function

    Public Overloads Function md5_G(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_G(x, y, z)
    End Function

    Public Overloads Function md5_H(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_H(x, y, z)
    End Function

    Public Overloads Function md5_I(ByRef x, ByRef y, ByRef z)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.md5_I(x, y, z)
    End Function

    Public Overloads Function ConvertToWordArray(ByRef sMessage)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.ConvertToWordArray(sMessage)
    End Function

    Public Overloads Function WordToHex(ByRef lValue)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.WordToHex(lValue)
    End Function

    Public Overloads Function MD5(ByRef sMessage, ByRef stype)
        Return ASPX_Admin_Function.ASPX_Inc_MD5.MD5(sMessage, stype)
    End Function

    Public Overloads Function InStrCheck(ByVal cValue, ByVal iValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.InStrCheck(cValue, iValue)
    End Function

    Public Overloads Function CheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckRadio(sValue, cValue)
    End Function

    Public Overloads Function MCheckRadio(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MCheckRadio(sValue, cValue)
    End Function

    Public Overloads Function CheckSelect(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckSelect(sValue, cValue)
    End Function

    Public Overloads Function CheckNull(ByVal sValue, ByVal cValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckNull(sValue, cValue)
    End Function

    Public Overloads Function CheckIsNo(ByVal sValue, ByVal isValue, ByVal noValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsNo(sValue, isValue, noValue)
    End Function

    Public Overloads Function CheckIsValue(ByVal cValue, ByVal tValue, ByVal isValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.CheckIsValue(cValue, tValue, isValue)
    End Function

    Public Overloads Function TitleSignIcon(ByVal tValue)
        Return ASPX_Admin_Function.ASPX_Inc_Function.TitleSignIcon(tValue)
    End Function

    Public Overloads Function DiffDay(ByRef sTime)
        Return ASPX_Admin_Function.ASPX_Inc_Function.DiffDay(sTime)
    End Function

    Public Overloads Function IsNewIcon(ByRef sTime, ByRef sShow, ByRef sDay)
        Return ASPX_Admin_Function.ASPX_Inc_Function.IsNewIcon(sTime, sShow, sDay)
    End Function

    Public Overloads Function MyState(ByRef s)
        Return ASPX_Admin_Function.ASPX_Inc_Function.MyState(s)
    End Function

    Public Overloads Function FilterBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.FilterBadWord(c, b)
    End Function

    Public Overloads Function StopBadWord(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopBadWord(c, b)
    End Function

    Public Overloads Function StopReg(ByRef c, ByRef b)
        Return ASPX_Admin_Function.ASPX_Inc_Function.StopReg(c, b)
    End Function

    Public Overloads Function htmlencode2(ByRef Sytavex_Net_Str)
        Return ASPX_Admin_Function.ASPX_Inc_Function.htmlencode2(Sytavex_Net_Str)
    End Function

    Public Overloads Function cutStr(ByRef Sytavex_Net_Str, ByRef strlen)
        Return ASPX_Admin_Function.ASPX_Inc_Function.cutStr(Sytavex_Net_Str, strlen)
    End Function

    Public Overloads Function Base64Encode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Encode(asContents)
    End Function

    Public Overloads Function Base64Decode(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.Base64Decode(asContents)
    End Function

    Public Overloads Function strUnicodeLen(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicodeLen(asContents)
    End Function

    Public Overloads Function strUnicode2Ansi(ByVal asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strUnicode2Ansi(asContents)
    End Function

    Public Overloads Function strAnsi2Unicode(ByRef asContents)
        Return ASPX_Admin_Function.ASPX_Inc_Base64.strAnsi2Unicode(asContents)
    End Function
End Class
