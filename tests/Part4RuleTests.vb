Imports System.Web

Public Class Part4RuleTests
    ''' <summary>
    ''' Gives each test a current HttpContext with the given query before the helper under test is
    ''' built.
    ''' </summary>
    Private Shared Sub NewRequest(query As String)
        HttpContext.Current = New HttpContext(New HttpRequest("", "http://localhost/", query), New HttpResponse(New IO.StringWriter()))
    End Sub

    <Fact>
    Public Sub Md5GivesTheStandardDigestAndItsMiddleSixteen()
        NewRequest("")
        Dim m As New Sytavex.Web._Inc_MD5()
        Assert.Equal("d41d8cd98f00b204e9800998ecf8427e", m.MD5("", 32))
        Assert.Equal("900150983cd24fb0d6963f7d28e17f72", m.MD5("abc", 32))
        Assert.Equal("57edf4a22be3c955ac49da2e2107b67a", m.MD5("12345678901234567890123456789012345678901234567890123456789012345678901234567890", 32))
        ' The 16-character form is the middle of the 32: for abc, characters 9 to 24 of
        ' 900150983cd24fb0d6963f7d28e17f72.
        Assert.Equal("3cd24fb0d6963f7d", m.MD5("abc", 16))
        Assert.Equal("aed1dfbc31703955e64806b799b67645", m.MD5("中", 32))
    End Sub

    <Fact>
    Public Sub Base64EncodesUtf8AndDecodesBack()
        NewRequest("")
        Dim b As New Sytavex.Web._Inc_Base64()
        Assert.Equal("5Lit5paHIGFi", b.Base64Encode("中文 ab"))
        ' Inputs of 0 to 3 bytes cover every padding case of the last group, and the last one adds
        ' a multi-byte UTF-8 string.
        For Each s In {"", "a", "ab", "abc", "中文 ab"}
            Assert.Equal(s, b.Base64Decode(b.Base64Encode(s)))
        Next
    End Sub

    <Fact>
    Public Sub NoHackStopsAListedWordAndPassesACleanRequest()
        Dim host As New Host()
        NewRequest("id=5&name=news")
        Dim filter As New Sytavex.Web._Inc_NoHack()
        filter.Sytavex_Net_Host_Class_Object = host
        filter.Sytavex_Net_Page_Init()
        ' Host.Message stays Nothing when the query passes the filter.
        Assert.Null(host.Message)
        NewRequest("id=5;drop table x")
        ' The second check runs on a new filter built after the new request is installed.
        filter = New Sytavex.Web._Inc_NoHack()
        filter.Sytavex_Net_Host_Class_Object = host
        filter.Sytavex_Net_Page_Init()
        Assert.Contains("not allowed", host.Message)
    End Sub

    ''' <summary>
    ''' Keeps the message that the filter hands to ReturnMsgBox on its host object and drops the
    ''' URL.
    ''' </summary>
    Public Class Host
        Public Message
        Public Sub ReturnMsgBox(ByRef message, ByRef gourl)
            Me.Message = message
        End Sub
    End Class
End Class
