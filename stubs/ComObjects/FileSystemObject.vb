' Stand-in for the Windows Scripting Runtime's FileSystemObject (ProgId "Scripting.FileSystemObject"),
' doing the real file work through System.IO.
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
        Public Function OpenTextFile(FileName As String, Optional IOMode As IOMode = IOMode.ForReading, Optional Create As Boolean = False,
                                     Optional Format As Integer = 0) As TextStream
            Dim enc = If(Format = -1, System.Text.Encoding.Unicode, System.Text.Encoding.Default)
            If IOMode = IOMode.ForReading Then Return New TextStream(New StreamReader(FileName, enc, Format <> 0))
            If Not Create AndAlso Not IO.File.Exists(FileName) Then Throw New FileNotFoundException("File not found", FileName)
            Return New TextStream(New StreamWriter(FileName, IOMode = IOMode.ForAppending, enc))
        End Function

        Public Function CreateTextFile(FileName As String, Optional Overwrite As Boolean = True, Optional Unicode As Boolean = False) As TextStream
            If Not Overwrite AndAlso IO.File.Exists(FileName) Then Throw New IOException("File already exists: " & FileName)
            Return New TextStream(New StreamWriter(FileName, False, If(Unicode, System.Text.Encoding.Unicode, System.Text.Encoding.Default)))
        End Function

        Public Function FileExists(FileSpec As String) As Boolean
            Return IO.File.Exists(FileSpec)
        End Function

        Public Function FolderExists(FolderSpec As String) As Boolean
            Return Directory.Exists(FolderSpec)
        End Function

        Public Function CreateFolder(Path As String) As Folder
            If Directory.Exists(Path) Then Throw New IOException("Folder already exists: " & Path)
            Return New Folder(Directory.CreateDirectory(Path))
        End Function

        Public Function GetFolder(FolderPath As String) As Folder
            If Not Directory.Exists(FolderPath) Then Throw New DirectoryNotFoundException("Path not found: " & FolderPath)
            Return New Folder(New DirectoryInfo(FolderPath))
        End Function

        Public Function GetFile(FilePath As String) As File
            If Not IO.File.Exists(FilePath) Then Throw New FileNotFoundException("File not found", FilePath)
            Return New File(New FileInfo(FilePath))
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

        ''' <summary>Copies the file(s) to a file, or into a folder when the destination ends with a separator.</summary>
        Public Sub CopyFile(Source As String, Destination As String, Optional OverWriteFiles As Boolean = True)
            Dim found = Matches(Source)
            If found.Length = 0 Then Throw New FileNotFoundException("File not found", Source)
            For Each f In found
                Dim target = Destination
                If Destination.EndsWith("\") OrElse Destination.EndsWith("/") OrElse found.Length > 1 OrElse Directory.Exists(Destination) Then
                    target = Path.Combine(Destination, Path.GetFileName(f))
                End If
                IO.File.Copy(f, target, OverWriteFiles)
            Next
        End Sub

        Public Sub MoveFile(Source As String, Destination As String)
            For Each f In Matches(Source)
                Dim target = If(Destination.EndsWith("\") OrElse Destination.EndsWith("/") OrElse Directory.Exists(Destination),
                                Path.Combine(Destination, Path.GetFileName(f)), Destination)
                IO.File.Move(f, target)
            Next
        End Sub

        Private Shared Function Matches(spec As String) As String()
            Dim name = Path.GetFileName(spec)
            If name.IndexOfAny({"*"c, "?"c}) < 0 Then Return If(IO.File.Exists(spec), {spec}, New String() {})
            Dim dir = Path.GetDirectoryName(spec)
            Return If(Directory.Exists(If(dir = "", ".", dir)), Directory.GetFiles(If(dir = "", ".", dir), name), New String() {})
        End Function
    End Class

    Public Class TextStream
        Implements IDisposable
        Private ReadOnly _reader As StreamReader
        Private ReadOnly _writer As StreamWriter

        Public ReadOnly Property Line As Integer = 1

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
            _Line += 1
            Return _reader.ReadLine()
        End Function

        Public Function ReadAll() As String
            Return _reader.ReadToEnd()
        End Function

        Public Sub SkipLine()
            ReadLine()
        End Sub

        Public Sub Write(Text As String)
            _writer.Write(Text)
        End Sub

        Public Sub WriteLine(Optional Text As String = "")
            _writer.Write(Text & vbCrLf)
        End Sub

        Public Sub Close()
            If _reader IsNot Nothing Then _reader.Dispose()
            If _writer IsNot Nothing Then _writer.Dispose()
        End Sub

        Public Sub Dispose() Implements IDisposable.Dispose
            Close()
        End Sub
    End Class

    Public Class Folder
        Private ReadOnly _dir As DirectoryInfo

        Friend Sub New(dir As DirectoryInfo)
            _dir = dir
        End Sub

        Public ReadOnly Property Name As String
            Get
                Return _dir.Name
            End Get
        End Property

        Public ReadOnly Property Path As String
            Get
                Return _dir.FullName
            End Get
        End Property

        Public ReadOnly Property Files As Files
            Get
                Return New Files(_dir.GetFiles().Select(Function(f) New File(f)).ToList())
            End Get
        End Property

        Public ReadOnly Property SubFolders As IEnumerable
            Get
                Return _dir.GetDirectories().Select(Function(d) New Folder(d)).ToList()
            End Get
        End Property
    End Class

    Public Class Files
        Implements IEnumerable
        Private ReadOnly _files As List(Of File)

        Friend Sub New(files As List(Of File))
            _files = files
        End Sub

        Public ReadOnly Property Count As Integer
            Get
                Return _files.Count
            End Get
        End Property

        Default Public ReadOnly Property Item(Key As String) As File
            Get
                Return _files.First(Function(f) String.Equals(f.Name, Key, StringComparison.OrdinalIgnoreCase))
            End Get
        End Property

        Public Function GetEnumerator() As IEnumerator Implements IEnumerable.GetEnumerator
            Return _files.GetEnumerator()
        End Function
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

        Public ReadOnly Property Size As Long
            Get
                Return _file.Length
            End Get
        End Property

        Public ReadOnly Property DateLastModified As Date
            Get
                Return _file.LastWriteTime
            End Get
        End Property

        Public Sub Delete(Optional Force As Boolean = False)
            _file.Delete()
        End Sub
    End Class
End Namespace
