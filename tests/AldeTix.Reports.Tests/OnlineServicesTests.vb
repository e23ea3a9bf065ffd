' TRACES quick links (main menu): the password of a file downloaded from TRACES, built from the
' selected deductor as the portal forms it.
Public Class OnlineServicesTests
    <Fact>
    Public Sub TracesFilePasswordIsBuiltFromTheDeductorFormQuarterAndYear()
        Deductor.Selected()
        Ui.Messages.Clear()
        Try
            Menu("TDSCPCQuickLinksToolStripMenuItem")
            Dim passwords = Ui.Run(Function()
                                       Dim f = DefaultForm("frmTracesLink2025")
                                       Dim list = DefaultForm("frmAssesseeIndex")
                                       Ctl(Of ComboBox)(f, "CboForm").Text = "140"
                                       Ctl(Of ComboBox)(f, "CboQ").Text = "Q2"
                                       ' Form 140, quarter Q2 and year 2026 give the "140Q22026"
                                       ' tail that three of the passwords below end with.
                                       Ctl(Of ComboBox)(f, "cboTY").Text = "2026"
                                       Dim kind = Ctl(Of ComboBox)(f, "cboFT")
                                       Dim pwd = Ctl(Of TextBox)(f, "txtPwd")
                                       Dim found As New List(Of String)
                                       ' Index 1 gives "JR_", the TAN and then that tail; index 2
                                       ' gives the TAN alone.
                                       kind.SelectedIndex = 1 : found.Add(pwd.Text)
                                       kind.SelectedIndex = 2 : found.Add(pwd.Text)
                                       ' The consolidated file needs the TAN allotment date of the client list.
                                       Dim tad = Ctl(Of MaskedTextBox)(list, "mskTAD")
                                       Dim was = tad.Text
                                       tad.Text = ""
                                       ' With the allotment date empty, index 0 gives an empty
                                       ' password and shows the single message asserted below.
                                       kind.SelectedIndex = 0 : found.Add(pwd.Text)
                                       tad.Text = "01/01/2000"
                                       ' The index goes to -1 and back to 0 so the selection
                                       ' change fires again. With 01/01/2000, the password begins
                                       ' with 010100, that is day, month and the last two digits
                                       ' of the year, followed by 140Q22026.
                                       kind.SelectedIndex = -1 : kind.SelectedIndex = 0 : found.Add(pwd.Text)
                                       ' Puts the client list's date back so later tests see it
                                       ' unchanged.
                                       tad.Text = was
                                       Return found
                                   End Function)
            Assert.Equal({"JR_" & Deductor.Tan & "140Q22026", Deductor.Tan, "", "010100140Q22026"}, passwords)
            Assert.Equal({"Please enter TAN Allotment Date in Assessee Index."}, Ui.Messages)
        Finally
            Deductor.CloseChildren()
        End Try
    End Sub
End Class
