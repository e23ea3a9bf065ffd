' Tests the UNZipApp tool two ways: as a separate mono process given a password and a zip path,
' and by calling its TPUnZip class through reflection. Each process test builds a
' password-protected zip in a fresh temp folder with MakeZip, runs the tool and then checks the
' files left in that folder. The missing-file case runs on the shared UI thread, so its message
' box is recorded in Ui.Messages.
Imports ICSharpCode.SharpZipLib.Zip

Public Class UnZipTests
    ' The tool's class is internal to UNZipApp.exe: reached by name, as the process reaches it.
    Private Shared ReadOnly UnZipType As Type = Type.GetType("TPUnZip.TPUnZip, UNZipApp", True)
    ''' <summary>
    ''' The exe sits beside the test assembly and is started through mono.
    ''' </summary>
    Private Shared ReadOnly Exe As String = IO.Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "UNZipApp.exe")

    ' Makes a zip protected by the password, as the programs receive it.
    Private Shared Function MakeZip(folder As String, name As String, password As String, ParamArray entries() As String) As String
        Dim path = IO.Path.Combine(folder, name)
        ' The password is set before any entry is put, so every entry is written encrypted; each
        ' entry holds "content of " plus its name, which the checks read back.
        Using zs As New ZipOutputStream(File.Create(path))
            zs.Password = password
            For Each entry In entries
                zs.PutNextEntry(New ZipEntry(entry))
                Dim data = Text.Encoding.ASCII.GetBytes("content of " & entry)
                zs.Write(data, 0, data.Length)
            Next
        End Using
        Return path
    End Function

    <Fact>
    Public Sub ExtractsThePasswordZipBesideItSkippingIniAndDeletesIt()
        ' A GUID-named folder keeps each run's files apart.
        Dim folder = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "unzip" & Guid.NewGuid().ToString("N"))).FullName
        MakeZip(folder, "AAAPA1234A_2025.zip", "AAAPA1234A01011990", "AAAPA1234A_Q1.txt", "desktop.ini")

        ' The path is joined with a backslash while the folder uses the host's separator; the
        ' assertions show the tool still finds the zip.
        Dim p = Process.Start(New ProcessStartInfo("mono", $"""{Exe}"" ""AAAPA1234A01011990"" ""{folder}\AAAPA1234A_2025.zip""") With {.UseShellExecute = False})
        ' False here means the tool was still running after 60 seconds.
        Assert.True(p.WaitForExit(60000))

        Assert.Equal("content of AAAPA1234A_Q1.txt", File.ReadAllText(IO.Path.Combine(folder, "AAAPA1234A_Q1.txt")))
        ' desktop.ini is not extracted, and the zip itself is removed once extracted.
        Assert.False(File.Exists(IO.Path.Combine(folder, "desktop.ini")))
        Assert.False(File.Exists(IO.Path.Combine(folder, "AAAPA1234A_2025.zip")))
    End Sub

    ' 006's Form 16 TRACES import hands on the path as its file dialog gives it, with "/" here.
    <Fact>
    Public Sub ExtractsAZipGivenWithForwardSlashes()
        Dim folder = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "unzip" & Guid.NewGuid().ToString("N"))).FullName
        Dim zip = MakeZip(folder, "AAAPA1234A_2025.zip", "AAAPA1234A01011990", "AAAPA1234A_Q1.txt")

        Dim p = Process.Start(New ProcessStartInfo("mono", $"""{Exe}"" ""AAAPA1234A01011990"" ""{zip}""") With {.UseShellExecute = False})
        Assert.True(p.WaitForExit(60000))

        Assert.Equal("content of AAAPA1234A_Q1.txt", File.ReadAllText(IO.Path.Combine(folder, "AAAPA1234A_Q1.txt")))
    End Sub

    ' A zip named with no folder, run from the folder that holds it, is extracted there.
    <Fact>
    Public Sub ExtractsAZipGivenByItsBareNameInTheWorkingFolder()
        Dim folder = Directory.CreateDirectory(IO.Path.Combine(IO.Path.GetTempPath(), "unzip" & Guid.NewGuid().ToString("N"))).FullName
        MakeZip(folder, "AAAPA1234A_2025.zip", "AAAPA1234A01011990", "AAAPA1234A_Q1.txt")

        ' Only the bare name is passed, so the working directory is what lets the tool find the
        ' zip and extract beside it.
        Dim p = Process.Start(New ProcessStartInfo("mono", $"""{Exe}"" ""AAAPA1234A01011990"" ""AAAPA1234A_2025.zip""") With {.UseShellExecute = False, .WorkingDirectory = folder})
        Assert.True(p.WaitForExit(60000))

        Assert.Equal("content of AAAPA1234A_Q1.txt", File.ReadAllText(IO.Path.Combine(folder, "AAAPA1234A_Q1.txt")))
    End Sub

    <Fact>
    Public Sub AMissingZipGetsFileNotFound()
        ' True allows a non-public constructor.
        Dim unzip = Activator.CreateInstance(UnZipType, True)
        Dim missing = IO.Path.Combine(IO.Path.GetTempPath(), Guid.NewGuid().ToString("N") & ".zip")
        Ui.Messages.Clear()
        ' Run on the UI thread so the kit answers the box UnGZip shows for a missing source and
        ' keeps its text.
        Ui.Run(Sub() UnZipType.GetMethod("UnGZip").Invoke(unzip, {missing, missing & "New.zip", 1000, "pw"}))
        Assert.Equal({"File not Found"}, Ui.Messages)
    End Sub
End Class
