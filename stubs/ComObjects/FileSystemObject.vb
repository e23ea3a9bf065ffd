' Stand-in for the Windows Scripting Runtime's FileSystemObject (ProgId "Scripting.FileSystemObject"),
' doing the real file work through System.IO. Paths may keep Windows separators (run with MONO_IOMAP=all).
Imports System.IO
Imports System.Runtime.InteropServices

Namespace Scripting
    Public Enum IOMode
        ForReading = 1
        ForWriting = 2
        ForAppending = 8
    End Enum

    <ProgId("Scripting.FileSystemObject")>
    Public Class FileSystemObject
        ''' <summary>Format: 0 the system's code page, -1 Unicode, -2 the system default.</summary>
        Public Function OpenTextFile(FileName As String, Optional IOMode As IOMode = IOMode.ForReading, Optional Create As Boolean = False,
                                     Optional Format As Integer = 0) As TextStream
            Dim enc = If(Format = -1, System.Text.Encoding.Unicode, System.Text.Encoding.Default)
            If IOMode = IOMode.ForReading Then Return New TextStream(New StreamReader(FileName, enc, Format <> 0))
            If Not Create AndAlso Not IO.File.Exists(FileName) Then Throw New FileNotFoundException("File not found", FileName)
            Return New TextStream(New StreamWriter(FileName, IOMode = IOMode.ForAppending, enc))
        End Function

        Public Function GetFolder(FolderPath As String) As Folder
            If Not Directory.Exists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(New DirectoryInfo(FolderPath))
        End Function

        ''' <summary>Deletes the file, or every file that the wildcards in its last part match.</summary>
        Public Sub DeleteFile(FileSpec As String, Optional Force As Boolean = False)
            Dim found = Matches(FileSpec)
            If found.Length = 0 Then Throw New FileNotFoundException("File not found", FileSpec)
            For Each f In found
                If Force Then IO.File.SetAttributes(f, FileAttributes.Normal)
                IO.File.Delete(f)
            Next
        End Sub

        ''' <summary>Copies the file(s) to a file, or into a folder when the destination ends with a separator or is a folder.</summary>
        Public Sub CopyFile(Source As String, Destination As String, Optional OverWriteFiles As Boolean = True)
            Dim found = Matches(Source)
            If found.Length = 0 Then Throw New FileNotFoundException("File not found", Source)
            For Each f In found
                Dim target = Destination
                If Destination.EndsWith("\") OrElse Destination.EndsWith("/") Then
                    target = Destination & FileName(f)
                ElseIf found.Length > 1 OrElse Directory.Exists(Destination) Then
                    target = Destination & If(Destination.Contains("\"), "\", "/") & FileName(f)
                End If
                IO.File.Copy(f, target, OverWriteFiles)
            Next
        End Sub

        Private Shared Function FileName(path As String) As String
            Return path.Substring(path.LastIndexOfAny({"\"c, "/"c}) + 1)
        End Function

        ''' <summary>The file itself, or the files that the wildcards in its last part match.</summary>
        Private Shared Function Matches(spec As String) As String()
            Dim cut = spec.LastIndexOfAny({"\"c, "/"c})
            Dim name = spec.Substring(cut + 1), dir = If(cut < 0, ".", spec.Substring(0, Math.Max(cut, 1)))
            If name.IndexOfAny({"*"c, "?"c}) < 0 Then Return If(IO.File.Exists(spec), {spec}, New String() {})
            Return If(Directory.Exists(dir), Directory.GetFiles(dir, name), New String() {})
        End Function
    End Class

    ''' <summary>
    ''' This stub has only reading members, so a stream opened for writing or appending can only be
    ''' closed. The Scripting Runtime's TextStream also offers Write, WriteLine and WriteBlankLines.
    ''' </summary>
    Public Class TextStream
        Private ReadOnly _reader As StreamReader
        Private ReadOnly _writer As StreamWriter

        Friend Sub New(reader As StreamReader)
            _reader = reader
        End Sub

        Friend Sub New(writer As StreamWriter)
            _writer = writer
        End Sub

        Public ReadOnly Property AtEndOfStream As Boolean
            Get
                Return _reader.Peek() < 0
            End Get
        End Property

        Public Function ReadLine() As String
            If _reader.Peek() < 0 Then Throw New EndOfStreamException("Input past end of file")
            Return _reader.ReadLine()
        End Function

        Public Sub Close()
            If _reader IsNot Nothing Then _reader.Dispose()
            If _writer IsNot Nothing Then _writer.Dispose()
        End Sub
    End Class

    Public Class Folder
        Private ReadOnly _dir As DirectoryInfo

        Friend Sub New(dir As DirectoryInfo)
            _dir = dir
        End Sub

        Public ReadOnly Property Files As IEnumerable
            Get
                Return _dir.GetFiles().Select(Function(f) New File(f)).ToList()
            End Get
        End Property
    End Class

    Public Class File
        Private ReadOnly _file As FileInfo

        Friend Sub New(file As FileInfo)
            _file = file
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _file.Name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return _file.FullName
            End Get
        End Property
    End Class
End Namespace
