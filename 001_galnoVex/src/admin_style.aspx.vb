Imports System.Web
Imports System.Web.UI
Imports System.Web.UI.WebControls

Partial Class style_aspx
	Inherits Page

	''' <summary>
	''' All fields are Object and become text only when concatenated. A field still Nothing adds an
	''' empty string, so the fields after it keep their positions.
	''' </summary>
	Private PageValue02 As Object
	Private Footer As Object
	Private PageValue04 As Object
	Private PageValue05 As Object
	Private PageValue06 As Object
	Private PageValue07, PageValue08, PageValue09, PageValue10, PageValue11 As Object
	Private PageValue12, PageValue13, IXTEY8qTxx, PageValue15, PageValue16 As Object
	Private PageValue17, PageValue18, WHJE9LwyLk, PageValue20, PageValue21 As Object
	Private PageValue22, PageValue23, PageValue24, PageValue25, PageValue26 As Object
	Private PageValue27, PageValue28, PageValue29, PageValue30, PageValue31 As Object
	Private PageValue32, PageValue33, ityEbVersf, PageValue35, PageValue36 As Object
	Private PageValue37, PageValue38, PageValue39, PageValue40, PageValue41 As Object
	Private PageValue42, PageValue43, PageValue44, PageValue45, PageValue46 As Object
	Private PageValue47, PageValue48, PageValue49, PageValue50, PageValue51 As Object
	Private PageValue52, PageValue53, PageValue54, PageValue55, PageValue56 As Object
	Private PageValue57, PageValue58, LIEXBfJFTE, PageValue60, PageValue61 As Object
	Private PageValue62, PageValue63, PageValue64, PageValue65, PageValue66 As Object
	Private PageValue67, PageValue68, PageValue69, PageValue70, PageValue71 As Object
	Private PageValue72, PageValue73, PageValue74, PageValue75, PageValue76 As Object
	Private PageValue77, PageValue78, PageValue79, PageValue80, PageValue81 As Object
	Private PageValue82, PageValue83, PageValue84 As Object

	''' <summary>
	''' Adds one style record to the stored list. Returns False if the name check rejects it, or
	''' True after appending and confirming. NoInlining keeps it out of its callers' compiled
	''' bodies.
	''' </summary>
	<System.Runtime.CompilerServices.MethodImpl(System.Runtime.CompilerServices.MethodImplOptions.NoInlining)>
	Private Function TrySaveContent() As Boolean
		Dim o As Object

		' The add goes ahead only when this returns -1. Any other result exits before the array is
		' touched, so a rejected name appends nothing.
		If InvokeSaveOption(Me, ErrorText) <> -1 Then
			DisposeValue(StringTable.Literals.TV5pDQq4N5(38552))
			Return False
		End If

		' The new record's index is one past the current upper bound. With entries 0..4, UBound is
		' 4 and o is 5. With an empty array, UBound is -1 and o is 0.
		o = UBound(DynamicRuntime.Binder.e4gWW05gi, 1) + 1
		' Preserve keeps the existing records. Only the array grows by one slot, which the next
		' statement fills.
		ReDim Preserve DynamicRuntime.Binder.e4gWW05gi(CInt(o))
		' Each field's slot in the record is fixed by its place in this chain, not by its member
		' number: PageValue51 follows PageValue06, and PageValue07 comes late. Reordering changes
		' the layout of every record added from then on, while stored records keep the old one.
		DynamicRuntime.Binder.e4gWW05gi(o) = ErrorText & StringTable.Literals.TV5pDQq4N5(38592) & PageValue02 &
			StringTable.Literals.TV5pDQq4N5(38602) & Footer &
			StringTable.Literals.TV5pDQq4N5(38612) & PageValue04 &
			StringTable.Literals.TV5pDQq4N5(38622) & PageValue05 &
			StringTable.Literals.TV5pDQq4N5(38632) & PageValue06 &
			StringTable.Literals.TV5pDQq4N5(38642) & PageValue51 &
			StringTable.Literals.TV5pDQq4N5(38652) & PageValue52 &
			StringTable.Literals.TV5pDQq4N5(38662) & PageValue53 &
			StringTable.Literals.TV5pDQq4N5(38672) & PageValue54 &
			StringTable.Literals.TV5pDQq4N5(38682) & PageValue55 &
			StringTable.Literals.TV5pDQq4N5(38692) & PageValue57 &
			StringTable.Literals.TV5pDQq4N5(38702) & PageValue58 &
			StringTable.Literals.TV5pDQq4N5(38712) & LIEXBfJFTE &
			StringTable.Literals.TV5pDQq4N5(38722) & PageValue60 &
			StringTable.Literals.TV5pDQq4N5(38732) & PageValue61 &
			StringTable.Literals.TV5pDQq4N5(38742) & PageValue08 &
			StringTable.Literals.TV5pDQq4N5(38752) & PageValue09 &
			StringTable.Literals.TV5pDQq4N5(38762) & PageValue10 &
			StringTable.Literals.TV5pDQq4N5(38772) & PageValue11 &
			StringTable.Literals.TV5pDQq4N5(38782) & PageValue12 &
			StringTable.Literals.TV5pDQq4N5(38792) & IXTEY8qTxx &
			StringTable.Literals.TV5pDQq4N5(38808) & PageValue15 &
			StringTable.Literals.TV5pDQq4N5(38818) & PageValue16 &
			StringTable.Literals.TV5pDQq4N5(38828) & PageValue17 &
			StringTable.Literals.TV5pDQq4N5(38838) & PageValue07 &
			StringTable.Literals.TV5pDQq4N5(38848) & WHJE9LwyLk &
			StringTable.Literals.TV5pDQq4N5(38870) & PageValue22 &
			StringTable.Literals.TV5pDQq4N5(38880) & PageValue23 &
			StringTable.Literals.TV5pDQq4N5(38890) & PageValue24 &
			StringTable.Literals.TV5pDQq4N5(38900) & PageValue25 &
			StringTable.Literals.TV5pDQq4N5(38910) & PageValue26 &
			StringTable.Literals.TV5pDQq4N5(38920) & PageValue27 &
			StringTable.Literals.TV5pDQq4N5(38930) & PageValue28 &
			StringTable.Literals.TV5pDQq4N5(38940) & PageValue29 &
			StringTable.Literals.TV5pDQq4N5(38950) & PageValue30 &
			StringTable.Literals.TV5pDQq4N5(38960) & PageValue31 &
			StringTable.Literals.TV5pDQq4N5(38970) & PageValue32 &
			StringTable.Literals.TV5pDQq4N5(38980) & PageValue33 &
			StringTable.Literals.TV5pDQq4N5(38990) & ityEbVersf &
			StringTable.Literals.TV5pDQq4N5(39000) & PageValue18 &
			StringTable.Literals.TV5pDQq4N5(39010) & PageValue56 &
			StringTable.Literals.TV5pDQq4N5(39020) & PageValue62 &
			StringTable.Literals.TV5pDQq4N5(39030) & PageValue35 &
			StringTable.Literals.TV5pDQq4N5(39040) & PageValue36 &
			StringTable.Literals.TV5pDQq4N5(39050) & PageValue37 &
			StringTable.Literals.TV5pDQq4N5(39060) & PageValue38 &
			StringTable.Literals.TV5pDQq4N5(39070) & PageValue39 &
			StringTable.Literals.TV5pDQq4N5(39080) & PageValue40 &
			StringTable.Literals.TV5pDQq4N5(39090) & PageValue41 &
			StringTable.Literals.TV5pDQq4N5(39100) & PageValue42 &
			StringTable.Literals.TV5pDQq4N5(39110) & PageValue43 &
			StringTable.Literals.TV5pDQq4N5(39120) & PageValue44 &
			StringTable.Literals.TV5pDQq4N5(39130) & PageValue45 &
			StringTable.Literals.TV5pDQq4N5(39140) & PageValue46 &
			StringTable.Literals.TV5pDQq4N5(39150) & PageValue47 &
			StringTable.Literals.TV5pDQq4N5(39160) & PageValue48 &
			StringTable.Literals.TV5pDQq4N5(39170) & PageValue49 &
			StringTable.Literals.TV5pDQq4N5(39180) & PageValue50 &
			StringTable.Literals.TV5pDQq4N5(39190) & PageValue63 &
			StringTable.Literals.TV5pDQq4N5(39200) & PageValue64 &
			StringTable.Literals.TV5pDQq4N5(39210) & PageValue65 &
			StringTable.Literals.TV5pDQq4N5(39220) & PageValue66 &
			StringTable.Literals.TV5pDQq4N5(39230) & PageValue68 &
			StringTable.Literals.TV5pDQq4N5(39240) & PageValue69 &
			StringTable.Literals.TV5pDQq4N5(39250) & PageValue70 &
			StringTable.Literals.TV5pDQq4N5(39260) & PageValue20 &
			StringTable.Literals.TV5pDQq4N5(39270) & PageValue71 &
			StringTable.Literals.TV5pDQq4N5(39280) & PageValue13 &
			StringTable.Literals.TV5pDQq4N5(39290) & PageValue72 &
			StringTable.Literals.TV5pDQq4N5(39300) & PageValue73 &
			StringTable.Literals.TV5pDQq4N5(39310) & PageValue74 &
			StringTable.Literals.TV5pDQq4N5(39320) & PageValue75 &
			StringTable.Literals.TV5pDQq4N5(39330) & PageValue67 &
			StringTable.Literals.TV5pDQq4N5(39340) & PageValue21 &
			StringTable.Literals.TV5pDQq4N5(39350) & PageValue76 &
			StringTable.Literals.TV5pDQq4N5(39360) & PageValue77 &
			StringTable.Literals.TV5pDQq4N5(39370) & PageValue78 &
			StringTable.Literals.TV5pDQq4N5(39380) & PageValue79 &
			StringTable.Literals.TV5pDQq4N5(39390) & PageValue80 &
			StringTable.Literals.TV5pDQq4N5(39400) & PageValue81 &
			StringTable.Literals.TV5pDQq4N5(39410) & PageValue82 &
			StringTable.Literals.TV5pDQq4N5(39420) & PageValue83 &
			StringTable.Literals.TV5pDQq4N5(39430) & PageValue84

		PrepareBridge()
		' The message reports o, the index the record was stored at, such as 5 in the example
		' above.
		InvokeShowMessage(Me, StringTable.Literals.TV5pDQq4N5(39440) & o & StringTable.Literals.TV5pDQq4N5(39582))
		' True is returned only on the path where a record was appended.
		Return True
	End Function

End Class
