' Stand-in for Scripting.FileSystemObject and Scripting.Dictionary (the Microsoft Scripting
' Runtime, a Windows COM component), which can't be had here. Files go through System.IO; text
' is written as UTF-8 (UTF-16 where the code asks for Unicode) instead of the Windows code page.
Imports System.Linq

Namespace Scripting
    Public Class FileSystemObject
        Public Function FileExists(ByVal FileSpec) As Boolean
            Return IO.File.Exists(FileSpec)
        End Function

        Public Function FolderExists(ByVal FolderSpec) As Boolean
            Return IO.Directory.Exists(FolderSpec)
        End Function

        Public Sub CreateFolder(ByVal Path)
            If IO.Directory.Exists(Path) Then Throw New IO.IOException("File already exists: " & Path)
            IO.Directory.CreateDirectory(Path)
        End Sub

        Public Sub DeleteFile(ByVal FileSpec, Optional ByVal Force = False)
            If Not IO.File.Exists(FileSpec) Then Throw New IO.FileNotFoundException("File not found: " & FileSpec)
            IO.File.Delete(FileSpec)
        End Sub

        Public Sub CopyFile(ByVal Source, ByVal Destination, Optional ByVal OverWriteFiles = True)
            IO.File.Copy(Source, Destination, OverWriteFiles)
        End Sub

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

        Public Sub Write(ByVal Text)
            Stream.Write(CStr(Text))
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

    Public Class Dictionary
        Private ReadOnly Items_ As New System.Collections.Generic.Dictionary(Of Object, Object)

        Public Sub Add(ByVal Key, ByVal Item)
            Items_.Add(Key, Item)
        End Sub

        Public Function Exists(ByVal Key) As Boolean
            Return Items_.ContainsKey(Key)
        End Function

        ' As in VBScript, reading a key that is not there adds it, empty.
        Default Public Property Item(ByVal Key)
            Get
                If Not Items_.ContainsKey(Key) Then Items_(Key) = Nothing
                Return Items_(Key)
            End Get
            Set(ByVal value)
                Items_(Key) = value
            End Set
        End Property

        Public Function Keys() As Object()
            Return Items_.Keys.ToArray()
        End Function

        Public Function Items() As Object()
            Return Items_.Values.ToArray()
        End Function

        Public ReadOnly Property Count
            Get
                Return Items_.Count
            End Get
        End Property

        Public Sub Remove(ByVal Key)
            Items_.Remove(Key)
        End Sub
    End Class

    ' The interop class names that 003 AspCompat/AspFunctions.vb creates.
    Public Class FileSystemObjectClass : Inherits FileSystemObject : End Class
    Public Class DictionaryClass : Inherits Dictionary : End Class
End Namespace
