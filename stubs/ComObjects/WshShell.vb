' Stand-in for Windows Script Host's shell object (ProgId "WScript.Shell"): environment strings and
' shortcuts. A shortcut is saved as a small text file naming its target, not as a Windows shell link.
Imports System.Runtime.InteropServices

Namespace IWshRuntimeLibrary
    <ProgId("WScript.Shell")>
    Public Class WshShell
        ''' <summary>Replaces each %NAME% with the environment variable's value; unknown names stay as written.</summary>
        Public Function ExpandEnvironmentStrings(Src As String) As String
            Return Text.RegularExpressions.Regex.Replace(Src, "%([^%]+)%",
                Function(m) If(Environment.GetEnvironmentVariable(m.Groups(1).Value), m.Value))
        End Function

        Public Function CreateShortcut(PathLink As String) As WshShortcut
            Return New WshShortcut(PathLink)
        End Function
    End Class

    Public Class WshShortcut
        Public ReadOnly Property FullName As String
        Public Property TargetPath As String = ""
        Public Property Arguments As String = ""
        Public Property WorkingDirectory As String = ""
        Public Property IconLocation As String = ""
        Public Property Description As String = ""
        Public Property WindowStyle As Integer = 1

        Friend Sub New(path As String)
            _FullName = path
        End Sub

        Public Sub Save()
            IO.File.WriteAllLines(FullName, {"TargetPath=" & TargetPath, "Arguments=" & Arguments, "WorkingDirectory=" & WorkingDirectory,
                                              "IconLocation=" & IconLocation, "Description=" & Description, "WindowStyle=" & WindowStyle})
        End Sub
    End Class
End Namespace
