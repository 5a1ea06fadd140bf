' Stand-in for the Windows Scripting Runtime's Scripting.FileSystemObject and its TextStream (COM,
' not on this machine): the members that MusicTools calls, doing the work through System.IO.
Imports System.IO
Imports System.Linq
Imports System.Runtime.InteropServices

<ProgId("Scripting.FileSystemObject")>
Public Class FileSystemObject

    Public Function GetTempName() As String
        Return "rad" & Path.GetFileNameWithoutExtension(Path.GetRandomFileName()) & ".tmp"
    End Function

    Public Function CreateTextFile(ByVal fileName As String, Optional ByVal overwrite As Boolean = True) As TextStream
        Return New TextStream(New StreamWriter(New FileStream(LocalPath(fileName), If(overwrite, FileMode.Create, FileMode.CreateNew))))
    End Function

    ' Only mode 1, for reading, is called.
    Public Function OpenTextFile(ByVal fileName As String, Optional ByVal ioMode As Integer = 1) As TextStream
        Return New TextStream(New StreamReader(LocalPath(fileName)))
    End Function

    Public Sub DeleteFile(ByVal fileSpec As String)
        File.Delete(LocalPath(fileSpec))
    End Sub
End Class

' Windows paths ignore case, and MusicTools upper-cases its own folder: each part of a path that
' does not stand as written is looked up in its folder regardless of case.
Friend Module WindowsPath
    Friend Function LocalPath(ByVal name As String) As String
        Dim parts = name.Replace("\", "/").Split("/"c)
        Dim result = parts(0)
        For Each part In parts.Skip(1)
            Dim folder = If(result = "", "/", result)
            Dim exact = result & "/" & part
            If Not File.Exists(exact) AndAlso Not Directory.Exists(exact) AndAlso Directory.Exists(folder) Then
                exact = Directory.GetFileSystemEntries(folder).Where(Function(entry) String.Equals(Path.GetFileName(entry), part, StringComparison.OrdinalIgnoreCase)).DefaultIfEmpty(exact).First()
            End If
            result = exact
        Next
        Return result
    End Function
End Module

Public Class TextStream
    Private ReadOnly writer As TextWriter
    Private ReadOnly reader As TextReader

    Friend Sub New(ByVal writer As TextWriter)
        Me.writer = writer
    End Sub

    Friend Sub New(ByVal reader As TextReader)
        Me.reader = reader
    End Sub

    Public Sub Write(ByVal text As String)
        writer.Write(text)
    End Sub

    Public Sub WriteLine(Optional ByVal text As String = "")
        writer.Write(text & vbCrLf)
    End Sub

    Public Function ReadAll() As String
        Return reader.ReadToEnd()
    End Function

    Public Sub Close()
        If writer IsNot Nothing Then writer.Close()
        If reader IsNot Nothing Then reader.Close()
    End Sub
End Class
