' Job 6 (61A): the AIR return (up to FY 2015-16) from the SFT menu, as far as this machine allows:
' its tab-delimited import writes through SqlBulkCopy and its validation uses SQL Server's
' convert(), both SQL Server only (kept as given); generating the AIR file stops at the licence
' check, which the unlicensed demo does not pass: no file is written.
Public Class Form61ATests
    <Fact>
    Public Sub AirFile_IsRefusedInTheUnlicensedDemo()
        TheAssessee()
        Dim f = OpenByMenu("AIRReturnToolStripMenuItem_Click", "frmForm61A")
        Dim air = Path.Combine(Path.GetTempPath(), "h7-61A-" & DateTime.Now.Ticks & ".txt")
        Dim handler = Ui.DialogHandler
        AnswerFileDialog(air)
        Ui.Run(Sub() Press(f, "btnGenerateEAIR"))
        Ui.Pump(300)
        Ui.DialogHandler = handler
        Assert.Contains(Ui.Messages, Function(m) m.StartsWith("Your Demo Period is expired"))
        Assert.False(File.Exists(air))
        CloseForm("frmForm61A")
    End Sub
End Class
