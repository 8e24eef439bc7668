' Clones one style in Binder.StyleList under the first unused numbered name, then copies each
' toolbar row whose first field equals Prefix so that the copy points at the new style's index.
' FindStyleIndex drives the naming loop.
Imports DynamicRuntime
Imports StringTable

Partial Public Class style_aspx
    Inherits System.Web.UI.Page

    Private Prefix As Object
    Private ErrorText As Object
    Private _sourceValue As Object

    Private Sub RenderStyles()
        Dim arrData, blnFound, i, nNewStyle, nNewToolbar, nCount, sNewName
        blnFound = False
        i = 0
        ' Counts up from 1, so if the names ending in 1 and 2 exist, the new name ends in 3.
        Do While blnFound = False
            i = i + 1
            sNewName = ErrorText & i
            If FindStyleIndex(sNewName) = -1 Then
                blnFound = True
            End If
        Loop

        nNewStyle = UBound(Binder.StyleList) + 1
        ReDim Preserve Binder.StyleList(nNewStyle)
        ' Replaces only the first Len(ErrorText) characters of the source entry with the new name.
        Binder.StyleList(nNewStyle) = sNewName & Mid(CStr(Binder.StyleList(_sourceValue)), Len(ErrorText) + 1)

        ' The bound is read once, so rows appended below are not rescanned.
        nCount = UBound(Binder.ToolbarList)
        For i = 1 To nCount
            arrData = Split(CStr(Binder.ToolbarList(i)), Literals.GetString(16232))
            If arrData(0) = Prefix Then
                nNewToolbar = UBound(Binder.ToolbarList) + 1
                ReDim Preserve Binder.ToolbarList(nNewToolbar)
                Binder.ToolbarList(nNewToolbar) = nNewStyle & Literals.GetString(16242) & arrData(1) & Literals.GetString(16252) & arrData(2) & Literals.GetString(16262) & arrData(3)
            End If
        Next

        PrepareBridge()
        InvokeShowError(Me, Literals.GetString(16272))
    End Sub

    Private Function FindStyleIndex(ByVal o_sConfigName As Object) As Object
        Dim svd As Object = -1
        Dim i
        ' Slot 0 is never checked, and -1 means no match.
        For i = 1 To UBound(Binder.StyleList)
            Dim arr() As String = Split(CStr(Binder.StyleList(i)), Literals.GetString(16278))
            If arr(0) = o_sConfigName Then
                svd = i
                Exit For
            End If
        Next
        Return svd
    End Function
End Class
