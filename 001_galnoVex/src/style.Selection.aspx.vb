' Lets a user pick one entry of DynamicRuntime.Binder.Styles by a numeric row index from the
' request and change its second field. CheckSelection validates the index, splits the stored row
' and keeps its fields in page fields. RenderPage and UpdateSelection then read those page fields.
' CheckSelection must therefore run first.
Imports Microsoft.VisualBasic
Imports System
Imports System.Web
Partial Public Class style_aspx
	Inherits System.Web.UI.Page

	''' <summary>
	''' Set by CheckSelection and reused by RenderPage and UpdateSelection, so the same row is shown
	''' and saved.
	''' </summary>
	Dim RowIndex
	Dim FirstValue
	Dim ResultValue
	Dim SecondValue

	'检查选中的样式
	Private Function CheckSelection() As Boolean
		'/// 初始化 ///
		Dim aItem, bFound

		CheckSelection = False
		bFound = False

		'/// 读取并分离选中项 ///
		RowIndex = TrimText(GetRequestValue(GetRequest(Me), StringTable.Literals.GetString(45092)))
		If IsNumericValue(RowIndex) Then
			' Accepts only 1 through UBound: with UBound 5, the values 1 to 5 pass, while 0 and 6
			' do not.
			If ToLong(RowIndex) <= UBound(DynamicRuntime.Binder.Styles, 1) And ToLong(RowIndex) > 0 Then
				' A limit of -1 keeps every field, but the row needs at least four fields or
				' aItem(3) fails.
				aItem = Split(CStr(DynamicRuntime.Binder.Styles(ToLong(RowIndex))), StringTable.Literals.GetString(45114), -1, CompareMethod.Binary)
				FirstValue = aItem(2)
				ResultValue = aItem(3)
				SecondValue = aItem(1)
				bFound = True
			End If
		End If

		' With a non-numeric or out-of-range index, CheckSelection returns False after calling
		' DisposeValue.
		If bFound = False Then
			DisposeValue(StringTable.Literals.GetString(45124))
		Else
			CheckSelection = True
		End If
	End Function

	'输出页面
	Private Sub RenderPage()
		ShowMessage(StringTable.Literals.GetString(45176) & DynamicRuntime.Binder.EncodeText(ErrorText) & StringTable.Literals.GetString(45250) & DynamicRuntime.Binder.EncodeText(FirstValue) & StringTable.Literals.GetString(45336))
		Response.Write(StringTable.Literals.GetString(45362))
		Response.Write(StringTable.Literals.GetString(45490))
		Response.Write(StringTable.Literals.GetString(45614) & Prefix & StringTable.Literals.GetString(45804) & RowIndex & StringTable.Literals.GetString(45830) & DynamicRuntime.Binder.EncodeText(SecondValue) & StringTable.Literals.GetString(47784))
		Response.Write(StringTable.Literals.GetString(47986))
		Response.Write(StringTable.Literals.GetString(48046) & Footer & StringTable.Literals.GetString(48088))
		Response.Write(StringTable.Literals.GetString(48098))
		ShowMessage(StringTable.Literals.GetString(48120))
	End Sub

	'保存选中项的修改
	Private Sub UpdateSelection()
		'/// 初始化 ///
		Dim sValue, nIndex, aItem

		'/// 合并内容并执行保存 ///
		sValue = TrimText(GetRequestValue(GetRequest(Me), StringTable.Literals.GetString(48294)))
		' No bounds check is made here, so it depends on CheckSelection having accepted RowIndex.
		nIndex = ToLong(RowIndex)
		aItem = Split(CStr(DynamicRuntime.Binder.Styles(nIndex)), StringTable.Literals.GetString(48314), -1, CompareMethod.Binary)
		' Only field 1 is replaced and fields 0, 2 and 3 are kept. Any field past index 3 is
		' dropped, so a five-field row is saved with four.
		DynamicRuntime.Binder.Styles(nIndex) = aItem(0) & StringTable.Literals.GetString(48324) & sValue & StringTable.Literals.GetString(48334) & aItem(2) & StringTable.Literals.GetString(48344) & aItem(3)
		' Called only after the in-memory row is rebuilt, so the saved data includes the new
		' value.
		DynamicRuntime.Binder.SaveStyles()

		'/// 保存成功时的信息提示 ///
		ShowMessage(StringTable.Literals.GetString(48354) & Prefix & StringTable.Literals.GetString(48516) & Prefix & StringTable.Literals.GetString(48638) & Prefix & StringTable.Literals.GetString(48736) & RowIndex & StringTable.Literals.GetString(48762))
	End Sub

	'显示错误信息
	Private Sub ShowError(ByVal msg)
		Response.Write(StringTable.Literals.GetString(48802) & msg & StringTable.Literals.GetString(48892))
		' Ends the response, so nothing after ShowError runs.
		Response.End()
	End Sub
End Class
