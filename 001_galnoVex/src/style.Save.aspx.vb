Partial Public Class style_aspx
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' Untyped, so each holds an Object; these four and the other PageValue members are written, in
    ''' a fixed order, into the entry that ValidateEditorState builds.
    ''' </summary>
    Dim PageValue14
    Dim PageValue19
    Dim PageValue34
    Dim PageValue59


    ''' <summary>
    ''' Returns True only after the request value passes three checks in turn and the matching slot
    ''' of DynamicRuntime.Binder.e4gWW05gi has been rewritten; each failed check calls DisposeValue
    ''' with its own literal and returns False with nothing changed.
    ''' </summary>
    Private Function ValidateEditorState() As Boolean
        ValidateEditorState = False

        ' Prefix is shared with SaveAndNotify, which indexes the same slot with it and does no
        ' checks of its own, so it relies on this validation having passed.
        Prefix = Trim(Request(StringTable.Literals.TV5pDQq4N5(39618)))
        ' IsNumeric also accepts decimals such as "2.5", which the later CLng calls round (to 2
        ' here) before the range test and the indexing.
        If Not IsNumeric(Prefix) Then
            DisposeValue(StringTable.Literals.TV5pDQq4N5(40574))
            Exit Function
        End If

        ' The check passes when the returned value equals Prefix as text or is -1: for Prefix "3",
        ' a return of 3 or -1 goes on and a return of 5 stops. Both sides of And are always
        ' evaluated.
        Dim savedValue = InvokeSaveOption(Me, ErrorText)
        If CStr(savedValue) <> Prefix And savedValue <> -1 Then
            DisposeValue(StringTable.Literals.TV5pDQq4N5(39626))
            Exit Function
        End If

        ' Element 0 is never reachable: with an upper bound of 10, Prefix 1 to 10 passes and 0 or
        ' 11 is rejected.
        If CLng(Prefix) < 1 Or CLng(Prefix) > UBound(DynamicRuntime.Binder.e4gWW05gi) Then
            DisposeValue(StringTable.Literals.TV5pDQq4N5(39666))
            Exit Function
        End If

        Dim firstPart = Split(CStr(DynamicRuntime.Binder.e4gWW05gi(CLng(Prefix))), StringTable.Literals.TV5pDQq4N5(39716))(0)

        ' Replaces the whole slot with ErrorText first, then the PageValue members and Footer,
        ' each preceded by its own separator literal. The values are not in numeric order
        ' (PageValue07 follows PageValue17, PageValue13 follows PageValue71), so a value's
        ' position in this expression, not its number, decides where it lands in the stored text.
        DynamicRuntime.Binder.e4gWW05gi(CLng(Prefix)) = ErrorText & StringTable.Literals.TV5pDQq4N5(39726) & PageValue02 & StringTable.Literals.TV5pDQq4N5(39736) & Footer &
            StringTable.Literals.TV5pDQq4N5(39746) & PageValue04 & StringTable.Literals.TV5pDQq4N5(39756) & PageValue05 &
            StringTable.Literals.TV5pDQq4N5(39766) & PageValue06 & StringTable.Literals.TV5pDQq4N5(39776) & PageValue51 &
            StringTable.Literals.TV5pDQq4N5(39786) & PageValue52 & StringTable.Literals.TV5pDQq4N5(39796) & PageValue53 &
            StringTable.Literals.TV5pDQq4N5(39806) & PageValue54 & StringTable.Literals.TV5pDQq4N5(39816) & PageValue55 &
            StringTable.Literals.TV5pDQq4N5(39826) & PageValue57 & StringTable.Literals.TV5pDQq4N5(39836) & PageValue58 &
            StringTable.Literals.TV5pDQq4N5(39846) & PageValue59 & StringTable.Literals.TV5pDQq4N5(39856) & PageValue60 &
            StringTable.Literals.TV5pDQq4N5(39866) & PageValue61 & StringTable.Literals.TV5pDQq4N5(39876) & PageValue08 &
            StringTable.Literals.TV5pDQq4N5(39886) & PageValue09 & StringTable.Literals.TV5pDQq4N5(39896) & PageValue10 &
            StringTable.Literals.TV5pDQq4N5(39906) & PageValue11 & StringTable.Literals.TV5pDQq4N5(39916) & PageValue12 &
            StringTable.Literals.TV5pDQq4N5(39926) & PageValue14 & StringTable.Literals.TV5pDQq4N5(39942) & PageValue15 &
            StringTable.Literals.TV5pDQq4N5(39952) & PageValue16 & StringTable.Literals.TV5pDQq4N5(39962) & PageValue17 &
            StringTable.Literals.TV5pDQq4N5(39972) & PageValue07 & StringTable.Literals.TV5pDQq4N5(39982) & PageValue19 &
            StringTable.Literals.TV5pDQq4N5(40004) & PageValue22 & StringTable.Literals.TV5pDQq4N5(40014) & PageValue23 &
            StringTable.Literals.TV5pDQq4N5(40024) & PageValue24 & StringTable.Literals.TV5pDQq4N5(40034) & PageValue25 &
            StringTable.Literals.TV5pDQq4N5(40044) & PageValue26 & StringTable.Literals.TV5pDQq4N5(40054) & PageValue27 &
            StringTable.Literals.TV5pDQq4N5(40064) & PageValue28 & StringTable.Literals.TV5pDQq4N5(40074) & PageValue29 &
            StringTable.Literals.TV5pDQq4N5(40084) & PageValue30 & StringTable.Literals.TV5pDQq4N5(40094) & PageValue31 &
            StringTable.Literals.TV5pDQq4N5(40104) & PageValue32 & StringTable.Literals.TV5pDQq4N5(40114) & PageValue33 &
            StringTable.Literals.TV5pDQq4N5(40124) & PageValue34 & StringTable.Literals.TV5pDQq4N5(40134) & PageValue18 &
            StringTable.Literals.TV5pDQq4N5(40144) & PageValue56 & StringTable.Literals.TV5pDQq4N5(40154) & PageValue62 &
            StringTable.Literals.TV5pDQq4N5(40164) & PageValue35 & StringTable.Literals.TV5pDQq4N5(40174) & PageValue36 &
            StringTable.Literals.TV5pDQq4N5(40184) & PageValue37 & StringTable.Literals.TV5pDQq4N5(40194) & PageValue38 &
            StringTable.Literals.TV5pDQq4N5(40204) & PageValue39 & StringTable.Literals.TV5pDQq4N5(40214) & PageValue40 &
            StringTable.Literals.TV5pDQq4N5(40224) & PageValue41 & StringTable.Literals.TV5pDQq4N5(40234) & PageValue42 &
            StringTable.Literals.TV5pDQq4N5(40244) & PageValue43 & StringTable.Literals.TV5pDQq4N5(40254) & PageValue44 &
            StringTable.Literals.TV5pDQq4N5(40264) & PageValue45 & StringTable.Literals.TV5pDQq4N5(40274) & PageValue46 &
            StringTable.Literals.TV5pDQq4N5(40284) & PageValue47 & StringTable.Literals.TV5pDQq4N5(40294) & PageValue48 &
            StringTable.Literals.TV5pDQq4N5(40304) & PageValue49 & StringTable.Literals.TV5pDQq4N5(40314) & PageValue50 &
            StringTable.Literals.TV5pDQq4N5(40324) & PageValue63 & StringTable.Literals.TV5pDQq4N5(40334) & PageValue64 &
            StringTable.Literals.TV5pDQq4N5(40344) & PageValue65 & StringTable.Literals.TV5pDQq4N5(40354) & PageValue66 &
            StringTable.Literals.TV5pDQq4N5(40364) & PageValue68 & StringTable.Literals.TV5pDQq4N5(40374) & PageValue69 &
            StringTable.Literals.TV5pDQq4N5(40384) & PageValue70 & StringTable.Literals.TV5pDQq4N5(40394) & PageValue20 &
            StringTable.Literals.TV5pDQq4N5(40404) & PageValue71 & StringTable.Literals.TV5pDQq4N5(40414) & PageValue13 &
            StringTable.Literals.TV5pDQq4N5(40424) & PageValue72 & StringTable.Literals.TV5pDQq4N5(40434) & PageValue73 &
            StringTable.Literals.TV5pDQq4N5(40444) & PageValue74 & StringTable.Literals.TV5pDQq4N5(40454) & PageValue75 &
            StringTable.Literals.TV5pDQq4N5(40464) & PageValue67 & StringTable.Literals.TV5pDQq4N5(40474) & PageValue21 &
            StringTable.Literals.TV5pDQq4N5(40484) & PageValue76 & StringTable.Literals.TV5pDQq4N5(40494) & PageValue77 &
            StringTable.Literals.TV5pDQq4N5(40504) & PageValue78 & StringTable.Literals.TV5pDQq4N5(40514) & PageValue79 &
            StringTable.Literals.TV5pDQq4N5(40524) & PageValue80 & StringTable.Literals.TV5pDQq4N5(40534) & PageValue81 &
            StringTable.Literals.TV5pDQq4N5(40544) & PageValue82 & StringTable.Literals.TV5pDQq4N5(40554) & PageValue83 &
            StringTable.Literals.TV5pDQq4N5(40564) & PageValue84

        ' Called only after the slot has been changed, as SaveAndNotify also does after clearing
        ' it.
        PrepareBridge()

        ' Prefix is placed three times into the confirmation built from literal pieces.
        InvokeShowMessage(Me, StringTable.Literals.TV5pDQq4N5(40624) & Prefix & StringTable.Literals.TV5pDQq4N5(40776) & Prefix &
            StringTable.Literals.TV5pDQq4N5(40898) & Prefix & StringTable.Literals.TV5pDQq4N5(41000))

        ' Reached only when every check passed and the slot was rewritten.
        ValidateEditorState = True

    End Function


    ''' <summary>
    ''' Empties the slot selected by Prefix rather than removing it, so the array length and other
    ''' indexes stay the same; Prefix must already hold a numeric, in-range value, since neither
    ''' CLng nor the index is checked here.
    ''' </summary>
    Private Sub SaveAndNotify()
        DynamicRuntime.Binder.e4gWW05gi(CLng(Prefix)) = ""
        PrepareBridge()
        InvokeShowError(Me, StringTable.Literals.TV5pDQq4N5(41030))
    End Sub


    ''' <summary>
    ''' Writes ErrorText, PageValue05 and PageValue06 straight into the response between literal
    ''' pieces, in that order.
    ''' </summary>
    Private Sub BindEditorScripts()
        Response.Write(StringTable.Literals.TV5pDQq4N5(41036) & ErrorText & StringTable.Literals.TV5pDQq4N5(41482) & PageValue05 &
            StringTable.Literals.TV5pDQq4N5(41558) & PageValue06 & StringTable.Literals.TV5pDQq4N5(41582))
    End Sub


    ''' <summary>
    ''' Follows the same pattern as BindEditorScripts, but the output starts with
    ''' GetBridgeValue(ErrorText) before ErrorText itself, PageValue05 and PageValue06.
    ''' </summary>
    Private Sub RegisterEditorScript()
        Response.Write(StringTable.Literals.TV5pDQq4N5(41636) & GetBridgeValue(ErrorText) & StringTable.Literals.TV5pDQq4N5(41770) & ErrorText &
            StringTable.Literals.TV5pDQq4N5(42076) & PageValue05 & StringTable.Literals.TV5pDQq4N5(42160) & PageValue06 &
            StringTable.Literals.TV5pDQq4N5(42184))
    End Sub


End Class
