''' <summary>
''' Encodes and decodes Base64 over the UTF-8 bytes of text, working on byte strings in which each
''' character holds one byte (code page 28591 maps bytes 0 to 255 one to one). Both directions
''' stream bits through an integer accumulator and need sBASE_64_CHARACTERS, which the constructor
''' fills first.
''' </summary>
Public Class _Inc_Base64
Public Sytavex_Net_Host_Class_Object
Public Const BASE_64_CHARACTERS = "ABCDEFGHIJKLMNOPQRSTUVWXYZabcdefghijklmnopqrstuvwxyz0123456789+/"
    Public sBASE_64_CHARACTERS
Dim workValue,jSession
Dim jResponse As System.Web.HttpResponse
Dim jRequest As System.Web.HttpRequest
Dim jApplication As System.Web.HttpApplicationState
Dim jServer As System.Web.HttpServerUtility
Dim Session As System.Web.SessionState.HttpSessionState
Sub Sytavex_Net_InitIncludeFiles()
sBASE_64_CHARACTERS = BASE_64_CHARACTERS
End Sub
Sub Sytavex_Net_UnloadIncludeFiles()
End Sub
Sub Sytavex_Net_Page_Init()
End Sub

''' <summary>
''' The alphabet is set before anything else; the request objects come from HttpContext.Current, so
''' construction needs a live request.
''' </summary>
Public Sub New()
Sytavex_Net_InitIncludeFiles()
jResponse=System.Web.HttpContext.Current.Response
jRequest=System.Web.HttpContext.Current.Request
jApplication=System.Web.HttpContext.Current.Application
jServer=System.Web.HttpContext.Current.Server
Session=System.Web.HttpContext.Current.Session

End Sub

'编码: 文本的 UTF-8 字节按 sBASE_64_CHARACTERS 每 6 位一字符, 不足补 "="
Function Base64Encode(ByVal asContents)
Dim ch As Char, acc As Integer, bits As Integer
Base64Encode = ""
For Each ch In strUnicode2Ansi(asContents)
' Only the low bits count are pending, and older bits are cut off by And 63: "Ma" (77, 97) emits T
' and W and leaves 4 bits.
acc = (acc << 8) Or AscW(ch) : bits = bits + 8
Do While bits >= 6
bits = bits - 6 : Base64Encode = Base64Encode & Mid(sBASE_64_CHARACTERS, ((acc >> bits) And 63) + 1, 1)
Loop
Next
' The leftover bits are shifted up and padded with zeros: 19809 << 2 And 63 = 4 gives E.
If bits > 0 Then Base64Encode = Base64Encode & Mid(sBASE_64_CHARACTERS, ((acc << (6 - bits)) And 63) + 1, 1)
' Here (4 - 3) Mod 4 = 1 turns "TWE" into "TWE="; a length that is a multiple of 4 gets nothing.
Base64Encode = Base64Encode & New String("="c, (4 - Len(Base64Encode) Mod 4) Mod 4)
End Function
'解码: 跳过字母表以外的字符(如 "="), 还原为 UTF-8 文本
Function Base64Decode(ByVal asContents)
Dim ch As Char, v, acc As Integer, bits As Integer, r = ""
For Each ch In asContents & ""
' A binary compare keeps case apart; a miss gives -1, so "=" and line breaks are skipped.
v = InStr(1, sBASE_64_CHARACTERS, ch, CompareMethod.Binary) - 1
If v >= 0 Then
acc = ((acc << 6) Or v) And &HFFFF : bits = bits + 6
' At most 13 bits are pending, so the 16-bit mask keeps them all; fewer than 8 trailing bits are
' dropped.
If bits >= 8 Then bits = bits - 8 : r = r & ChrW((acc >> bits) And 255)
End If
Next
Base64Decode = strAnsi2Unicode(r)
End Function
'文本的 UTF-8 字节数
Function strUnicodeLen(ByVal asContents)
strUnicodeLen = System.Text.Encoding.UTF8.GetByteCount(asContents & "")
End Function
'文本转字节串: 每个 UTF-8 字节一个字符(&H00 到 &HFF)
Function strUnicode2Ansi(ByVal asContents)
strUnicode2Ansi = System.Text.Encoding.GetEncoding(28591).GetString(System.Text.Encoding.UTF8.GetBytes(asContents & ""))
End Function
'字节串转回文本
Function strAnsi2Unicode(ByRef asContents)
strAnsi2Unicode = System.Text.Encoding.UTF8.GetString(System.Text.Encoding.GetEncoding(28591).GetBytes(asContents & ""))
End Function
End Class
