' Stand-in for the mail components JMail.Message (Dimac w3 JMail), CDONTS.NewMail and CDO.Message
' (Windows COM components), which can't be had here. Instead of going to a mail server, each
' message is written as one file into the pickup folder that web.config's appSettings key
' MailPickupDirectory names, relative to the site root.
Imports System.Collections.Generic
Imports System.Runtime.InteropServices

Friend Module MailPickup
    Friend Sub Drop(ByVal From, ByVal [To], ByVal Subject, ByVal Body, ByVal ContentType)
        Dim dir = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, Configuration.ConfigurationManager.AppSettings("MailPickupDirectory"))
        IO.Directory.CreateDirectory(dir)
        IO.File.WriteAllText(IO.Path.Combine(dir, Now.ToString("yyyyMMddHHmmssfff") & "-" & Guid.NewGuid().ToString("N") & ".eml"),
            "From: " & From & vbCrLf & "To: " & [To] & vbCrLf & "Subject: " & Subject & vbCrLf & "Content-Type: " & ContentType & vbCrLf & vbCrLf & Body, New Text.UTF8Encoding(False))
    End Sub
End Module

Namespace JMail
    Public Class Message
        Public From, FromName, Subject, Body, MailServerUserName, MailServerPassWord
        Public Charset = "utf-8", ContentType = "text/plain"
        Private ReadOnly Recipients As New List(Of String)

        Public Sub AddRecipient(ByVal EMail)
            Recipients.Add(EMail)
        End Sub

        ' The server (and the login above) would take the message; the pickup folder takes it here.
        Public Function Send(ByVal MailServer) As Boolean
            MailPickup.Drop(If(FromName & "" = "", From, FromName & " <" & From & ">"), String.Join(", ", Recipients), Subject, Body, ContentType & "; charset=" & Charset)
            Return True
        End Function
    End Class
End Namespace

Namespace CDONTS
    <ProgId("CDONTS.NewMail")>
    Public Class NewMailClass
        ' BodyFormat 0 is HTML, 1 plain text.
        Public From, [To], Subject, Body
        Public BodyFormat = 1

        Public Sub Send()
            MailPickup.Drop(From, [To], Subject, Body, If(BodyFormat = 0, "text/html", "text/plain"))
        End Sub
    End Class
End Namespace

Namespace CDO
    <ProgId("CDO.Message")>
    Public Class MessageClass
        Public From, [To], Subject, TextBody, HTMLBody
        Public ReadOnly Configuration As New Configuration

        Public Sub Send()
            MailPickup.Drop(From, [To], Subject, If(HTMLBody, TextBody), If(HTMLBody Is Nothing, "text/plain", "text/html"))
        End Sub
    End Class

    Public Class Configuration
        Public ReadOnly Fields As New Fields
    End Class

    ' The server settings, by their schema names; they hold as set, so Update has nothing to do.
    Public Class Fields : Inherits Dictionary(Of String, Object)
        Public Sub Update()
        End Sub
    End Class
End Namespace
