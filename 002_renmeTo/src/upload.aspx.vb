Imports System.Web
Imports System.Web.UI

Partial Class upload_aspx
    Inherits System.Web.UI.Page

    '=================================================
    '函数名：InitUpload
    '作  用：读取样式配置，初始化上传参数
    '参  数：无
    '返回值：True - 成功
    '        False - 错误
    '=================================================
    Private Function InitUpload() As Boolean
        Dim aStyle, bFound
        Dim oConfig As myConfig
        Dim i
        Dim sParams, sParamList, aParam
        Dim vSize, vOption43, vOption78, vCusParam, vBaseUrl, vUploadDir, vCusDir, vContentPath, vOption22

        ' The result starts as False, so each early Exit Function reports failure; only reaching
        ' the last statement returns True.
        InitUpload = False

        ' Every query value is trimmed, and the type is also upper-cased, so the later Select Case
        ' on sType does not depend on the caller's letter case.
        sType = UCase(Trim(Request.QueryString(TextStore.GetText(4452))))
        sStyleName = Trim(Request.QueryString(TextStore.GetText(4464)))
        sCusDir = Trim(Request.QueryString(TextStore.GetText(4478)))
        sMode = Trim(Request.QueryString(TextStore.GetText(4494)))
        sCheckName = Trim(Request.QueryString(TextStore.GetText(4510)))
        sParams = Trim(Request.QueryString(TextStore.GetText(4520)))
        sParamList = Trim(Request.QueryString(TextStore.GetText(4532)))
        sFilter = Trim(Request.QueryString(TextStore.GetText(4550)))
        sQueryExtra = Trim(Request.QueryString(TextStore.GetText(4572)))

        ' An empty filter skips this check; a non-empty filter that HasBadChars rejects makes
        ' OutScript run and ends the call with False before any style is read.
        If sFilter <> "" Then
            If HasBadChars(sFilter, TextStore.GetText(4594)) Then
                OutScript(TextStore.GetText(4628))
                Exit Function
            End If
        End If

        '读取样式配置
        oConfig = New myConfig()
        ' StyleStore.StyleList is shared state and is refilled from configuration on each call.
        StyleStore.StyleList = oConfig.GetValue(TextStore.GetText(4650))
        oConfig = Nothing

        bFound = False
        ' The loop starts at index 1, so entry 0 of the list is never matched. Each entry is split
        ' into fields whose first field is compared with the requested style name, ignoring case.
        ' On a match, aStyle keeps that entry's fields, and the code below changes them in place.
        For i = 1 To UBound(StyleStore.StyleList)
            aStyle = Split(StyleStore.StyleList(i), TextStore.GetText(4664))
            If LCase(sStyleName) = LCase(aStyle(0)) Then
                bFound = True
                Exit For
            End If
        Next

        ' If no entry matched, OutScript runs and the function returns False.
        If bFound = False Then
            OutScript(TextStore.GetText(4688))
            Exit Function
        End If

        ' Field 61 gates caller overrides: unless it equals the expected text, the custom
        ' directory taken from the query is discarded.
        If aStyle(61) <> TextStore.GetText(4746) Then
            sCusDir = ""
        End If

        '读取提交的参数
        If (aStyle(61) = TextStore.GetText(4752)) And ((sParams <> "") Or (IsParamAllowed(sParamList, aStyle(70)) = True)) Then
            ' Named values in sParams take priority. When sParams is empty, the branch was only
            ' entered because IsParamAllowed accepted sParamList against field 70.
            If sParams <> "" Then
                vSize = GetParamValue(sParams, TextStore.GetText(4758))
                vOption43 = GetParamValue(sParams, TextStore.GetText(4778))
                vOption78 = GetParamValue(sParams, TextStore.GetText(4802))
                vCusParam = GetParamValue(sParams, TextStore.GetText(4824))
                vBaseUrl = GetParamValue(sParams, TextStore.GetText(4846))
                vUploadDir = GetParamValue(sParams, TextStore.GetText(4866))
                vCusDir = GetParamValue(sParams, TextStore.GetText(4890))
                vContentPath = GetParamValue(sParams, TextStore.GetText(4914))
                vOption22 = GetParamValue(sParams, TextStore.GetText(4934))
            Else
                ' In the positional form, element 0 is not used, and elements 1 to 9 map in a
                ' fixed order onto the same nine values read by name above.
                aParam = Split(sParamList, TextStore.GetText(4954))
                vSize = aParam(1)
                vOption43 = aParam(2)
                vOption78 = aParam(3)
                vCusParam = aParam(4)
                vBaseUrl = aParam(5)
                vUploadDir = aParam(6)
                vCusDir = aParam(7)
                vContentPath = aParam(8)
                vOption22 = aParam(9)
            End If

            ' One numeric size overwrites six size fields (11 to 15 and 45). That covers every
            ' branch of the type selection below, so a size of 500 makes nAllowSize 500 whatever
            ' sType is. A non-numeric size is cleared and the configured sizes stay.
            If IsNumeric(vSize) Then
                aStyle(11) = vSize
                aStyle(12) = vSize
                aStyle(13) = vSize
                aStyle(14) = vSize
                aStyle(15) = vSize
                aStyle(45) = vSize
            Else
                vSize = ""
            End If

            ' Only two fixed texts are accepted for option 43; anything else is cleared and the
            ' style's own value is kept.
            If (vOption43 = TextStore.GetText(4960)) Or (vOption43 = TextStore.GetText(4966)) Then
                aStyle(43) = vOption43
            Else
                vOption43 = ""
            End If

            If IsNumeric(vOption78) Then
                aStyle(78) = vOption78
            Else
                vOption78 = ""
            End If

            ' Empty override values leave the configured style fields unchanged.
            If vBaseUrl <> "" Then
                aStyle(19) = vBaseUrl
            End If
            If vUploadDir <> "" Then
                aStyle(3) = vUploadDir
            End If
            If vContentPath <> "" Then
                aStyle(23) = vContentPath
            End If
            If vOption22 <> "" Then
                aStyle(22) = vOption22
            End If

            ' In this branch the caller's values replace sCusDir and set sCusParam. Otherwise
            ' sCusParam is emptied, and sCusDir keeps its query value if field 61 allowed it.
            sCusDir = vCusDir
            sCusParam = vCusParam
        Else
            sCusParam = ""
        End If

        sBaseUrl = aStyle(19)
        nOption20 = aStyle(20)
        sOption71 = aStyle(71)
        sUploadDir = aStyle(3)

        ' Unless the base mode equals this text, a prefix is added to the upload directory when
        ' its first character is not the expected one.
        If sBaseUrl <> TextStore.GetText(4972) Then
            If Left(sUploadDir, 1) <> TextStore.GetText(4978) Then
                sUploadDir = TextStore.GetText(4984) & sUploadDir
            End If
        End If

        Select Case sBaseUrl
            Case TextStore.GetText(4994), TextStore.GetText(5000)
                sContentPath = aStyle(23)
            Case TextStore.GetText(5006)
                sContentPath = ToRootPath(sUploadDir)
            Case TextStore.GetText(5012)
                sContentPath = ToDomainPath(ToRootPath(sUploadDir))
        End Select
        sSetContentPath = sContentPath

        ' Except in one base mode, the upload directory is placed under GetRootPath. It is then
        ' made to end with the given character.
        If sBaseUrl <> TextStore.GetText(5018) Then
            sUploadDir = GetRootPath() & sUploadDir
        End If
        If Right(sUploadDir, 1) <> TextStore.GetText(5024) Then
            sUploadDir = sUploadDir & TextStore.GetText(5030)
        End If

        '按上传类型取允许的扩展名和大小
        Select Case sType
            ' Each upload type reads its own pair of extension-list and size fields; an
            ' unrecognised type uses fields 8 and 13.
            Case TextStore.GetText(5036)
                sAllowExt = aStyle(10)
                nAllowSize = aStyle(15)
            Case TextStore.GetText(5052)
                sAllowExt = aStyle(6)
                nAllowSize = aStyle(11)
            Case TextStore.GetText(5064)
                sAllowExt = aStyle(9)
                nAllowSize = aStyle(14)
            Case TextStore.GetText(5078)
                sAllowExt = aStyle(7)
                nAllowSize = aStyle(12)
            Case TextStore.GetText(5092)
                sAllowExt = aStyle(44)
                nAllowSize = aStyle(45)
            Case Else
                sAllowExt = aStyle(8)
                nAllowSize = aStyle(13)
        End Select

        ' The remaining style fields are copied into page-level fields, which outlive this call.
        nOption29 = aStyle(29)
        nOption69 = aStyle(69)
        nOption77 = aStyle(77)
        nOption30 = aStyle(30)
        nOption31 = aStyle(31)
        nOption32 = aStyle(32)
        sOption33 = aStyle(33)
        sOption34 = aStyle(34)
        nOption35 = aStyle(35)
        sOption36 = aStyle(36)
        sOption37 = aStyle(37)
        nOption38 = aStyle(38)
        sOption39 = aStyle(39)
        nOption40 = aStyle(40)
        sOption41 = aStyle(41)
        nOption42 = aStyle(42)
        nOption46 = aStyle(46)
        nOption47 = aStyle(47)
        nOption48 = aStyle(48)
        nOption49 = aStyle(49)
        nOption50 = aStyle(50)
        nOption51 = aStyle(51)
        nOption52 = aStyle(52)
        nOption53 = aStyle(53)
        nOption54 = aStyle(54)
        nOption55 = aStyle(55)
        nOption56 = aStyle(56)
        nOption57 = aStyle(57)
        nOption58 = aStyle(58)
        nOption59 = aStyle(59)
        nOption60 = aStyle(60)
        sOption78 = aStyle(78)
        sOption79 = aStyle(79)

        ' A value of 2 here (and in option 52 below) means the request decides: a matching sMode
        ' gives 1, anything else gives 0.
        If nOption32 = 2 Then
            If sMode = TextStore.GetText(5106) Then
                nOption32 = 1
            Else
                nOption32 = 0
            End If
        End If

        If nOption52 = 2 Then
            If sMode = TextStore.GetText(5112) Then
                nOption52 = 1
            Else
                nOption52 = 0
            End If
        End If

        ' A check name that fails IsValidName is cleared without failing the initialisation.
        If Not IsValidName(sCheckName) Then
            sCheckName = ""
        End If

        '检查自定义目录
        If sCusDir <> "" Then
            ' One character is first replaced with another. The directory is then emptied if it
            ' starts with either of two texts, ends with one, or contains any of four substrings.
            ' Rejection still lets the function return True.
            sCusDir = Replace(sCusDir, TextStore.GetText(5118), TextStore.GetText(5124))
            If (Left(sCusDir, 1) = TextStore.GetText(5130)) Or (Left(sCusDir, 1) = TextStore.GetText(5136)) Or (Right(sCusDir, 1) = TextStore.GetText(5142)) Or (InStr(sCusDir, TextStore.GetText(5148)) > 0) Or (InStr(sCusDir, TextStore.GetText(5156)) > 0) Or (InStr(sCusDir, TextStore.GetText(5164)) > 0) Or (InStr(sCusDir, TextStore.GetText(5172)) > 0) Then
                sCusDir = ""
            Else
                ' An accepted directory is given a trailing separator text if it lacks one.
                If Right(sCusDir, 1) <> TextStore.GetText(5180) Then
                    sCusDir = sCusDir & TextStore.GetText(5186)
                End If
            End If
        End If

        InitUpload = True
    End Function

End Class
