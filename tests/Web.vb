Imports System.Collections.Generic
Imports System.IO
Imports System.Net
Imports System.Text

' A browser's side of a visit: keeps the site's cookies between requests and reads each page as text.
Public Class Web
    ''' <summary>
    ''' Base URLs come from environment variables and fall back to local ports when those are unset.
    ''' </summary>
    Public Shared ReadOnly Part4 As String = If(Environment.GetEnvironmentVariable("PART4_URL"), "http://127.0.0.1:8080")
    Public Shared ReadOnly Part3 As String = If(Environment.GetEnvironmentVariable("PART3_URL"), "http://127.0.0.1:8081")
    ''' <summary>
    ''' A single container is attached to every request, so cookies set by one response go out with
    ''' later requests.
    ''' </summary>
    Public ReadOnly Cookies As New CookieContainer()
    ''' <summary>
    ''' Holds the numeric status of the most recent response.
    ''' </summary>
    Public Status As Integer

    Public Function [Get](url As String) As String
        Return Send(url, Nothing)
    End Function

    ''' <summary>
    ''' Fields alternate name and value, and each is percent-encoded: Post(url, "a", "b c") sends
    ''' "a=b%20c". An odd count throws on the missing value.
    ''' </summary>
    Public Function Post(url As String, ParamArray fields As String()) As String
        Dim body As New StringBuilder()
        For i = 0 To fields.Length - 1 Step 2
            If body.Length > 0 Then body.Append("&")
            body.Append(Uri.EscapeDataString(fields(i))).Append("=").Append(Uri.EscapeDataString(fields(i + 1)))
        Next
        Return Send(url, body.ToString())
    End Function

    Private Function Send(url As String, body As String) As String
        Dim request = CType(WebRequest.Create(url), HttpWebRequest)
        request.CookieContainer = Cookies
        request.AllowAutoRedirect = True
        ' A Nothing body means a GET request.
        If body IsNot Nothing Then
            request.Method = "POST"
            request.ContentType = "application/x-www-form-urlencoded"
            Dim bytes = Encoding.UTF8.GetBytes(body)
            Using stream = request.GetRequestStream()
                stream.Write(bytes, 0, bytes.Length)
            End Using
        End If
        Dim response As HttpWebResponse
        Try
            response = CType(request.GetResponse(), HttpWebResponse)
        Catch ex As WebException When ex.Response IsNot Nothing
            response = CType(ex.Response, HttpWebResponse)
        End Try
        Using response
            Status = CInt(response.StatusCode)
            Using reader As New StreamReader(response.GetResponseStream(), Encoding.UTF8)
                Return reader.ReadToEnd()
            End Using
        End Using
    End Function
End Class
