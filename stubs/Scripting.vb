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

        ' Opens the file for reading (IOMode 1), the one mode the code uses.
        Public Function OpenTextFile(ByVal FileName) As TextStream
            Return New TextStream(New IO.StreamReader(CStr(FileName), Encoding(False)))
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
