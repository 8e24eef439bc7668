' Wraps the current ASP.NET request in module-level helpers: response writing and redirects,
' cookie, form, query-string and server-variable reads, Variant-style coercions, date-part
' extraction, hex escaping of text and object creation by name. Most public functions branch on
' the name of the argument's VariantType, compared case-sensitively with text returned by
' PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q for a numeric key. Many first call
' PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm with a key and take a fixed early result when
' it returns True. Request-bound members reach HttpContext.Current through GetContext and the
' small Friend wrappers below, and members whose names come from the lookup are called through
' late binding in GetMember and GetIndexed. The nested EmptyValue, NowOffset and NullValue classes
' each hold one shared Instance and operator functions that judge the other operand by its type.
Imports Sytavex.Web
Imports System.Collections.Specialized
Imports System.IO
Imports System.Text
Imports System.Web
Imports System.Xml
Imports Microsoft.VisualBasic.CompilerServices

Namespace Global.AspCompat
    Partial Module AspFunctions
        ''' <summary>
        ''' Module fields are Shared, so this single value is seen by every request and thread in
        ''' the application domain.
        ''' </summary>
        Public Options As Object

        ''' <summary>
        ''' Replaces whatever the response has buffered with a, then flushes it. Arrays go to
        ''' WriteBinary, which casts them to Byte(), so only byte arrays fit that branch; any other
        ''' value is turned into text with ToString, so a must not be Nothing. When Wir3A8vRSm(3336)
        ''' returns True the sub returns before Clear and leaves the response as it was.
        ''' </summary>
        Public Sub Response_Write(ByVal a As Object)
            Dim bytes() As Byte
            Dim isBinary As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3336) Then
                Exit Sub
            End If
            ' Clear drops output written earlier in the request, so the client receives only this
            ' argument, not the page text before it.
            ClearResponse(GetResponse(GetContext()))
            isBinary = IsArrayValue(GetValue(a))
            If isBinary Then
                WriteBinary(GetResponse(GetContext()), CType(a, Byte()))
            Else
                ' Text is encoded with the current ANSI code page.
                bytes = Encoding.Default.GetBytes(a.ToString())
                WriteBinary(GetResponse(GetContext()), bytes)
            End If
            ' Flush sends the buffered bytes at once; after it the response headers are already
            ' sent and can no longer be changed.
            FlushResponse(GetResponse(GetContext()))
        End Sub

        ''' <summary>
        ''' Redirects to the text of a. When its first character equals the text from key 1266824
        ''' under a case-sensitive comparison, the current request Path is put in front, so with
        ''' request Path P the target becomes P &amp; a; otherwise a is used as given.
        ''' </summary>
        Public Sub Response_Redirect(ByVal a As Object)
            Dim matches As Boolean
            ' LeftText takes one character, and Left gives an empty string for empty or Nothing
            ' input, so a short a never raises here.
            matches = CompareText(LeftText(ToText(a), 1), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266824), False) = 0
            If matches Then
                a = Concatenate(GetRequestPath(GetRequest(GetContext())), a)
            End If
            ' HttpResponse.Redirect(String) ends the response after setting the Location header,
            ' so code after this call in the same request does not run.
            RedirectTo(GetResponse(GetContext()), ToText(a))
        End Sub

        ''' <summary>
        ''' Splits the text of a on delimiter b and returns the pieces as an Object() array. c caps
        ''' the number of pieces, -1 meaning no limit, and d becomes a CompareMethod, 0 for Binary
        ''' and 1 for Text. Example: SplitToObjects("a,b,,c", ",") yields four items "a", "b", ""
        ''' and "c", with upper bound 3.
        ''' </summary>
        Public Function SplitToObjects(ByVal a As Object, Optional ByVal b As Object = "", Optional ByVal c As Object = -1, Optional ByVal d As Object = 0) As Object
            Dim parts As Object
            Dim index As Long, upper As Long
            Dim items() As Object
            Dim emptyText As Boolean
            If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3340) Then
                ' The empty case is handled first because Split on an empty string returns one
                ' empty element, not zero; CompareEqual also treats Nothing as equal to "", so
                ' Nothing gives the empty array too.
                emptyText = CompareEqual(a, "", False)
                If emptyText Then
                    parts = New Object() {}
                    Return parts
                End If
                ' c and d go through CInt, so text that is not a number in either raises
                ' InvalidCastException.
                parts = SplitText(ToText(a), ToText(b), ToInt(c), CType(ToInt(d), CompareMethod))
                ' items is sized from the upper bound of parts, giving exactly one slot per piece.
                items = New Object(UpperBound(parts, 1)) {}
            End If
            upper = UpperBound(parts, 1)
            ' Each piece is read by late-bound index and stored, so the caller gets an Object()
            ' rather than the String() that Split produced.
            For index = 0 To upper
                items(CInt(index)) = GetValue(GetIndexed(parts, New Object() {index}, Nothing))
            Next
            Return items
        End Function

        ''' <summary>
        ''' Returns a boxed Boolean that is True only when the enum name of a's VariantType equals
        ''' the text from key 1266880 exactly; the value of a itself is never examined.
        ''' </summary>
        Public Function IsEmpty(ByVal a As Object) As Object
            Dim result As Object
            Dim matches As Boolean
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266880), False) = 0
            If Not matches Then
                result = False
            Else
                result = True
            End If
            Return result
        End Function

        ''' <summary>
        ''' Sorts a into three outcomes by the name of its VariantType: Nothing for a Nothing
        ''' argument or either name in the first test, a itself for any of the five names in the
        ''' second, and CStr(a) for everything else. When Wir3A8vRSm(3344) returns True both tests
        ''' are skipped, matches stays False and a is converted with ToText.
        ''' </summary>
        Public Function CStrA(ByVal a As Object) As Object
            Dim result As Object
            Dim matches As Boolean
            If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3344) Then
                ' Or evaluates every comparison even after one is True; that is harmless here
                ' because VarType accepts Nothing and returns VariantType.Object for it.
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266892), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266904), False) = 0 Or a Is Nothing
                If matches Then
                    result = Nothing
                    Return result
                End If
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266920), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266938), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266950), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266962), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266980), False) = 0
            End If
            If matches Then
                result = a
            Else
                result = ToText(a)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same branching as CStrA, but the empty outcome is "" instead of Nothing and the
        ''' pass-through branch returns a.ToString() instead of a, so each path yields text. A
        ''' Nothing argument gives "" through the a Is Nothing term.
        ''' </summary>
        Public Function ToStr(ByVal a As Object) As Object
            Dim result As Object
            Dim matches As Boolean
            If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3348) Then
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1266996), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267008), False) = 0 Or a Is Nothing
                If matches Then
                    result = ""
                    Return result
                End If
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267024), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267042), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267054), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267066), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267084), False) = 0
            End If
            If matches Then
                ' Reached only after the first test has returned for Nothing, so ToString here is
                ' never called on a null reference.
                result = a.ToString()
            Else
                result = ToText(a)
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns 0 for the two names in the first test and when Wir3A8vRSm(3352) returns True.
        ''' For the name in the second test IsNumeric decides: an accepted value is kept as it is
        ''' and a rejected one becomes 0; IsNumeric("12.5") is True and IsNumeric("abc") is False.
        ''' Every other type passes through unchanged, with no conversion to a numeric type.
        ''' </summary>
        Public Function GetNumericValue(ByVal a As Object) As Object
            Dim result As Object
            Dim matches As Boolean, numeric As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3352) Then
                result = 0
            Else
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267100), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267112), False) = 0
                If matches Then
                    result = 0
                Else
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267128), False) = 0
                    If matches Then
                        numeric = IsNumericValue(GetValue(a))
                        If numeric Then
                            result = a
                        Else
                            result = 0
                        End If
                    Else
                        result = a
                    End If
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' Same three-step test as GetNumericValue with its own keys: 0 for the first two names or
        ''' when Wir3A8vRSm(3356) returns True, an IsNumeric check for the third, and a unchanged
        ''' otherwise. A kept value comes back in its own type; nothing here converts it to Double.
        ''' </summary>
        Public Function GetDoubleValue(ByVal a As Object) As Object
            Dim result As Object
            Dim matches As Boolean, numeric As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3356) Then
                result = 0
            Else
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267144), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267156), False) = 0
                If matches Then
                    result = 0
                Else
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267172), False) = 0
                    If matches Then
                        numeric = IsNumericValue(GetValue(a))
                        If numeric Then
                            result = a
                        Else
                            result = 0
                        End If
                    Else
                        result = a
                    End If
                End If
            End If
            Return result
        End Function

        ''' <summary>
        ''' True only when a is not Nothing and the name of its VariantType equals the text from key
        ''' 1267188; the content of a is never read, so any two values of that type give the same
        ''' result. Every other type gives False.
        ''' </summary>
        Public Function GetBoolValue(ByVal a As Object) As Boolean
            Dim result As Boolean, matches As Boolean, missing As Boolean
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267188), False) = 0
            If matches Then
                missing = a Is Nothing
                If Not missing Then
                    result = True
                Else
                    result = False
                End If
            Else
                result = False
            End If
            Return result
        End Function

        ''' <summary>
        ''' Hands back the request's HttpCookieCollection typed as Object.
        ''' </summary>
        Public Function Request_Cookies() As Object
            Return GetCookies(GetRequest(GetContext()))
        End Function

        ''' <summary>
        ''' Reads a cookie in two late-bound steps: the member named by the text from key 1267204 is
        ''' called on the cookie collection with a, and a Nothing result gives "". Otherwise the
        ''' member named by key 1267228 is called on the found object with b and its result
        ''' converted to text. When Wir3A8vRSm(3360) returns True the function returns Nothing, the
        ''' default of the unassigned String.
        ''' </summary>
        Public Function GetCookie(ByVal a As Object, ByVal b As Object) As String
            Dim result As String
            Dim missing As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3360) Then
                Return result
            End If
            missing = GetMember(GetCookies(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267204), New Object() {GetValue(a)}, Nothing, Nothing, Nothing) Is Nothing
            If missing Then
                result = ""
            Else
                ' A second late-bound call, using the text from key 1267216, fetches the object
                ' used below; it is made separately from the existence test above.
                Dim cookie As Object = GetMember(GetCookies(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267216), New Object() {GetValue(a)}, Nothing, Nothing, Nothing)
                Dim args() As Object = New Object() {GetValue(b)}
                ' A True entry lets LateGet write the argument back if the called member takes it
                ' ByRef; since b is ByVal here, the write-back only changes the local copy and
                ' never reaches the caller.
                Dim copyBack() As Boolean = New Boolean() {True}
                Dim value As Object = GetMember(cookie, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267228), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then b = GetValue(args(0))
                result = CStr(ToText(value))
            End If
            Return result
        End Function

        ''' <summary>
        ''' One-argument form of GetCookie: the same existence test, then a parameterless late-bound
        ''' member named by key 1267268 is read from the found object and converted to text. A
        ''' missing entry gives "", and a True from Wir3A8vRSm(3364) gives Nothing.
        ''' </summary>
        Public Function GetCookie(ByVal a As Object) As String
            Dim result As String
            Dim missing As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3364) Then
                Return result
            End If
            missing = GetMember(GetCookies(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267244), New Object() {GetValue(a)}, Nothing, Nothing, Nothing) Is Nothing
            If missing Then
                result = ""
            Else
                ' CStr of a Nothing member value gives Nothing, not "", so a found cookie whose
                ' value is Nothing is returned as Nothing.
                result = CStr(ToText(GetMember(GetMember(GetCookies(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267256), New Object() {GetValue(a)}, Nothing, Nothing, Nothing), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267268), New Object() {}, Nothing, Nothing, Nothing)))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Prefers the posted form over the query string. If the member named by key 1267282 on
        ''' Request.Form, called with a, gives anything other than "", the form is used, otherwise
        ''' the query string. In both branches the chosen member is called with a, its result
        ''' indexed by b through late binding, and the value converted to text.
        ''' </summary>
        Public Function RequestValue(ByVal a As Object, ByVal b As Object) As String
            Dim result As String
            Dim hasForm As Boolean
            Dim args() As Object
            Dim copyBack() As Boolean
            Dim collection As Object
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3368) Then
                Return result
            End If
            ' CompareNotEqual treats Nothing as equal to "", so both a missing and an empty form
            ' entry send the lookup to the query string.
            hasForm = CompareNotEqual(GetMember(GetForm(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267282), New Object() {GetValue(a)}, Nothing, Nothing, Nothing), "", False)
            If hasForm Then
                args = New Object() {GetValue(a)}
                copyBack = New Boolean() {True}
                collection = GetMember(GetForm(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267294), args, Nothing, Nothing, copyBack)
                ' As in GetCookie, the write-back only reaches the local a.
                If copyBack(0) Then a = GetValue(args(0))
                result = CStr(ToText(GetIndexed(collection, New Object() {GetValue(b)}, Nothing)))
            Else
                args = New Object() {GetValue(a)}
                copyBack = New Boolean() {True}
                collection = GetMember(GetQueryString(GetRequest(GetContext())), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267316), args, Nothing, Nothing, copyBack)
                If copyBack(0) Then a = GetValue(args(0))
                result = CStr(ToText(GetIndexed(collection, New Object() {GetValue(b)}, Nothing)))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Returns VB's Rnd result widened from Single to Double. Rnd follows its argument: a
        ''' positive number, such as the default 1, draws the next value in the sequence, 0 repeats
        ''' the last value, and a negative number gives the same value every time for that number. A
        ''' Date is first reduced through a parameterless late-bound member named by key 1267338.
        ''' </summary>
        Public Function RandomNumeric(Optional ByVal a As Object = 1) As Double
            Dim result As Double
            Dim isDateValue As Boolean
            isDateValue = GetVarType(GetValue(a)) = VariantType.Date
            If isDateValue Then
                result = RandomValue(ToSingle(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267338), New Object() {}, Nothing, Nothing, Nothing)))
            Else
                ' CSng raises InvalidCastException for text that is not a number, before Rnd runs.
                result = RandomValue(ToSingle(a))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Extracts the day of month from a. The type named by key 1267404 supplies it through a
        ''' parameterless late-bound member; the three names in the second test are converted with
        ''' CDbl and read as OLE Automation dates, whole part as days and fraction as time of day;
        ''' the name in the third test is parsed with DateTime.Parse. Anything else falls back to
        ''' another late-bound member, and a True from Wir3A8vRSm(3376) gives 0.
        ''' </summary>
        Public Function getVarcharDateNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3376) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267404), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267416), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267426), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267438), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267456), False) = 0
            If matches Then
                ' FromOADate raises ArgumentException outside its supported range, and CDbl raises
                ' for values it cannot convert.
                value = FromOADate(ToDouble(a))
                result = value.Day
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267472), False) = 0
            If matches Then
                ' DateTime.Parse raises FormatException for text it cannot read as a date, and
                ' reads day and month order by the current culture.
                value = ParseDate(ToText(a))
                result = value.Day
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267488), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' Same four-way dispatch as getVarcharDateNum, with its own keys and guard key 3380, but
        ''' returns the Month, 1 to 12, of the resolved date.
        ''' </summary>
        Public Function getVarcharDateNMNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3380) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267498), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267510), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267524), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267536), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267554), False) = 0
            If matches Then
                value = FromOADate(ToDouble(a))
                result = value.Month
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267570), False) = 0
            If matches Then
                value = ParseDate(ToText(a))
                result = value.Month
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267586), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' Same dispatch returning the Year; a True from Wir3A8vRSm(3384) gives 0.
        ''' </summary>
        Public Function getVarcharDateNSNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3384) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267600), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267612), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267624), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267636), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267654), False) = 0
            If matches Then
                value = FromOADate(ToDouble(a))
                result = value.Year
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267670), False) = 0
            If matches Then
                value = ParseDate(ToText(a))
                result = value.Year
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267686), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' Same dispatch returning the Hour, 0 to 23. Through FromOADate the fraction of the day
        ''' sets it: a fractional part of 0.75 is 18 hours, so any such number gives 18.
        ''' </summary>
        Public Function getVarcharDateSFNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3388) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267698), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267710), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267722), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267734), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267752), False) = 0
            If matches Then
                value = FromOADate(ToDouble(a))
                result = value.Hour
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267768), False) = 0
            If matches Then
                value = ParseDate(ToText(a))
                result = value.Hour
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267784), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' Same dispatch returning the Minute. Example through FromOADate: a fraction of 0.5 plus
        ''' 1/96 of a day is 12:15, which gives 15.
        ''' </summary>
        Public Function getVarcharDateMiNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3392) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267796), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267808), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267824), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267836), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267854), False) = 0
            If matches Then
                value = FromOADate(ToDouble(a))
                result = value.Minute
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267870), False) = 0
            If matches Then
                value = ParseDate(ToText(a))
                result = value.Minute
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267886), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' Same dispatch returning the Second. FromOADate rounds to whole milliseconds, so 1/86400
        ''' of a day gives exactly 1 second.
        ''' </summary>
        Public Function getVarcharDateFZNum(ByVal a As Object) As Integer
            Dim result As Integer
            Dim value As Date
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3396) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267902), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267914), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267930), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267942), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267960), False) = 0
            If matches Then
                value = FromOADate(ToDouble(a))
                result = value.Second
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267976), False) = 0
            If matches Then
                value = ParseDate(ToText(a))
                result = value.Second
                Return result
            End If
            result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1267992), New Object() {}, Nothing, Nothing, Nothing))
            Return result
        End Function

        ''' <summary>
        ''' With no key, returns the whole ServerVariables NameValueCollection; with a key, returns
        ''' that variable's text, or "" when it is absent. A variable holding several values comes
        ''' back as the values joined by commas, as NameValueCollection does.
        ''' </summary>
        Public Function Request_ServerVariables(Optional ByVal a As String = "") As Object
            Dim result As Object
            Dim check As Boolean
            ' AndAlso keeps the collection lookup from running for an empty key; StrComp treats
            ' Nothing as an empty string, so a Nothing key behaves like "".
            check = CompareText(a, "", False) <> 0 AndAlso GetItem(GetServerVariables(GetRequest(GetContext())), a) Is Nothing
            If check Then
                result = ""
                Return result
            End If
            check = CompareText(a, "", False) = 0
            If check Then
                result = GetServerVariables(GetRequest(GetContext()))
            Else
                ' StringValue calls ToString on the text and would fail on Nothing; the early
                ' return above ensures the item exists here.
                result = StringValue(GetItem(GetServerVariables(GetRequest(GetContext())), a))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Escapes a one character at a time: digits and cased letters, as Char.IsDigit, IsLower
        ''' and IsUpper judge them across all of Unicode, are copied as they are, and every other
        ''' character becomes a prefix plus its code in upper-case hex. Codes below 256 use the text
        ''' from key 1268024 as prefix, and codes from 256 up use the text from key 1268036.
        ''' </summary>
        Public Function getWord(ByVal a As Object) As String
            '内容：对字符串进行Unicode编码转换
            Dim index As Integer
            Dim current As Char
            Dim result As String, source As String
            Dim builder As StringBuilder
            Dim last As Integer
            Dim flag As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3400) Then
                AppendText(builder, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268024))
            End If
            ' Values of the type named by key 1268008 go through CStr; otherwise Nothing gives ""
            ' and any other value is escaped from its ToString text.
            flag = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268008), False) = 0
            If flag Then
                source = CStr(ToText(a))
            Else
                flag = a Is Nothing
                If flag Then
                    result = ""
                    Return result
                End If
                source = a.ToString()
            End If
            builder = New StringBuilder
            ' For an empty source last is -1, so the loop body never runs and the builder stays
            ' empty.
            last = TextLength(source) - 1
            For index = 0 To last
                current = CharAt(source, index)
                ' IsLower and IsUpper accept accented letters such as é, but characters without
                ' case, such as CJK ideographs, fail all three tests and are escaped.
                flag = IsDigitChar(current) Or IsLowerChar(current) Or IsUpperChar(current)
                If flag Then
                    AppendChar(builder, current)
                Else
                    flag = AscW(current) < 256
                    If flag Then
                        AppendText(builder, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268024))
                        ' Hex drops leading zeros, so a code below 16 yields one digit, such as
                        ' Hex(9) = "9", and the text from key 1268030 is added before it.
                        flag = AscW(current) < 16
                        If flag Then
                            AppendText(builder, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268030))
                        End If
                        ' Example: a space, code 32, gives Hex "20" after the first prefix.
                        AppendText(builder, HexText(AscW(current)))
                    Else
                        AppendText(builder, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268036))
                        ' Codes from 256 to 4095 give three hex digits, for example 1024 gives
                        ' "400", and get the text from key 1268044 first; from 4096 up Hex already
                        ' gives four digits, for example 20013 gives "4E2D".
                        flag = AscW(current) < 4096
                        If flag Then
                            AppendText(builder, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268044))
                        End If
                        AppendText(builder, HexText(AscW(current)))
                    End If
                End If
            Next
            result = CStr(BuilderText(builder))
            Return result
        End Function

        ''' <summary>
        ''' Parses the whole stream as XML and returns the document's OuterXml, so the text is
        ''' re-serialised by XmlDocument rather than copied from the original bytes; insignificant
        ''' whitespace is dropped because PreserveWhitespace stays False. Loading starts at the
        ''' stream's current position and malformed content raises XmlException. The stream is
        ''' neither closed nor reassigned, even though it is passed ByRef.
        ''' </summary>
        Public Function setReadType(ByRef a As Stream) As String
            '内容：将Stream对象转换为XML并输出为字符串
            Dim result As String, xml As String
            Dim document As XmlDocument
            document = New XmlDocument
            LoadDocument(document, a)
            xml = CStr(OuterXmlOf(document))
            document = Nothing
            result = xml
            Return result
        End Function

        ''' <summary>
        ''' Counts a by its type: the name from key 1268050 gives a count through a parameterless
        ''' late-bound member; the name from key 1268082 gives UBound + 1, the element count of a
        ''' zero-based array, so UBound 4 gives 5 and an empty array with UBound -1 gives 0; Nothing
        ''' and the name from key 1268094 give 0; anything else gives the length of its text, so
        ''' text "12345" gives 5.
        ''' </summary>
        Public Function GetLength(ByVal a As Object) As Integer
            Dim result As Integer
            Dim matches As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3404) Then
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268050), False) = 0
            If matches Then
                result = ToInt(GetMember(a, Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268066), New Object() {}, Nothing, Nothing, Nothing))
                Return result
            End If
            matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268082), False) = 0
            If matches Then
                ' UBound is taken on rank 1 only, so for a multi-dimensional array this counts
                ' just the first dimension.
                result = UpperBound(a, 1) + 1
                Return result
            End If
            matches = a Is Nothing Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268094), False) = 0
            If matches Then
                result = 0
            Else
                result = TextLength(ToText(a))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Nothing gives 0; anything else goes through CInt, so "42" and 42 both give 42.
        ''' </summary>
        Public Function GetIntValue(ByVal a As Object) As Integer
            Dim result As Integer
            Dim missing As Boolean
            missing = a Is Nothing
            If missing Then
                result = 0
            Else
                ' CInt rounds halves to even and accepts numeric text, so 2.5 and "2.5" both give
                ' 2 while 3.5 gives 4; text that is not a number raises InvalidCastException.
                result = CInt(GetValue(a))
            End If
            Return result
        End Function

        ''' <summary>
        ''' Val reads the leading number from the text of a and ignores the rest, always with the
        ''' period as decimal separator, so "-12.5kg" gives 12.5 and "abc" gives 0.
        ''' </summary>
        Public Function AbsVal(ByVal a As Object) As Object
            Return AbsValue(ValueOf(GetValue(a)))
        End Function

        ''' <summary>
        ''' Takes the base date as b and the count as Object c, and reorders them into AddDate's
        ''' interval, number, date order; c goes through CDbl, so a non-numeric c raises
        ''' InvalidCastException.
        ''' </summary>
        Public Function DateAdd(ByVal a As Object, ByVal b As DateTime, ByVal c As Object) As DateTime
            Return AddDate(a, ToDouble(c), b)
        End Function

        ''' <summary>
        ''' Takes the count as Double and the base value as Object, passed on in AddDate's own
        ''' order.
        ''' </summary>
        Public Function DateAdd(ByVal a As Object, ByVal b As Double, ByVal c As Object) As DateTime
            Return AddDate(a, b, GetValue(c))
        End Function

        ''' <summary>
        ''' Maps a name to a new object. a is passed to a shared member, named by key 1268106, of
        ''' the type resolved from token 16777282, and the trimmed text of the result is compared
        ''' with a fixed series of texts; the first match returns a new instance of that branch's
        ''' interop class, or for one text the request's HttpBrowserCapabilities. With no match, a
        ''' goes to a late-bound HttpServerUtility member named by key 1268710. A True from
        ''' Wir3A8vRSm(3408) returns a FreeThreadedDOMDocumentClass without reading a.
        ''' </summary>
        Public Function CreateObject(ByVal a As Object) As Object
            Dim result As Object
            Dim name As String
            Dim matches As Boolean
            Dim args() As Object
            Dim copyBack() As Boolean
            If PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3408) Then
                result = New MSXML2.FreeThreadedDOMDocumentClass
                Return result
            End If
            args = New Object() {GetValue(a)}
            copyBack = New Boolean() {True}
            Dim converted As Object = GetMember(Nothing, TypeFromHandle(GetTypeHandle(16777282)), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268106), args, Nothing, Nothing, copyBack)
            If copyBack(0) Then a = GetValue(args(0))
            name = CStr(TrimText(ToText(converted)))
            ' Each comparison is binary and case-sensitive, so only an exact match counts, and the
            ' first equal text in this order wins.
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268120), False) = 0
            If matches Then
                result = New ADODB.ConnectionClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268156), False) = 0
            If matches Then
                result = New ADODB.RecordsetClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268190), False) = 0
            If matches Then
                result = New Scripting.FileSystemObjectClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268246), False) = 0
            If matches Then
                result = New MSXML2.FreeThreadedDOMDocument30Class
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268318), False) = 0
            If matches Then
                result = New MSXML2.XSLTemplate30Class
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268366), False) = 0
            If matches Then
                result = New MSXML2.DOMDocumentClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268402), False) = 0
            If matches Then
                result = New MSXML2.FreeThreadedDOMDocumentClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268462), False) = 0
            If matches Then
                result = New Scripting.DictionaryClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268506), False) = 0
            If matches Then
                result = GetBrowser(GetRequest(GetContext()))
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268542), False) = 0
            If matches Then
                result = New ADOX.CatalogClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268570), False) = 0
            If matches Then
                result = New MSXML2.ServerXMLHTTPClass
                Return result
            End If
            ' Keys 1268570 and 1268614 are two separate texts that both produce a
            ' ServerXMLHTTPClass.
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268614), False) = 0
            If matches Then
                result = New MSXML2.ServerXMLHTTPClass
                Return result
            End If
            matches = CompareText(name, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268658), False) = 0
            If matches Then
                result = New MSXML2.ServerXMLHTTP30Class
                Return result
            End If
            ' The fallback receives a itself, not the trimmed name, so surrounding spaces reach
            ' the server member unchanged.
            args = New Object() {GetValue(a)}
            copyBack = New Boolean() {True}
            Dim created As Object = GetMember(GetServer(GetContext()), Nothing, PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268710), args, Nothing, Nothing, copyBack)
            If copyBack(0) Then a = GetValue(args(0))
            result = created
            Return result
        End Function

        Friend Sub ClearError()
            '内容: 清除错误提示信息。
            Err.Clear()
        End Sub

        ''' <summary>
        ''' Returns its argument as given, so GetValue(x) anywhere in this module is the same as x.
        ''' </summary>
        Friend Function GetValue(ByVal value As Object) As Object
            Return value
        End Function

        Friend Function IsNull(ByVal value As Object) As Boolean
            Return IsNothing(value)
        End Function

        ''' <summary>
        ''' Callers apply ToString to this result, which gives the enum member name, so their type
        ''' tests compare names, not numeric codes.
        ''' </summary>
        Friend Function GetVarType(ByVal value As Object) As VariantType
            Return VarType(value)
        End Function

        ''' <summary>
        ''' StrComp returns -1, 0 or 1 and treats Nothing as an empty string; each call in this
        ''' module passes False, so comparisons are ordinal and case-sensitive.
        ''' </summary>
        Friend Function CompareText(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
            Return StrComp(CStr(left), CStr(right), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
        End Function

        ''' <summary>
        ''' Calls a member by name at run time through NewLateBinding.LateGet: a Nothing target with
        ''' a Type calls a shared member, and an unknown name raises MissingMemberException. A True
        ''' entry in copyBack allows the argument at that position to be written back, and a True
        ''' left after the call tells the caller to copy args(i) back.
        ''' </summary>
        Friend Function GetMember(ByVal target As Object, ByVal type As Type, ByVal name As Object, ByVal args As Object, ByVal argNames As Object, ByVal typeArgs As Object, ByVal copyBack As Object) As Object
            Return NewLateBinding.LateGet(target, type, CStr(name), CType(args, Object()), CType(argNames, String()), CType(typeArgs, Type()), CType(copyBack, Boolean()))
        End Function

        ''' <summary>
        ''' CStr on Nothing gives Nothing, not "", so callers that need real text check for Nothing
        ''' first, as ToStr does.
        ''' </summary>
        Friend Function ToText(ByVal value As Object) As Object
            Return CStr(value)
        End Function

        ''' <summary>
        ''' Records the exception as the current VB Err state; the cast requires value to be an
        ''' Exception or Nothing.
        ''' </summary>
        Friend Sub SetError(ByVal value As Object)
            ProjectData.SetProjectError(CType(value, Exception))
        End Sub

        ''' <summary>
        ''' Returns the Exception that ProjectData builds for a VB error number.
        ''' </summary>
        Friend Function CreateError(ByVal number As Integer) As Object
            Return ProjectData.CreateProjectError(number)
        End Function

        Friend Function AlwaysTrue() As Boolean
            Return True
        End Function

        Friend Function AlwaysFalse() As Boolean
            Return False
        End Function

        ''' <summary>
        ''' IsNumeric accepts numbers and text that parses as a number in the current culture.
        ''' </summary>
        Friend Function IsNumericValue(ByVal value As Object) As Boolean
            Return IsNumeric(value)
        End Function

        Friend Function ToDouble(ByVal value As Object) As Double
            Return CDbl(value)
        End Function

        ''' <summary>
        ''' Convert.ToBoolean accepts only "True" or "False" text, in any case, and raises
        ''' FormatException for "1" or "yes"; Nothing gives False.
        ''' </summary>
        Friend Function ToBool(ByVal value As Object) As Boolean
            Return Convert.ToBoolean(value)
        End Function

        Friend Function FromOADate(ByVal value As Double) As DateTime
            Return DateTime.FromOADate(value)
        End Function

        ''' <summary>
        ''' Resolves an integer token to a RuntimeTypeHandle through
        ''' zfl2yfD9xntrQPXil1.YIo1VtlqE6oIhx7OW3.Ro96U9IDrNJPI; CreateObject turns the handle into
        ''' a Type with TypeFromHandle.
        ''' </summary>
        Friend Function GetTypeHandle(ByVal token As Integer) As RuntimeTypeHandle
            Return zfl2yfD9xntrQPXil1.YIo1VtlqE6oIhx7OW3.Ro96U9IDrNJPI(token)
        End Function

        Friend Function TypeFromHandle(ByVal handle As RuntimeTypeHandle) As Type
            Return Type.GetTypeFromHandle(handle)
        End Function

        ''' <summary>
        ''' CInt rounds halves to even and raises OverflowException outside the Integer range.
        ''' </summary>
        Friend Function ToInt(ByVal value As Object) As Integer
            Return CInt(value)
        End Function

        Friend Function GetAscii() As Object
            Return Encoding.ASCII
        End Function

        ''' <summary>
        ''' Decodes bytes with the given Encoding; with ASCII from GetAscii, bytes above 127 come
        ''' out as "?".
        ''' </summary>
        Friend Function DecodeBytes(ByVal encoder As Object, ByVal bytes As Object) As Object
            Return CType(encoder, Encoding).GetString(CType(bytes, Byte()))
        End Function

        ''' <summary>
        ''' InStr is 1-based: it returns the position of the first match at or after start, 0 when
        ''' none is found, and start must be at least 1.
        ''' </summary>
        Friend Function FindText(ByVal start As Integer, ByVal source As Object, ByVal search As Object, ByVal compare As CompareMethod) As Integer
            Return InStr(start, CStr(source), CStr(search), compare)
        End Function

        ''' <summary>
        ''' Len of Nothing is 0.
        ''' </summary>
        Friend Function LenValue(ByVal value As Object) As Integer
            Return Len(value)
        End Function

        Friend Function ValueOf(ByVal value As Object) As Double
            Return Val(value)
        End Function

        ''' <summary>
        ''' Math.Round with one argument rounds halves to even: 2.5 gives 2 and 3.5 gives 4.
        ''' </summary>
        Friend Function RoundValue(ByVal value As Double) As Double
            Return Math.Round(value)
        End Function

        ''' <summary>
        ''' Int rounds toward negative infinity, so -2.5 gives -3, while 2.5 gives 2.
        ''' </summary>
        Friend Function IntValue(ByVal value As Object) As Object
            Return Int(value)
        End Function

        Friend Function ToLong(ByVal value As Object) As Long
            Return CLng(value)
        End Function

        ''' <summary>
        ''' HttpContext.Current is Nothing on a thread that is not serving a request, and each
        ''' request helper below then fails on its member access.
        ''' </summary>
        Friend Function GetContext() As Object
            Return HttpContext.Current
        End Function

        Friend Function GetResponse(ByVal context As Object) As Object
            Return CType(context, HttpContext).Response
        End Function

        Friend Sub ClearResponse(ByVal response As Object)
            CType(response, HttpResponse).Clear()
        End Sub

        ''' <summary>
        ''' IsArray is True for an array of any element type and any rank.
        ''' </summary>
        Friend Function IsArrayValue(ByVal value As Object) As Boolean
            Return IsArray(value)
        End Function

        ''' <summary>
        ''' data must be a Byte(); any other array raises InvalidCastException at the cast.
        ''' </summary>
        Friend Sub WriteBinary(ByVal response As Object, ByVal data As Object)
            CType(response, HttpResponse).BinaryWrite(CType(data, Byte()))
        End Sub

        ''' <summary>
        ''' Copies as many leading elements as both arrays hold and returns target: a 5-element
        ''' source into a 3-element target copies the first 3, and a Nothing source leaves target as
        ''' it was. Array.Copy raises when the element types cannot be converted.
        ''' </summary>
        Friend Function CopyArrayValue(ByVal source As Object, ByVal target As Object) As Object
            Dim sourceArray As Array = CType(source, Array)
            Dim targetArray As Array = CType(target, Array)
            If sourceArray IsNot Nothing Then
                Array.Copy(sourceArray, targetArray, Math.Min(sourceArray.Length, targetArray.Length))
            End If
            Return targetArray
        End Function

        Friend Sub FlushResponse(ByVal response As Object)
            CType(response, HttpResponse).Flush()
        End Sub

        ''' <summary>
        ''' Left returns the whole text when length exceeds it, and "" for Nothing.
        ''' </summary>
        Friend Function LeftText(ByVal value As Object, ByVal length As Integer) As Object
            Return Left(CStr(value), length)
        End Function

        Friend Function GetRequest(ByVal context As Object) As Object
            Return CType(context, HttpContext).Request
        End Function

        ''' <summary>
        ''' Path is the virtual path of the current request without the query string.
        ''' </summary>
        Friend Function GetRequestPath(ByVal request As Object) As Object
            Return CType(request, HttpRequest).Path
        End Function

        ''' <summary>
        ''' The &amp; operator turns both operands into text, treating Nothing as empty.
        ''' </summary>
        Friend Function Concatenate(ByVal first As Object, ByVal second As Object) As Object
            Return first & second
        End Function

        Friend Sub RedirectTo(ByVal response As Object, ByVal url As Object)
            CType(response, HttpResponse).Redirect(CStr(url))
        End Sub

        ''' <summary>
        ''' control must implement MSScriptControl.IScriptControl, or the cast raises.
        ''' </summary>
        Friend Sub SetScriptLanguage(ByVal control As Object, ByVal language As Object)
            CType(control, MSScriptControl.IScriptControl).Language = CStr(language)
        End Sub

        ''' <summary>
        ''' Evaluates the expression in the control's current language and returns the result as an
        ''' Object.
        ''' </summary>
        Friend Function EvalScript(ByVal control As Object, ByVal expression As Object) As Object
            Return CType(control, MSScriptControl.IScriptControl).Eval(CStr(expression))
        End Function

        ''' <summary>
        ''' Uses VB's Object = rules: numbers compare by value across types, and Nothing equals ""
        ''' or 0 depending on the other operand.
        ''' </summary>
        Friend Function CompareEqual(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
            Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
        End Function

        ''' <summary>
        ''' A limit of -1 returns all pieces, and an empty delimiter returns the whole source as a
        ''' single element.
        ''' </summary>
        Friend Function SplitText(ByVal source As Object, ByVal delimiter As Object, ByVal limit As Integer, ByVal compare As CompareMethod) As Object
            Return Split(CStr(source), CStr(delimiter), limit, compare)
        End Function

        ''' <summary>
        ''' UBound returns -1 for an empty array and raises for Nothing.
        ''' </summary>
        Friend Function UpperBound(ByVal values As Object, ByVal rank As Integer) As Integer
            Return UBound(CType(values, Array), rank)
        End Function

        ''' <summary>
        ''' LateIndexGet indexes an array directly or calls the target's default indexed member,
        ''' with args as the indexes.
        ''' </summary>
        Friend Function GetIndexed(ByVal target As Object, ByVal args As Object, ByVal argNames As Object) As Object
            Return NewLateBinding.LateIndexGet(target, CType(args, Object()), CType(argNames, String()))
        End Function

        Friend Function GetCookies(ByVal request As Object) As Object
            Return CType(request, HttpRequest).Cookies
        End Function

        Friend Function GetForm(ByVal request As Object) As Object
            Return CType(request, HttpRequest).Form
        End Function

        Friend Function CompareNotEqual(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
            Return Operators.ConditionalCompareObjectNotEqual(left, right, textCompare)
        End Function

        Friend Function GetQueryString(ByVal request As Object) As Object
            Return CType(request, HttpRequest).QueryString
        End Function

        Friend Function ToSingle(ByVal value As Object) As Single
            Return CSng(value)
        End Function

        Friend Function RandomValue(ByVal value As Single) As Single
            Return Rnd(value)
        End Function

        Friend Function GetServer(ByVal context As Object) As Object
            Return CType(context, HttpContext).Server
        End Function

        ''' <summary>
        ''' MapPath resolves a virtual path, relative to the current request when it does not start
        ''' with "/" or "~", to a physical file path.
        ''' </summary>
        Friend Function MapServerPath(ByVal server As Object, ByVal path As Object) As Object
            Return CType(server, HttpServerUtility).MapPath(CStr(path))
        End Function

        ''' <summary>
        ''' Now is local time, so results depend on the server's time zone.
        ''' </summary>
        Friend Function CurrentTime() As DateTime
            Return Now
        End Function

        ''' <summary>
        ''' CStr of Nothing gives Nothing and String.Concat treats it as empty, so Nothing parts
        ''' simply drop out.
        ''' </summary>
        Friend Function ConcatThree(ByVal first As Object, ByVal second As Object, ByVal third As Object) As Object
            Return String.Concat(CStr(first), CStr(second), CStr(third))
        End Function

        ''' <summary>
        ''' Accepts any TextWriter and ends the line with that writer's NewLine.
        ''' </summary>
        Friend Sub WriteTextLine(ByVal writer As Object, ByVal line As Object)
            CType(writer, TextWriter).WriteLine(CStr(line))
        End Sub

        ''' <summary>
        ''' Requires a StreamWriter specifically; closing it also closes the stream beneath it.
        ''' </summary>
        Friend Sub CloseWriter(ByVal writer As Object)
            CType(writer, StreamWriter).Close()
        End Sub

        ''' <summary>
        ''' Session is Nothing when the request's handler has no session state, and GetSessionId
        ''' then fails on it.
        ''' </summary>
        Friend Function GetSession(ByVal context As Object) As Object
            Return CType(context, HttpContext).Session
        End Function

        Friend Function GetSessionId(ByVal session As Object) As Object
            Return CType(session, SessionState.HttpSessionState).SessionID
        End Function

        Friend Function IntToText(ByVal value As Integer) As Object
            Return CStr(value)
        End Function

        Friend Function ConcatTwo(ByVal first As Object, ByVal second As Object) As Object
            Return String.Concat(CStr(first), CStr(second))
        End Function

        Friend Function ParseDate(ByVal value As Object) As DateTime
            Return DateTime.Parse(CStr(value))
        End Function

        Friend Function GetServerVariables(ByVal request As Object) As Object
            Return CType(request, HttpRequest).ServerVariables
        End Function

        ''' <summary>
        ''' The NameValueCollection indexer gives Nothing for a missing key and comma-joined values
        ''' when the key has several.
        ''' </summary>
        Friend Function GetItem(ByVal collection As Object, ByVal key As Object) As Object
            Return CType(collection, NameValueCollection)(CStr(key))
        End Function

        Friend Function StringValue(ByVal value As Object) As Object
            Return CStr(value).ToString()
        End Function

        ''' <summary>
        ''' CStr(Nothing).Length raises NullReferenceException; GetLength checks for Nothing before
        ''' calling this.
        ''' </summary>
        Friend Function TextLength(ByVal value As Object) As Integer
            Return CStr(value).Length
        End Function

        ''' <summary>
        ''' The index is zero-based, unlike Mid.
        ''' </summary>
        Friend Function CharAt(ByVal value As Object, ByVal index As Integer) As Char
            Return CStr(value).Chars(index)
        End Function

        Friend Function IsDigitChar(ByVal value As Char) As Boolean
            Return Char.IsDigit(value)
        End Function

        Friend Function IsLowerChar(ByVal value As Char) As Boolean
            Return Char.IsLower(value)
        End Function

        Friend Function IsUpperChar(ByVal value As Char) As Boolean
            Return Char.IsUpper(value)
        End Function

        Friend Function AppendChar(ByVal builder As Object, ByVal value As Char) As Object
            Return CType(builder, StringBuilder).Append(value)
        End Function

        Friend Function AppendText(ByVal builder As Object, ByVal value As Object) As Object
            Return CType(builder, StringBuilder).Append(CStr(value))
        End Function

        ''' <summary>
        ''' Hex gives upper-case digits without leading zeros: 10 gives "A" and 255 gives "FF".
        ''' </summary>
        Friend Function HexText(ByVal value As Integer) As Object
            Return Hex(value)
        End Function

        Friend Function BuilderText(ByVal builder As Object) As Object
            Return CType(builder, StringBuilder).ToString()
        End Function

        ''' <summary>
        ''' XmlResolver is cleared before Load, so DTDs and external entities referenced by the
        ''' document are not fetched.
        ''' </summary>
        Friend Sub LoadDocument(ByVal document As Object, ByVal stream As Object)
            CType(document, XmlDocument).XmlResolver = Nothing
            CType(document, XmlDocument).Load(CType(stream, Stream))
        End Sub

        Friend Function OuterXmlOf(ByVal node As Object) As Object
            Return CType(node, XmlNode).OuterXml
        End Function

        Friend Function AbsValue(ByVal value As Double) As Double
            Return Math.Abs(value)
        End Function

        ''' <summary>
        ''' Takes the interval first, then the count, then the base date, and hands them to DateAdd
        ''' in that order with the interval as text.
        ''' </summary>
        Friend Function AddDate(ByVal interval As Object, ByVal number As Double, ByVal value As Object) As DateTime
            Return DateAdd(CStr(interval), number, value)
        End Function

        ''' <summary>
        ''' Trim removes leading and trailing spaces, which lets a padded name still match in
        ''' CreateObject.
        ''' </summary>
        Friend Function TrimText(ByVal value As Object) As Object
            Return Trim(CStr(value))
        End Function

        ''' <summary>
        ''' Returns the HttpBrowserCapabilities ASP.NET builds from the request's user agent.
        ''' </summary>
        Friend Function GetBrowser(ByVal request As Object) As Object
            Return CType(request, HttpRequest).Browser
        End Function

        Partial Public Class EmptyValue
            ''' <summary>
            ''' Built once by the shared constructor after InitializeRuntime has run, so it exists
            ''' before any shared member of the class is used.
            ''' </summary>
            Public Shared ReadOnly Instance As Object

            Shared Sub New()
                InitializeRuntime()
                Instance = New EmptyValue
            End Sub

            ''' <summary>
            ''' Each construction, including the one that fills Instance, runs InitializeRuntime
            ''' again and then passes the new object to r5vfQPqjpPrdv1VNFSwY.
            ''' </summary>
            Public Sub New()
                InitializeRuntime()
                r5vfQPqjpPrdv1VNFSwY(Me)
            End Sub

            ''' <summary>
            ''' Ignores b and the instance: the result is CheckValue(a), so only the left operand's
            ''' type and value decide.
            ''' </summary>
            Public Shared Function op_Equality(ByVal a As Object, ByVal b As Object) As Boolean
                Return Evaluate(GetValue(a))
            End Function

            ''' <summary>
            ''' The exact negation of op_Equality for every input, since both go through the same
            ''' Evaluate call.
            ''' </summary>
            Public Shared Function op_Inequality(ByVal a As Object, ByVal b As Object) As Boolean
                Return Not Evaluate(GetValue(a))
            End Function

            ''' <summary>
            ''' Decides emptiness by type name: the name from key 1268738 is empty outright, the
            ''' name from key 1268750 only when equal to "", the three in the third test only when
            ''' equal to 0, and the name from key 1268812 only when a is Nothing; any other type
            ''' gives False. When Wir3A8vRSm(3412) returns True the first three tests are skipped
            ''' but the last still runs.
            ''' </summary>
            Private Shared Function CheckValue(ByVal a As Object) As Boolean
                Dim result As Boolean, matches As Boolean
                If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3412) Then
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268738), False) = 0
                    If matches Then
                        result = True
                        Return result
                    End If
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268750), False) = 0
                    If matches Then
                        result = CompareEqual(a, "", False)
                        Return result
                    End If
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268766), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268784), False) = 0 Or CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268800), False) = 0
                    If matches Then
                        ' Numeric equality works across types, so 0.0 and 0 both compare equal to
                        ' 0.
                        result = CompareEqual(a, 0, False)
                        Return result
                    End If
                End If
                matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268812), False) = 0
                If matches Then
                    result = a Is Nothing
                End If
                Return result
            End Function

            ''' <summary>
            ''' Calls dvwaa7Xgq986LHfANo.QgeJG8KUDCxVYXnhaV.GmD6U92zT1iQa; both constructors call it
            ''' before anything else.
            ''' </summary>
            Friend Shared Sub InitializeRuntime()
                dvwaa7Xgq986LHfANo.QgeJG8KUDCxVYXnhaV.GmD6U92zT1iQa()
            End Sub

            Friend Shared Function AlwaysTrue() As Boolean
                Return True
            End Function

            Friend Shared Function AlwaysFalse() As Boolean
                Return False
            End Function

            Friend Shared Function GetValue(ByVal value As Object) As Object
                Return value
            End Function

            ''' <summary>
            ''' op_Equality and op_Inequality reach CheckValue only through this.
            ''' </summary>
            Friend Shared Function Evaluate(ByVal value As Object) As Boolean
                Return CheckValue(value)
            End Function

            Friend Shared Function GetVarType(ByVal value As Object) As VariantType
                Return VarType(value)
            End Function

            Friend Shared Function CompareText(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
                Return StrComp(CStr(left), CStr(right), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
            End Function

            Friend Shared Function CompareEqual(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Boolean
                Return Operators.ConditionalCompareObjectEqual(left, right, textCompare)
            End Function
        End Class

        Partial Public Class NowOffset
            ''' <summary>
            ''' Built once by the shared constructor; the operators below never read it or any other
            ''' state of the object.
            ''' </summary>
            Public Shared ReadOnly Instance As Object

            Shared Sub New()
                InitializeRuntime()
                Instance = New NowOffset
            End Sub

            Public Sub New()
                InitializeRuntime()
                OjtdLmqjLjuuQckaqG5n(Me)
            End Sub

            ''' <summary>
            ''' Ignores a and adds b to the current local time as a day count: b.ToOADate() turns
            ''' the date into days, so a b whose OADate is 1.5 gives Now plus 36 hours.
            ''' </summary>
            Public Shared Function op_Addition(ByVal a As Object, ByVal b As Date) As Date
                Return CurrentTime().AddDays(b.ToOADate())
            End Function

            ''' <summary>
            ''' Mirror overload with the date on the left: b is ignored and a.ToOADate() days are
            ''' added to Now.
            ''' </summary>
            Public Shared Function op_Addition(ByVal a As Date, ByVal b As Object) As Date
                Return CurrentTime().AddDays(a.ToOADate())
            End Function

            ''' <summary>
            ''' Ignores a and moves Now back by b days: b = 2 gives two days earlier, and b = 0.25
            ''' gives six hours earlier. Unary minus is applied to the Object before CDbl, so b must
            ''' be numeric or numeric text.
            ''' </summary>
            Public Shared Function op_Subtraction(ByVal a As Object, ByVal b As Object) As Date
                Return CurrentTime().AddDays(ToDouble(Negate(b)))
            End Function

            Friend Shared Sub InitializeRuntime()
                dvwaa7Xgq986LHfANo.QgeJG8KUDCxVYXnhaV.GmD6U92zT1iQa()
            End Sub

            Friend Shared Function AlwaysTrue() As Boolean
                Return True
            End Function

            Friend Shared Function AlwaysFalse() As Boolean
                Return False
            End Function

            Friend Shared Function CurrentTime() As Date
                ' Read on every call, so two operations in one expression can see different
                ' instants.
                Return Now
            End Function

            Friend Shared Function ToDouble(ByVal value As Object) As Double
                Return CDbl(value)
            End Function

            ''' <summary>
            ''' Unary minus on Object is resolved at run time by VB's operator rules; numeric text
            ''' is converted to Double first.
            ''' </summary>
            Friend Shared Function Negate(ByVal value As Object) As Object
                Return -value
            End Function
        End Class

        Partial Public Class NullValue
            ''' <summary>
            ''' Built once by the shared constructor before any shared member runs; the operators
            ''' never read it.
            ''' </summary>
            Public Shared ReadOnly Instance As Object

            Shared Sub New()
                InitializeRuntime()
                Instance = New NullValue
            End Sub

            Public Sub New()
                InitializeRuntime()
                IViEk1qjwvEWM1smkmjG(Me)
            End Sub

            ''' <summary>
            ''' Judges the left operand only: for the name from key 1268828 it counts as null when
            ''' equal to "" or to a single NUL character, the name from key 1268844 always counts as
            ''' null, and otherwise only Nothing does. A True from Wir3A8vRSm(3416) gives False
            ''' without any test.
            ''' </summary>
            Public Shared Function op_Equality(ByVal a As Object, ByVal b As Object) As Boolean
                Dim result As Boolean, matches As Boolean
                If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3416) Then
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268828), False) = 0
                    If matches Then
                        ' LCase leaves ChrW(0) unchanged, so the second comparison is with the NUL
                        ' character itself; CompareObjectEqual returns boxed Booleans that OrValue
                        ' combines and ToBool unboxes.
                        result = ToBool(OrValue(EqualValue(a, "", False), EqualValue(a, LowerChar(ChrW(0)), False)))
                        Return result
                    End If
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268844), False) = 0
                    If matches Then
                        result = True
                        Return result
                    End If
                    matches = a Is Nothing
                    If matches Then
                        result = True
                    Else
                        result = False
                    End If
                End If
                Return result
            End Function

            ''' <summary>
            ''' Mirrors op_Equality with each outcome reversed: for the first name a must differ
            ''' from both "" and NUL, the second name gives False, Nothing gives False and anything
            ''' else True. A True from Wir3A8vRSm(3420) also gives False, so with both keys
            ''' returning True, = and &lt;&gt; both return False.
            ''' </summary>
            Public Shared Function op_Inequality(ByVal a As Object, ByVal b As Object) As Boolean
                Dim result As Boolean, matches As Boolean
                If Not PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.Wir3A8vRSm(3420) Then
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268856), False) = 0
                    If matches Then
                        result = ToBool(AndValue(NotEqualValue(a, "", False), NotEqualValue(a, LowerChar(ChrW(0)), False)))
                        Return result
                    End If
                    matches = CompareText(GetVarType(GetValue(a)).ToString(), PnMKGULA0q94ZkrS0P.APTJWwZjeTMNcYEseN.tHI38J5O5Q(1268872), False) = 0
                    If matches Then
                        result = False
                        Return result
                    End If
                    matches = a Is Nothing
                    If matches Then
                        result = False
                    Else
                        result = True
                    End If
                End If
                Return result
            End Function

            Friend Shared Sub InitializeRuntime()
                dvwaa7Xgq986LHfANo.QgeJG8KUDCxVYXnhaV.GmD6U92zT1iQa()
            End Sub

            Friend Shared Function AlwaysTrue() As Boolean
                Return True
            End Function

            Friend Shared Function AlwaysFalse() As Boolean
                Return False
            End Function

            Friend Shared Function GetValue(ByVal value As Object) As Object
                Return value
            End Function

            Friend Shared Function GetVarType(ByVal value As Object) As VariantType
                Return VarType(value)
            End Function

            Friend Shared Function CompareText(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Integer
                Return StrComp(CStr(left), CStr(right), If(textCompare, CompareMethod.Text, CompareMethod.Binary))
            End Function

            ''' <summary>
            ''' Unlike the Conditional form, CompareObjectEqual returns an Object, which is why its
            ''' result passes through OrValue or AndValue and then ToBool.
            ''' </summary>
            Friend Shared Function EqualValue(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
                Return Operators.CompareObjectEqual(left, right, textCompare)
            End Function

            Friend Shared Function LowerChar(ByVal value As Char) As Char
                Return LCase(value)
            End Function

            ''' <summary>
            ''' Or on Objects is resolved at run time: logical for two Booleans, bitwise for
            ''' integers.
            ''' </summary>
            Friend Shared Function OrValue(ByVal left As Object, ByVal right As Object) As Object
                Return left Or right
            End Function

            Friend Shared Function ToBool(ByVal value As Object) As Boolean
                Return CBool(value)
            End Function

            Friend Shared Function NotEqualValue(ByVal left As Object, ByVal right As Object, ByVal textCompare As Boolean) As Object
                Return Operators.CompareObjectNotEqual(left, right, textCompare)
            End Function

            ''' <summary>
            ''' And on Objects is resolved at run time the same way: logical for two Booleans,
            ''' bitwise for integers.
            ''' </summary>
            Friend Shared Function AndValue(ByVal left As Object, ByVal right As Object) As Object
                Return left And right
            End Function
        End Class
    End Module
End Namespace
