' Reads an id from the current request, checks it against the bounds of
' DynamicRuntime.Binder.e4gWW05gi, and on success splits the selected entry into fields that it
' copies into the page's own members. DispatchStates runs the whole path in a fixed order: request
' lookup, trim, numeric test, range test, split, then field-by-field assignment. The members it
' fills belong to this partial class, so other parts of the page read what it leaves behind. Only
' Prefix is written on every call, and _sourceValue is also written whenever the text is numeric.
' The Boolean result tells the caller whether the entry was loaded.
Partial Class style_aspx
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Returns True only when the request carries a numeric style id from 0 to the last
    ''' index of the style list. In that case it also copies every field of that style into the
    ''' page values. Otherwise it writes the error message and returns False.
    ''' </summary>
    Private Function DispatchStates() As Boolean
        ' Stays Nothing unless the id passes both checks, because it is only assigned inside the
        ' range test.
        Dim values As Object = Nothing
        Dim found As Object
        Dim result As Boolean

        result = False
        ' Kept as an Object and later tested with CompareObjects rather than a plain Boolean test;
        ' it flips to True only at the end of the success branch.
        found = False
        ' The request key comes from the shared string table by index, and trimming first means
        ' surrounding spaces do not make a number look non-numeric; for example, " 3 " becomes
        ' "3".
        Prefix = TrimText(GetRequestValue(GetRequest(Me), StringTable.Literals.TV5pDQq4N5(36216)))
        ' The numeric test runs before ToLong, so text such as "abc" never reaches the conversion
        ' and goes straight to the failure branch.
        If IsNumericValue(ToObjectValue(Prefix)) Then
            _sourceValue = ToLong(Prefix)
            ' Both ends are inclusive. For example, if the upper bound is 10, an id of 3 or 10
            ' passes, while -1 or 11 fails. This check keeps GetIndexedValue on the next line
            ' inside the entry list.
            If CompareObjects(_sourceValue, 0, False) >= 0 AndAlso CompareObjects(_sourceValue, GetUpperBound(DynamicRuntime.Binder.e4gWW05gi, 1), False) <= 0 Then
                ' The entry at the chosen index is turned into text and split on a separator taken
                ' from the string table, passing a count of -1 and CompareMethod.Binary, so
                ' separator matching is case-sensitive.
                values = SplitText(ToStringValue(GetIndexedValue(DynamicRuntime.Binder.e4gWW05gi, New Object() {ToObjectValue(_sourceValue)}, Nothing)), StringTable.Literals.TV5pDQq4N5(36224), -1, CompareMethod.Binary)
                ' Field positions are fixed. Field 0 goes to ErrorText and field 2 goes to Footer,
                ' and the highest index read below is 86, so an entry is expected to hold at least
                ' 87 fields.
                ErrorText = ToObjectValue(GetIndexedValue(values, New Object() {0}, Nothing))
                PageValue02 = ToObjectValue(GetIndexedValue(values, New Object() {1}, Nothing))
                Footer = ToObjectValue(GetIndexedValue(values, New Object() {2}, Nothing))
                PageValue04 = ToObjectValue(GetIndexedValue(values, New Object() {3}, Nothing))
                PageValue05 = ToObjectValue(GetIndexedValue(values, New Object() {4}, Nothing))
                PageValue06 = ToObjectValue(GetIndexedValue(values, New Object() {5}, Nothing))
                PageValue51 = ToObjectValue(GetIndexedValue(values, New Object() {6}, Nothing))
                PageValue52 = ToObjectValue(GetIndexedValue(values, New Object() {7}, Nothing))
                PageValue53 = ToObjectValue(GetIndexedValue(values, New Object() {8}, Nothing))
                PageValue54 = ToObjectValue(GetIndexedValue(values, New Object() {9}, Nothing))
                PageValue55 = ToObjectValue(GetIndexedValue(values, New Object() {10}, Nothing))
                PageValue57 = ToObjectValue(GetIndexedValue(values, New Object() {11}, Nothing))
                PageValue58 = ToObjectValue(GetIndexedValue(values, New Object() {12}, Nothing))
                PageValue59 = ToObjectValue(GetIndexedValue(values, New Object() {13}, Nothing))
                PageValue60 = ToObjectValue(GetIndexedValue(values, New Object() {14}, Nothing))
                PageValue61 = ToObjectValue(GetIndexedValue(values, New Object() {15}, Nothing))
                ' Member numbers do not follow field positions from here on. For example, field 16
                ' goes to PageValue08 and field 26 goes to PageValue07, so match on the index in
                ' the array literal, not on the name.
                PageValue08 = ToObjectValue(GetIndexedValue(values, New Object() {16}, Nothing))
                PageValue09 = ToObjectValue(GetIndexedValue(values, New Object() {17}, Nothing))
                PageValue10 = ToObjectValue(GetIndexedValue(values, New Object() {18}, Nothing))
                PageValue11 = ToObjectValue(GetIndexedValue(values, New Object() {19}, Nothing))
                PageValue12 = ToObjectValue(GetIndexedValue(values, New Object() {20}, Nothing))
                ' Field 21 is not read; the index jumps from 20 to 22.
                PageValue14 = ToObjectValue(GetIndexedValue(values, New Object() {22}, Nothing))
                PageValue15 = ToObjectValue(GetIndexedValue(values, New Object() {23}, Nothing))
                PageValue16 = ToObjectValue(GetIndexedValue(values, New Object() {24}, Nothing))
                PageValue17 = ToObjectValue(GetIndexedValue(values, New Object() {25}, Nothing))
                PageValue07 = ToObjectValue(GetIndexedValue(values, New Object() {26}, Nothing))
                ' Fields 27 and 28 are not read; the index jumps from 26 to 29.
                PageValue19 = ToObjectValue(GetIndexedValue(values, New Object() {29}, Nothing))
                PageValue22 = ToObjectValue(GetIndexedValue(values, New Object() {30}, Nothing))
                PageValue23 = ToObjectValue(GetIndexedValue(values, New Object() {31}, Nothing))
                PageValue24 = ToObjectValue(GetIndexedValue(values, New Object() {32}, Nothing))
                PageValue25 = ToObjectValue(GetIndexedValue(values, New Object() {33}, Nothing))
                PageValue26 = ToObjectValue(GetIndexedValue(values, New Object() {34}, Nothing))
                PageValue27 = ToObjectValue(GetIndexedValue(values, New Object() {35}, Nothing))
                PageValue28 = ToObjectValue(GetIndexedValue(values, New Object() {36}, Nothing))
                PageValue29 = ToObjectValue(GetIndexedValue(values, New Object() {37}, Nothing))
                PageValue30 = ToObjectValue(GetIndexedValue(values, New Object() {38}, Nothing))
                PageValue31 = ToObjectValue(GetIndexedValue(values, New Object() {39}, Nothing))
                PageValue32 = ToObjectValue(GetIndexedValue(values, New Object() {40}, Nothing))
                PageValue33 = ToObjectValue(GetIndexedValue(values, New Object() {41}, Nothing))
                PageValue34 = ToObjectValue(GetIndexedValue(values, New Object() {42}, Nothing))
                PageValue18 = ToObjectValue(GetIndexedValue(values, New Object() {43}, Nothing))
                PageValue56 = ToObjectValue(GetIndexedValue(values, New Object() {44}, Nothing))
                PageValue62 = ToObjectValue(GetIndexedValue(values, New Object() {45}, Nothing))
                PageValue35 = ToObjectValue(GetIndexedValue(values, New Object() {46}, Nothing))
                PageValue36 = ToObjectValue(GetIndexedValue(values, New Object() {47}, Nothing))
                PageValue37 = ToObjectValue(GetIndexedValue(values, New Object() {48}, Nothing))
                PageValue38 = ToObjectValue(GetIndexedValue(values, New Object() {49}, Nothing))
                PageValue39 = ToObjectValue(GetIndexedValue(values, New Object() {50}, Nothing))
                PageValue40 = ToObjectValue(GetIndexedValue(values, New Object() {51}, Nothing))
                PageValue41 = ToObjectValue(GetIndexedValue(values, New Object() {52}, Nothing))
                PageValue42 = ToObjectValue(GetIndexedValue(values, New Object() {53}, Nothing))
                PageValue43 = ToObjectValue(GetIndexedValue(values, New Object() {54}, Nothing))
                PageValue44 = ToObjectValue(GetIndexedValue(values, New Object() {55}, Nothing))
                PageValue45 = ToObjectValue(GetIndexedValue(values, New Object() {56}, Nothing))
                PageValue46 = ToObjectValue(GetIndexedValue(values, New Object() {57}, Nothing))
                PageValue47 = ToObjectValue(GetIndexedValue(values, New Object() {58}, Nothing))
                PageValue48 = ToObjectValue(GetIndexedValue(values, New Object() {59}, Nothing))
                PageValue49 = ToObjectValue(GetIndexedValue(values, New Object() {60}, Nothing))
                PageValue50 = ToObjectValue(GetIndexedValue(values, New Object() {61}, Nothing))
                PageValue63 = ToObjectValue(GetIndexedValue(values, New Object() {62}, Nothing))
                PageValue64 = ToObjectValue(GetIndexedValue(values, New Object() {63}, Nothing))
                PageValue65 = ToObjectValue(GetIndexedValue(values, New Object() {64}, Nothing))
                PageValue66 = ToObjectValue(GetIndexedValue(values, New Object() {65}, Nothing))
                PageValue68 = ToObjectValue(GetIndexedValue(values, New Object() {66}, Nothing))
                PageValue69 = ToObjectValue(GetIndexedValue(values, New Object() {67}, Nothing))
                PageValue70 = ToObjectValue(GetIndexedValue(values, New Object() {68}, Nothing))
                ' Field 69 goes to PageValue20, and fields 71 and 76 later go to PageValue13 and
                ' PageValue67, so names continue to diverge from positions.
                PageValue20 = ToObjectValue(GetIndexedValue(values, New Object() {69}, Nothing))
                PageValue71 = ToObjectValue(GetIndexedValue(values, New Object() {70}, Nothing))
                PageValue13 = ToObjectValue(GetIndexedValue(values, New Object() {71}, Nothing))
                PageValue72 = ToObjectValue(GetIndexedValue(values, New Object() {72}, Nothing))
                PageValue73 = ToObjectValue(GetIndexedValue(values, New Object() {73}, Nothing))
                PageValue74 = ToObjectValue(GetIndexedValue(values, New Object() {74}, Nothing))
                PageValue75 = ToObjectValue(GetIndexedValue(values, New Object() {75}, Nothing))
                PageValue67 = ToObjectValue(GetIndexedValue(values, New Object() {76}, Nothing))
                PageValue21 = ToObjectValue(GetIndexedValue(values, New Object() {77}, Nothing))
                PageValue76 = ToObjectValue(GetIndexedValue(values, New Object() {78}, Nothing))
                PageValue77 = ToObjectValue(GetIndexedValue(values, New Object() {79}, Nothing))
                PageValue78 = ToObjectValue(GetIndexedValue(values, New Object() {80}, Nothing))
                PageValue79 = ToObjectValue(GetIndexedValue(values, New Object() {81}, Nothing))
                PageValue80 = ToObjectValue(GetIndexedValue(values, New Object() {82}, Nothing))
                PageValue81 = ToObjectValue(GetIndexedValue(values, New Object() {83}, Nothing))
                PageValue82 = ToObjectValue(GetIndexedValue(values, New Object() {84}, Nothing))
                PageValue83 = ToObjectValue(GetIndexedValue(values, New Object() {85}, Nothing))
                PageValue84 = ToObjectValue(GetIndexedValue(values, New Object() {86}, Nothing))
                ' Set only after every assignment above has run, so a True here means the whole
                ' field list was copied.
                found = True
            End If
        End If

        ' CompareObjects returns nonzero when found differs from False, which happens only when
        ' the success branch reached its last line.
        If CompareObjects(found, False, False) <> 0 Then
            result = True
        Else
            ' This is reached for a missing, non-numeric, negative or too-large id. The message text
            ' comes from the shared string table, not from this page.
            DisposeValue(StringTable.Literals.TV5pDQq4N5(36234))
        End If
        ' On the failure path this stays False, and the message has already been passed to
        ' DisposeValue before returning.
        Return result
    End Function

End Class
