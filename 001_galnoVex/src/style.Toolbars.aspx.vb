Partial Class style_aspx
    Inherits System.Web.UI.Page

    Private _pageCount As Object

    ''' <summary>
    ''' Renders the entries of DynamicRuntime.Binder.Items whose first field equals Prefix, and
    ''' writes them to the response in a single call. Each row is keyed by its array index, which
    ''' RenderStyleRows and RemoveStyle later read back.
    ''' </summary>
    Private Sub BuildStyleList()
        Dim e, o, t, u, v, w, x
        InvokeShowMessage(Me, StringTable.Literals.GetString(42268) & GetBridgeValue(ErrorText) & StringTable.Literals.GetString(42306))
        ' When _pageCount is 1 the leading block t is empty. Otherwise t embeds the next free
        ' number x.
        If _pageCount = 1 Then
            t = ""
        Else
            x = 0
            ' Scanning starts at index 1, so slot 0 is never read. Any matching entry must split
            ' into at least four fields, because e(3) is converted with CLng.
            For o = 1 To UBound(DynamicRuntime.Binder.Items)
                e = Split(CStr(DynamicRuntime.Binder.Items(o)), StringTable.Literals.GetString(42336))
                If e(0) = Prefix Then
                    If CLng(e(3)) > x Then
                        x = CLng(e(3))
                    End If
                End If
            Next
            ' x is one more than the largest field 3 among matching entries, and 1 when none
            ' match. For example, values 2 and 5 give x = 6.
            x = x + 1
            t = StringTable.Literals.GetString(42346) & Prefix & StringTable.Literals.GetString(42512) & x & StringTable.Literals.GetString(42754) & x & StringTable.Literals.GetString(42860)
        End If
        v = StringTable.Literals.GetString(43026) & Prefix & StringTable.Literals.GetString(43066)
        For o = 1 To UBound(DynamicRuntime.Binder.Items)
            e = Split(CStr(DynamicRuntime.Binder.Items(o)), StringTable.Literals.GetString(43518))
            If e(0) = Prefix Then
                ' u embeds Prefix and the index o, so the generated controls name the exact slot
                ' they act on.
                u = StringTable.Literals.GetString(43528) & Prefix & StringTable.Literals.GetString(43558) & o & StringTable.Literals.GetString(43618)
                u = u & StringTable.Literals.GetString(43642) & Prefix & StringTable.Literals.GetString(43674) & o & StringTable.Literals.GetString(43728)
                v = v & StringTable.Literals.GetString(43748) & o & StringTable.Literals.GetString(43794) & o & StringTable.Literals.GetString(43896) & GetBridgeItem(e(2)) & StringTable.Literals.GetString(43918) & o & StringTable.Literals.GetString(44068) & e(3) & StringTable.Literals.GetString(44090) & u & StringTable.Literals.GetString(44154)
            End If
        Next
        w = StringTable.Literals.GetString(44178)
        v = v & w & StringTable.Literals.GetString(44344)
        Response.Write(t & v)
    End Sub

    ''' <summary>
    ''' Returns False and calls DisposeValue when the trimmed first value is empty or the second is
    ''' not numeric. Otherwise it appends one entry and returns True.
    ''' </summary>
    Private Function ValidateStyles() As Boolean
        Dim o, t, u
        ValidateStyles = False
        t = Trim(Request(StringTable.Literals.GetString(44378)))
        u = Trim(Request(StringTable.Literals.GetString(44394)))
        If t = "" Then
            DisposeValue(StringTable.Literals.GetString(44412))
            Exit Function
        End If
        If Not IsNumeric(u) Then
            DisposeValue(StringTable.Literals.GetString(44434))
            Exit Function
        End If
        ' ReDim Preserve grows the array by one and keeps every existing entry, so the new entry
        ' takes index UBound + 1 and earlier indices stay the same.
        o = UBound(DynamicRuntime.Binder.Items) + 1
        ReDim Preserve DynamicRuntime.Binder.Items(o)
        DynamicRuntime.Binder.Items(o) = Prefix & StringTable.Literals.GetString(44476) & t & StringTable.Literals.GetString(44492) & u
        ' PrepareBridge runs after each change to Items, here and in the other two methods.
        PrepareBridge()
        Response.Write(StringTable.Literals.GetString(44502) & GetBridgeValue(t) & StringTable.Literals.GetString(44584))
        InvokeShowError(Me, StringTable.Literals.GetString(44628) & Prefix)
        ValidateStyles = True
    End Function

    Private Sub RenderStyleRows()
        Dim e, o, t, u
        For o = 1 To UBound(DynamicRuntime.Binder.Items)
            e = Split(CStr(DynamicRuntime.Binder.Items(o)), StringTable.Literals.GetString(44670))
            If e(0) = Prefix Then
                ' Request fields are named with the suffix o, matching the indices that
                ' BuildStyleList rendered.
                t = Trim(Request(StringTable.Literals.GetString(44680) & o))
                u = Trim(Request(StringTable.Literals.GetString(44696) & o))
                ' An invalid row gets an empty field 0. That drops it from every later Prefix
                ' match without moving any other index.
                If t = "" Or Not IsNumeric(u) Then
                    e(0) = ""
                    t = ""
                End If
                DynamicRuntime.Binder.Items(o) = e(0) & StringTable.Literals.GetString(44714) & e(1) & StringTable.Literals.GetString(44724) & t & StringTable.Literals.GetString(44734) & u
            End If
        Next
        PrepareBridge()
        Response.Write(StringTable.Literals.GetString(44744))
        InvokeShowError(Me, StringTable.Literals.GetString(44862) & Prefix)
    End Sub

    Private Sub RemoveStyle()
        Dim e, o
        e = Trim(Request(StringTable.Literals.GetString(44904)))
        If Not IsNumeric(e) Then
            Exit Sub
        End If
        ' CDbl is checked against 1 and UBound before CLng runs, so values that are non-integral
        ' in the range still pass and are then rounded by CLng.
        If CDbl(e) < 1 Or CDbl(e) > UBound(DynamicRuntime.Binder.Items) Then
            Exit Sub
        End If
        o = CLng(e)
        ' Only an entry belonging to the current Prefix can be removed.
        If Not (Split(CStr(DynamicRuntime.Binder.Items(o)), StringTable.Literals.GetString(44670))(0) = Prefix) Then
            Exit Sub
        End If
        ' The slot is blanked rather than deleted, so the indices of the other entries stay
        ' stable.
        DynamicRuntime.Binder.Items(o) = ""
        PrepareBridge()
        Response.Write(StringTable.Literals.GetString(44918) & e & StringTable.Literals.GetString(45006))
        InvokeShowError(Me, StringTable.Literals.GetString(45050) & Prefix)
    End Sub

End Class
