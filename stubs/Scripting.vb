' Stand-in for Scripting.FileSystemObject and Scripting.Dictionary (the Microsoft Scripting
' Runtime, a Windows COM component), which can't be had here. Files go through System.IO; text
' is written as UTF-8 (UTF-16 where the code asks for Unicode) instead of the Windows code page.
Namespace Scripting
    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec) As Boolean
            Return IO.File.Exists(FileSpec)
        End Function

        Public Function CreateTextFile(ByVal FileName, Optional ByVal Overwrite = True, Optional ByVal Unicode = False) As TextStream
            If Not Overwrite AndAlso IO.File.Exists(FileName) Then Throw New IO.IOException("File already exists: " & FileName)
            Return New TextStream(New IO.StreamWriter(FileName, False, Encoding(Unicode)))
        End Function

        ' IOMode 1 reads, 2 writes, 8 appends; Format -1 is Unicode.
        Public Function OpenTextFile(ByVal FileName, Optional ByVal IOMode = 1, Optional ByVal Create = False, Optional ByVal Format = 0) As TextStream
            If IOMode = 1 Then Return New TextStream(New IO.StreamReader(CStr(FileName), Encoding(Format = -1)))
            If Not Create AndAlso Not IO.File.Exists(FileName) Then Throw New IO.FileNotFoundException("File not found: " & FileName)
            Return New TextStream(New IO.StreamWriter(FileName, IOMode = 8, Encoding(Format = -1)))
        End Function

        Private Shared Function Encoding(ByVal Unicode As Boolean) As Text.Encoding
            Return If(Unicode, Text.Encoding.Unicode, New Text.UTF8Encoding(False))
        End Function
    End Class

    Public Class TextStream
        Private ReadOnly Stream As Object

        Friend Sub New(ByVal Stream As Object)
            Me.Stream = Stream
        End Sub

        Public Sub WriteLine(Optional ByVal Text = "")
            Stream.Write(CStr(Text) & vbCrLf)
        End Sub

        Public Function ReadAll() As String
            Return Stream.ReadToEnd()
        End Function

        Public Sub Close()
            Stream.Close()
        End Sub
    End Class

    ' Only created (003 AspCompat/AspFunctions.vb); the code calls no member of it yet.
    Public Class Dictionary
    End Class

    ' The interop class names that 003 AspCompat/AspFunctions.vb creates.
    Public Class FileSystemObjectClass : Inherits FileSystemObject : End Class
    Public Class DictionaryClass : Inherits Dictionary : End Class
End Namespace
