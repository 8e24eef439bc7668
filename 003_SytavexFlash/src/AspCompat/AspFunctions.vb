' Helpers that let ported classic ASP code run on ASP.NET: request and response wrappers,
' conversions for loosely typed values, date-part extraction, percent-style escaping, a factory
' for COM objects, and sentinel classes for comparisons against Empty, Null and Now. Every request
' or response helper reads HttpContext.Current, so it works only on a thread that is serving a
' request. The conversion and date helpers choose a branch by comparing the VarType name of their
' argument with fixed text, then convert, parse or pass the value through. Apart from Options, no
' state is kept between calls.
Imports Sytavex.Flash
Imports System.Web
Imports System.Text
Imports ADODB
Imports MSXML2
Imports Scripting

Namespace Global.AspCompat
    Module AspFunctions
        ''' <summary>
        ''' A module field is shared, so one value is seen by every request in the application
        ''' domain.
        ''' </summary>
        Public Options As Object

#Region "封装函数"

        ''' <summary>
        ''' Writes through BinaryWrite in both branches, so the text branch adds no HTML encoding or
        ''' extra characters.
        ''' </summary>
        Sub Response_Write(ByVal a)
            Dim bData() As Byte
            ' Clear discards only output that is buffered and not yet flushed. Each call ends with
            ' Flush, so output from earlier calls has already been sent and is not removed.
            HttpContext.Current.Response.Clear()
            If IsArray(a) Then
                ' The array is handed to BinaryWrite, which takes a Byte array.
                HttpContext.Current.Response.BinaryWrite(a)
            Else
                ' The text is encoded with the current ANSI code page:
                ' "AB" is sent as bytes 65 and 66.
                bData = Encoding.Default.GetBytes(a.ToString())
                HttpContext.Current.Response.BinaryWrite(bData)
            End If
            ' Flushing sends the bytes at once, and also sends the response headers if they have
            ' not gone out yet.
            HttpContext.Current.Response.Flush()
        End Sub

        Sub Response_Redirect(ByVal a)
            If Left(CStr(a), 1) = "" Then
                a = HttpContext.Current.Request.Path & a
            End If
            ' The one-argument Response.Redirect ends the response, so code after a call to this
            ' helper does not run.
            HttpContext.Current.Response.Redirect(CStr(a))
        End Sub

        Function SplitToObjects(ByVal a, Optional ByVal b = "", Optional ByVal c = -1, Optional ByVal d = 0)
            Dim obj() As Object, n As Long, list
            If a = "" Then
                list = New Object() {}
                SplitToObjects = list
            Else
                ' A count of -1 means no limit on the pieces, and compare mode 0 is binary, so
                ' delimiter matching is case-sensitive.
                list = Split(a, b, c, d)
                ' Split returns a String array, so its elements are copied into an Object array.
                ' Element i of the result equals element i of the split.
                ReDim obj(UBound(list))
                For n = 0 To UBound(list)
                    obj(n) = list(n)
                Next
                SplitToObjects = obj
            End If
        End Function

#End Region

#Region "通用函数"

        ''' <summary>
        ''' The result depends only on the VarType name; the value itself is never inspected.
        ''' </summary>
        Function IsEmpty(ByVal value)
            If VarType(value).ToString() = "" Then
                IsEmpty = True
            Else
                IsEmpty = False
            End If
        End Function

        ''' <summary>
        ''' Gives one of three results: Nothing, the value unchanged, or its CStr text. A null
        ''' reference yields Nothing because of the Is Nothing test.
        ''' </summary>
        Function CStrA(ByVal value)
            If VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or value Is Nothing Then
                CStrA = Nothing
            ElseIf VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Then
                CStrA = value
            Else
                CStrA = CStr(value)
            End If
        End Function

        ''' <summary>
        ''' Works like CStrA but always returns text. CStr follows the current culture, so 1.5 can
        ''' become "1,5" on some servers.
        ''' </summary>
        Function ToStr(ByVal value)
            If VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or value Is Nothing Then
                ToStr = ""
            ElseIf VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Or VarType(value).ToString() = "" Then
                ToStr = value.ToString()
            Else
                ToStr = CStr(value)
            End If
        End Function

        ''' <summary>
        ''' Nothing is converted here. Text that passes IsNumeric is returned as the same String
        ''' ("12" stays "12"), so the result's type follows the input.
        ''' </summary>
        Function GetNumericValue(ByVal objValue)
            If VarType(objValue).ToString() = "" Or VarType(objValue).ToString() = "" Then
                GetNumericValue = 0
            ElseIf VarType(objValue).ToString() = "" Then
                If IsNumeric(objValue) Then
                    GetNumericValue = objValue
                Else
                    GetNumericValue = 0
                End If
            Else
                GetNumericValue = objValue
            End If
        End Function

        ''' <summary>
        ''' Uses the same logic as GetNumericValue; every branch that does not return 0 returns
        ''' objValue itself rather than a Double.
        ''' </summary>
        Function GetDoubleValue(ByVal objValue)
            If VarType(objValue).ToString() = "" Or VarType(objValue).ToString() = "" Then
                GetDoubleValue = 0
            ElseIf VarType(objValue).ToString() = "" Then
                If IsNumeric(objValue) Then
                    GetDoubleValue = objValue
                Else
                    GetDoubleValue = 0
                End If
            Else
                GetDoubleValue = objValue
            End If
        End Function

        ''' <summary>
        ''' Returns True only when the VarType test passes and the value is not a null reference.
        ''' Every other input gives False.
        ''' </summary>
        Function GetBoolValue(ByVal objValue) As Boolean
            If VarType(objValue).ToString() = "" Then
                If objValue Is Nothing Then
                    GetBoolValue = False
                Else
                    GetBoolValue = True
                End If
            Else
                GetBoolValue = False
            End If
        End Function

#End Region

#Region " cookie   "

        Function Request_Cookies()
            Return HttpContext.Current.Request.Cookies
        End Function

        ''' <summary>
        ''' Reads one subkey of a multi-value cookie. For the value "id=5&amp;lang=en", key "lang"
        ''' gives "en", and a missing key gives Nothing.
        ''' </summary>
        Function GetCookie(ByVal strCookie, ByVal strKey) As String
            If HttpContext.Current.Request.Cookies(strCookie) Is Nothing Then
                GetCookie = ""
            Else
                GetCookie = HttpContext.Current.Request.Cookies(strCookie).Values(strKey)
            End If
        End Function

        ''' <summary>
        ''' Returns the whole raw value, subkeys included, such as "id=5&amp;lang=en". A missing
        ''' cookie leaves the result at its first assignment.
        ''' </summary>
        Function GetCookie(ByVal strCookie) As String
            GetCookie = ""
            If Not (HttpContext.Current.Request.Cookies(strCookie) Is Nothing) Then
                GetCookie = HttpContext.Current.Request.Cookies(strCookie).Value
            End If
        End Function

#End Region

        ''' <summary>
        ''' b is a zero-based index among repeated entries with the same name. For "x=1&amp;x=2",
        ''' GetValues("x") is {"1","2"}, so b=1 gives "2".
        ''' </summary>
        Function RequestValue(ByVal a, ByVal b) As String
            If HttpContext.Current.Request.Form(a) <> "" Then
                RequestValue = HttpContext.Current.Request.Form.GetValues(a)(b)
            Else
                RequestValue = HttpContext.Current.Request.QueryString.GetValues(a)(b)
            End If
        End Function

        ''' <summary>
        ''' VB Rnd semantics apply. A positive argument gives the next number in the sequence, zero
        ''' repeats the last one, and a negative one reseeds so the same value comes back each time.
        ''' A Date counts as its OLE Automation serial.
        ''' </summary>
        Function RandomNumeric(Optional ByVal number = 1) As Double
            If VarType(number) = VariantType.Date Then
                RandomNumeric = Rnd(CSng(number.ToOADate()))
            Else
                RandomNumeric = Rnd(CSng(number))
            End If
        End Function

#Region " Date "

        ''' <summary>
        ''' This function and the five that follow share one shape. One branch reads the part
        ''' late-bound from the value, one treats a numeric value as an OA serial day count, one
        ''' parses text with the current culture, and any other value is read late-bound.
        ''' </summary>
        Function getVarcharDateNum(ByVal T) As Integer '日
            Dim CurentPeriod As Date
            If VarType(T).ToString() = "" Then
                getVarcharDateNum = CInt(T.Day)
            ElseIf VarType(T).ToString() = "" Or VarType(T).ToString() = "" Or VarType(T).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(T))
                getVarcharDateNum = CurentPeriod.Day
            ElseIf VarType(T).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(T))
                getVarcharDateNum = CurentPeriod.Day
            Else
                getVarcharDateNum = CInt(T.Day)
            End If
        End Function

        Function getVarcharDateNMNum(ByVal S) As Integer '月
            Dim CurentPeriod As Date
            If VarType(S).ToString() = "" Then
                getVarcharDateNMNum = CInt(S.Month)
            ElseIf VarType(S).ToString() = "" Or VarType(S).ToString() = "" Or VarType(S).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(S))
                getVarcharDateNMNum = CurentPeriod.Month
            ElseIf VarType(S).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(S))
                getVarcharDateNMNum = CurentPeriod.Month
            Else
                getVarcharDateNMNum = CInt(S.Month)
            End If
        End Function

        Function getVarcharDateNSNum(ByVal T) As Integer '年
            Dim CurentPeriod As Date
            If VarType(T).ToString() = "" Then
                getVarcharDateNSNum = CInt(T.Year)
            ElseIf VarType(T).ToString() = "" Or VarType(T).ToString() = "" Or VarType(T).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(T))
                getVarcharDateNSNum = CurentPeriod.Year
            ElseIf VarType(T).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(T))
                getVarcharDateNSNum = CurentPeriod.Year
            Else
                getVarcharDateNSNum = CInt(T.Year)
            End If
        End Function

        ''' <summary>
        ''' Returns the hour. In the serial branch the fraction is the time of day, so 2.25 is 6:00
        ''' and gives 6.
        ''' </summary>
        Function getVarcharDateSFNum(ByVal U) As Integer
            Dim CurentPeriod As Date
            If VarType(U).ToString() = "" Then
                getVarcharDateSFNum = CInt(U.Hour)
            ElseIf VarType(U).ToString() = "" Or VarType(U).ToString() = "" Or VarType(U).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(U))
                getVarcharDateSFNum = CurentPeriod.Hour
            ElseIf VarType(U).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(U))
                getVarcharDateSFNum = CurentPeriod.Hour
            Else
                getVarcharDateSFNum = CInt(U.Hour)
            End If
        End Function

        ''' <summary>
        ''' Returns the minute. In the serial branch 0.5 plus 1/48 of a day is 12:30, which gives
        ''' 30.
        ''' </summary>
        Function getVarcharDateMiNum(ByVal varDate) As Integer
            Dim CurentPeriod As Date
            If VarType(varDate).ToString() = "" Then
                getVarcharDateMiNum = CInt(varDate.Minute)
            ElseIf VarType(varDate).ToString() = "" Or VarType(varDate).ToString() = "" Or VarType(varDate).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(varDate))
                getVarcharDateMiNum = CurentPeriod.Minute
            ElseIf VarType(varDate).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(varDate))
                getVarcharDateMiNum = CurentPeriod.Minute
            Else
                getVarcharDateMiNum = CInt(varDate.Minute)
            End If
        End Function

        ''' <summary>
        ''' Returns the second, even though it sits beside the minute function. FromOADate rounds to
        ''' the millisecond before the part is read.
        ''' </summary>
        Function getVarcharDateFZNum(ByVal varDate) As Integer
            Dim CurentPeriod As Date
            If VarType(varDate).ToString() = "" Then
                getVarcharDateFZNum = CInt(varDate.Second)
            ElseIf VarType(varDate).ToString() = "" Or VarType(varDate).ToString() = "" Or VarType(varDate).ToString() = "" Then
                CurentPeriod = Date.FromOADate(CDbl(varDate))
                getVarcharDateFZNum = CurentPeriod.Second
            ElseIf VarType(varDate).ToString() = "" Then
                CurentPeriod = Date.Parse(CStr(varDate))
                getVarcharDateFZNum = CurentPeriod.Second
            Else
                getVarcharDateFZNum = CInt(varDate.Second)
            End If
        End Function

#End Region

        ''' <summary>
        ''' With no argument, returns the whole ServerVariables collection instead of a string. A
        ''' name that is not present yields a fixed string rather than Nothing.
        ''' </summary>
        Function Request_ServerVariables(Optional ByVal a As String = "")
            If a = "" Then
                Request_ServerVariables = HttpContext.Current.Request.ServerVariables
            ElseIf HttpContext.Current.Request.ServerVariables(a) Is Nothing Then
                Request_ServerVariables = ""
            Else
                Request_ServerVariables = HttpContext.Current.Request.ServerVariables(a).ToString()
            End If
        End Function

#Region "字符串函数"

        ''' <summary>
        ''' Escapes text in the style of JavaScript escape(). Letters and digits pass through, code
        ''' points below 256 become %XX, and the rest become %uXXXX. Hex gives upper-case digits.
        ''' </summary>
        Function getWord(ByVal w) As String
            Dim i As Integer
            Dim c As Char
            Dim s As String
            Dim sb As StringBuilder
            If VarType(w).ToString() = "" Then
                s = CStr(w)
            ElseIf w Is Nothing Then
                Return ""
            Else
                s = w.ToString()
            End If
            sb = New StringBuilder()
            For i = 0 To s.Length - 1
                c = s(i)
                ' These Char tests are Unicode-aware, so letters such as "é" or CJK-free accented
                ' capitals also pass through unescaped. A character like "中" is neither lower- nor
                ' upper-case, so it is escaped.
                If Char.IsDigit(c) Or Char.IsLower(c) Or Char.IsUpper(c) Then
                    sb.Append(c)
                Else
                    If 256 > AscW(c) Then
                        sb.Append("%")
                        ' Pads to two digits: a tab (9) gives "%09", a space gives "%20", and "§"
                        ' (167) gives "%A7".
                        If 16 > AscW(c) Then
                            sb.Append("0")
                        End If
                        sb.Append(Hex(AscW(c)))
                    Else
                        sb.Append("%u")
                        ' Code points from 256 to 4095 have three hex digits, so one zero makes
                        ' four: 768 gives "%u0300".
                        If 4096 > AscW(c) Then
                            sb.Append("0")
                        End If
                        sb.Append(Hex(AscW(c)))
                    End If
                End If
            Next
            Return sb.ToString()
        End Function

        ''' <summary>
        ''' Parses the entire stream from its current position and returns the document
        ''' re-serialized as a single string. Malformed XML makes Load throw an XmlException.
        ''' </summary>
        Function setReadType(ByRef strhttp As System.IO.Stream) As String
            Dim outerXml As String
            Dim xml As System.Xml.XmlDocument
            xml = New System.Xml.XmlDocument()
            ' With no resolver, external DTDs and entities that the document references are not
            ' fetched.
            xml.XmlResolver = Nothing
            xml.Load(strhttp)   '载入xml文件
            outerXml = xml.OuterXml
            xml = Nothing
            setReadType = outerXml  '把整个xml文件传过来
        End Function

#End Region

        ''' <summary>
        ''' Depending on the VarType branch, returns the late-bound Length, the array's element
        ''' count (UBound+1), 0, or the length of the CStr text.
        ''' </summary>
        Function GetLength(ByVal a) As Integer
            If VarType(a).ToString() = "" Then
                GetLength = a.Length
            ElseIf VarType(a).ToString() = "" Then
                GetLength = UBound(a) + 1
            ElseIf a Is Nothing Or VarType(a).ToString() = "" Then
                GetLength = 0
            Else
                ' Numbers are measured as text: 12345 gives 5 and 3.5 gives 3.
                GetLength = CStr(a).Length
            End If
        End Function

        ''' <summary>
        ''' CInt rounds halves to even, so 2.5 gives 2 and 3.5 gives 4. Text that is not numeric
        ''' makes it throw InvalidCastException.
        ''' </summary>
        Function GetIntValue(ByVal objValue) As Integer
            If objValue Is Nothing Then
                GetIntValue = 0
            Else
                ' CInt converts numbers and numeric text alike: "42" and 42 both give 42.
                GetIntValue = CInt(objValue)
            End If
        End Function

        ''' <summary>
        ''' Val reads the leading numeric part and skips spaces, so "-12abc" gives 12 and " 1 2"
        ''' gives 12. The result is a Double.
        ''' </summary>
        Function AbsVal(ByVal a)
            Return Math.Abs(Val(a))
        End Function

        ''' <summary>
        ''' Accepts the date before the number. a must really be a String, or DirectCast throws; for
        ''' example, "d" with a date and 3 adds three days.
        ''' </summary>
        Function DateAdd(ByVal a As Object, ByVal b As Date, ByVal c As Object) As Date
            Return DateAndTime.DateAdd(DirectCast(a, String), CDbl(c), b)
        End Function

        ''' <summary>
        ''' Accepts the number before the date; c is converted to a Date late-bound. Together the
        ''' two overloads allow either argument order.
        ''' </summary>
        Function DateAdd(ByVal a As Object, ByVal b As Double, ByVal c As Object) As Date
            Return DateAndTime.DateAdd(DirectCast(a, String), b, c)
        End Function

        Function CreateObject(ByVal progID) As Object
            ' Listed ProgIDs are built directly from the interop classes. Any other goes to VB's
            ' CreateObject, which finds the class whose ProgId or full name fits.
            Select Case progID
                Case "ADODB.Connection"
                    CreateObject = New ConnectionClass
                Case "ADODB.RecordSet"
                    CreateObject = New RecordsetClass
                Case "Scripting.FileSystemObject"
                    CreateObject = New FileSystemObjectClass
                Case "MSXML2.FreeThreadedDOMDocument.3.0"
                    CreateObject = New FreeThreadedDOMDocument30Class
                Case "MSXML2.XSLTemplate"
                    CreateObject = New XSLTemplate30Class
                Case "MSXML2.DOMDocument"
                    CreateObject = New DOMDocumentClass
                Case "MSXML2.FreeThreadedDOMDocument"
                    CreateObject = New FreeThreadedDOMDocumentClass
                Case "Scripting.Dictionary"
                    CreateObject = New DictionaryClass
                Case ""
                    ' Returns the HttpBrowserCapabilities of the current request rather than a new
                    ' object.
                    CreateObject = HttpContext.Current.Request.Browser
                Case "ADOX.Catalog"
                    ' Fully qualified because ADOX is not among the imports.
                    CreateObject = New ADOX.CatalogClass
                Case "MSXML2.ServerXMLHTTP"
                    CreateObject = New ServerXMLHTTPClass
                Case ""
                    CreateObject = New ServerXMLHTTPClass
                Case "Msxml2.ServerXMLHTTP.3.0"
                    CreateObject = New ServerXMLHTTP30Class
                Case Else
                    CreateObject = Interaction.CreateObject(progID)
            End Select
        End Function

        ''' <summary>
        ''' Sentinel for comparisons such as x = Empty. Only Object-on-the-left forms are declared,
        ''' so the sentinel must be the right operand. The operators ignore b and examine only a.
        ''' </summary>
        Public Class EmptyValue
            Public Shared ReadOnly Instance As Object = New EmptyValue()

            Public Shared Operator =(ByVal a As Object, ByVal b As EmptyValue) As Boolean
                Return IsEmptyValue(a)
            End Operator

            Public Shared Operator <>(ByVal a As Object, ByVal b As EmptyValue) As Boolean
                Return Not IsEmptyValue(a)
            End Operator

            ''' <summary>
            ''' Checks each VarType-name branch in turn and compares a with its type's zero value:
            ''' "", 0 or Nothing. A value that matches no branch is not empty.
            ''' </summary>
            Private Shared Function IsEmptyValue(ByVal a) As Boolean
                If VarType(a).ToString() = "" Then
                    Return True
                ElseIf VarType(a).ToString() = "" Then
                    Return a = ""
                ElseIf VarType(a).ToString() = "" Or VarType(a).ToString() = "" Or VarType(a).ToString() = "" Then
                    Return a = 0
                ElseIf VarType(a).ToString() = "" Then
                    Return a Is Nothing
                End If
                Return False
            End Function
        End Class

        Public Class NowOffset
            Public Shared ReadOnly Instance As Object = New NowOffset()

            ''' <summary>
            ''' Now + n and n + Now move the current time by n days, fractions included, so 0.5 is
            ''' twelve hours later; a date n counts as its serial day number. Only Now - n exists for
            ''' subtraction. The time is read at each evaluation; Instance holds none.
            ''' </summary>
            Public Shared Operator +(ByVal a As NowOffset, ByVal b As Object) As Date
                Return Now.AddDays(If(TypeOf b Is Date, CDate(b).ToOADate(), CDbl(b)))
            End Operator

            Public Shared Operator +(ByVal a As Object, ByVal b As NowOffset) As Date
                Return Now.AddDays(If(TypeOf a Is Date, CDate(a).ToOADate(), CDbl(a)))
            End Operator

            Public Shared Operator -(ByVal a As NowOffset, ByVal b As Object) As Date
                ' b is negated before conversion, so Now - 1.5 is thirty-six hours earlier. Unlike
                ' +, a Date operand is not turned into its serial first.
                Return Now.AddDays(CDbl(-b))
            End Operator
        End Class

        ''' <summary>
        ''' Sentinel for comparisons against Null. As with EmptyValue, the sentinel goes on the
        ''' right, and only the left operand is examined.
        ''' </summary>
        Public Class NullValue
            Public Shared ReadOnly Instance As Object = New NullValue()

            Public Shared Operator =(ByVal a As Object, ByVal b As NullValue) As Boolean
                If VarType(a).ToString() = "" Then
                    ' A string holding a single NUL character counts as null here too; LCase
                    ' leaves that character unchanged.
                    Return CBool(a = "" Or a = LCase(ChrW(0)))
                ElseIf VarType(a).ToString() = "" Then
                    Return True
                ElseIf a Is Nothing Then
                    Return True
                Else
                    Return False
                End If
            End Operator

            ''' <summary>
            ''' For every branch this returns the negation of the = operator, so x &lt;&gt; Null
            ''' always equals Not (x = Null).
            ''' </summary>
            Public Shared Operator <>(ByVal a As Object, ByVal b As NullValue) As Boolean
                If VarType(a).ToString() = "" Then
                    Return CBool(a <> "" And a <> LCase(ChrW(0)))
                ElseIf VarType(a).ToString() = "" Then
                    Return False
                ElseIf a Is Nothing Then
                    Return False
                Else
                    Return True
                End If
            End Operator
        End Class
    End Module
End Namespace
