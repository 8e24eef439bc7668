' Stand-in for VBScript_RegExp_55.RegExp (Microsoft VBScript Regular Expressions 5.5, a Windows
' COM component), which can't be had here; it runs on System.Text.RegularExpressions.
Imports System.Text.RegularExpressions

Namespace VBScript_RegExp_55
    Public Class RegExp
        Public Pattern As String = "", IgnoreCase As Boolean, [Global] As Boolean

        ' Global False replaces the first match only, as VBScript does.
        Public Function Replace(ByVal SourceString, ByVal ReplaceString) As String
            Return Re().Replace(CStr(SourceString), CStr(ReplaceString), If([Global], -1, 1))
        End Function

        Private Function Re() As Regex
            Return New Regex(Pattern, If(IgnoreCase, RegexOptions.IgnoreCase, RegexOptions.None))
        End Function
    End Class
End Namespace
