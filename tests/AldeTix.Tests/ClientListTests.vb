' The client list (frmAssesseeIndex) as the user drives it inside the running program.
Public Class ClientListTests
    ''' <summary>
    ''' The rows for this PAN are deleted at the start, so every count below starts from zero.
    ''' </summary>
    Private Const Pan As String = "AAAPA1234A"

    <Fact>
    Public Sub AddSaveFindModifyDeleteADeductor()
        Program.Start()
        Sql("Delete From TDS_AssesseeInfo Where PAN='" & Pan & "'")
        ' A function rather than a value, so each call counts the table as it stands at that step.
        Dim count = Function() CInt(Sql("Select Count(*) From TDS_AssesseeInfo Where PAN='" & Pan & "'"))
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Ctl(Of Button)(list, "btnAdd").PerformClick()
                   ' A PAN whose fourth letter is no holder status is refused before any name look-up.
                   Ctl(Of TextBox)(list, "txtPAN").Text = "AAAXA1234A"
                   ' Clicking the picture runs the PAN check; "Invalid PAN" must be the only
                   ' message from the whole block, so saving the valid entry afterwards reports
                   ' nothing.
                   Click(Ctl(Of PictureBox)(list, "picAutoFillNameFromPAN"))
                   Ctl(Of TextBox)(list, "txtPAN").Text = Pan
                   Ctl(Of TextBox)(list, "txtTAN").Text = "MUMA12345B"
                   Ctl(Of TextBox)(list, "txtFName").Text = "RAVI"
                   Ctl(Of TextBox)(list, "txtLName").Text = "KUMAR"
                   Ctl(Of TextBox)(list, "txtCity").Text = "PUNE"
                   Ctl(Of Button)(list, "btnSave").PerformClick()
               End Sub)
        Assert.Equal({"Invalid PAN"}, Ui.Messages)
        Assert.Equal(1, count())
        ' The stored name is the first and last name joined by a space.
        Assert.Equal("RAVI KUMAR", CStr(Sql("Select Assessee_Name From TDS_AssesseeInfo Where PAN='" & Pan & "'")))

        ' Find it by PAN: the search box and the search menu's PAN item.
        Dim found = Ui.Run(Function()
                               Dim list = DefaultForm("frmAssesseeIndex")
                               Ctl(Of TextBox)(list, "txtSearch").Text = Pan
                               ' The PAN item searches on the search box text; exactly one item is
                               ' expected, and the next step relies on it being item 0.
                               Field(Of ToolStripMenuItem)(list, "PANToolStripMenuItem").PerformClick()
                               Dim lst = Ctl(Of ListView)(list, "lstList")
                               Return lst.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToList()
                           End Function)
        Assert.Equal({"RAVI KUMAR"}, found)

        ' Select it, modify the first name, save.
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Dim lst = Ctl(Of ListView)(list, "lstList")
                   lst.Items(0).Selected = True
                   ' Selecting the item alone is not relied on; the click on the list loads the
                   ' record, shown by the city box being filled.
                   Click(lst)
                   Assert.Equal("PUNE", Ctl(Of TextBox)(list, "txtCity").Text)
                   Ctl(Of Button)(list, "btnModify").PerformClick()
                   Ctl(Of TextBox)(list, "txtFName").Text = "RAVINDRA"
                   Ctl(Of Button)(list, "btnSave").PerformClick()
               End Sub)
        Assert.Equal("RAVINDRA KUMAR", CStr(Sql("Select Assessee_Name From TDS_AssesseeInfo Where PAN='" & Pan & "'")))
        ' A count still of 1 shows that Modify then Save updated the existing row instead of
        ' adding a second.
        Assert.Equal(1, count())

        ' Delete it: the form asks first (answered Yes) and reports the deletion.
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Dim lst = Ctl(Of ListView)(list, "lstList")
                   lst.Items(0).Selected = True
                   ' Item 0 is still the record modified above, since the list has not been
                   ' searched again.
                   Click(Ctl(Of PictureBox)(list, "picDelete"))
               End Sub)
        Assert.Equal(0, count())
        Assert.Contains("Deleted Successfully", Ui.Messages)
    End Sub

    <Fact>
    Public Sub ADeductorAddedLikeAnExistingOneGetsItsOwnAuthorityAndSignatureRows()
        Program.Start()
        ' Two deductors are added with one PAN and differ only in the DSC user ID, so the second
        ' one's authority and DSC rows can be told apart from the first one's.
        Const samePan As String = "AAAPB1234B"
        Sql("Delete From TDS_AssesseeInfo Where PAN='" & samePan & "'")
        Ui.Run(Sub()
                   Dim list = DefaultForm("frmAssesseeIndex")
                   Field(Of TextBox)(list, "txtSearch").Text = ""
                   For Each dscUser In {"FIRSTDSC", "SECONDDSC"}
                       Field(Of Button)(list, "btnAdd").PerformClick()
                       Field(Of TextBox)(list, "txtPAN").Text = samePan
                       Field(Of TextBox)(list, "txtTAN").Text = "MUMB12345B"
                       Field(Of TextBox)(list, "txtLName").Text = "TWIN TRADERS"
                       ' State index 0 is the state expected in the authority row of the second
                       ' deductor.
                       Field(Of ComboBox)(list, "cboStateName").SelectedIndex = 0
                       Field(Of TextBox)(list, "txtUserID").Text = dscUser
                       Field(Of Button)(list, "btnSave").PerformClick()
                   Next
               End Sub)
        ' The larger AssesseeNo of the two rows is taken as the deductor added second; its DSC row
        ' must hold SECONDDSC, not the first deductor's user ID.
        Dim second = CStr(Sql("Select Max(AssesseeNo) From TDS_AssesseeInfo Where PAN='" & samePan & "'"))
        Assert.Equal("ANDAMAN AND NICOBAR ISLANDS", CStr(Sql("Select StateName From TDS_TDSAuthority Where AssesseeNo=" & second)))
        Assert.Equal("SECONDDSC", CStr(Sql("Select UserIDForDSC From TDS_DSC Where AssesseeNo=" & second)))
    End Sub

    ' A deductor is added from a return text file: its FH line comes first, and the client is the
    ' one its BH line names. The responsible person's state (field 39) and the government
    ' deductor's state (field 53) each go to their own box.
    <Fact>
    Public Sub ADeductorIsAddedFromTheBatchHeaderOfAReturnTextFile()
        Program.Start()
        Const filePan As String = "AAAPC1234C"
        Sql("Delete From TDS_AssesseeInfo Where PAN='" & filePan & "'")
        ' The batch header has 69 fields (indices 0 to 68); the unset ones are Nothing and
        ' String.Join writes them as empty fields, so the line keeps all its separators.
        Dim bh(68) As String
        bh(0) = "2" : bh(1) = "BH" : bh(12) = "PNEC12345C" : bh(14) = filePan : bh(18) = "ASHA RANI DESAI"
        bh(24) = "PUNE" : bh(25) = "19" : bh(26) = "411001" : bh(31) = "Q" : bh(32) = "ASHA DESAI"
        bh(39) = "19" : bh(53) = "11"
        Dim text = Path.Combine(Path.GetTempPath(), "h5-deductor.txt")
        File.WriteAllLines(text, {"1^FH^NS1^R^01042025^1^D^PNEC12345C^1^AldeTix^^^^^^^^", String.Join("^", bh)})
        Dim kept = Ui.DialogHandler
        ' The handler answers the Open file dialog with the temporary file and passes any other
        ' dialog to the handler that was set before; the Finally block restores that handler for
        ' later tests.
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse (kept IsNot Nothing AndAlso kept(d))
        Ui.Messages.Clear()
        Try
            Ui.Run(Sub() Click(Ctl(Of PictureBox)(DefaultForm("frmAssesseeIndex"), "picAddDeductorFromTextConsolidateFile")))
        Finally
            Ui.DialogHandler = kept
        End Try
        Assert.Contains("Added Successfully", Ui.Messages)
        Assert.Equal("ASHA RANI DESAI", CStr(Sql("Select Assessee_Name From TDS_AssesseeInfo Where PAN='" & filePan & "'")))
        Dim states = Ui.Run(Function()
                                Dim list = DefaultForm("frmAssesseeIndex")
                                Ctl(Of TextBox)(list, "txtSearch").Text = filePan
                                Field(Of ToolStripMenuItem)(list, "PANToolStripMenuItem").PerformClick()
                                Dim lst = Ctl(Of ListView)(list, "lstList")
                                ' The search above should leave only the new deductor, so item 0
                                ' is selected, and the click loads its record into the boxes.
                                lst.Items(0).Selected = True
                                Click(lst)
                                ' cboPRState shows the state from field 39 and cboStateName the
                                ' state from field 53; the two codes differ in the file, so each
                                ' box must show a different state.
                                Return {Field(Of ComboBox)(list, "cboPRState").Text, Field(Of ComboBox)(list, "cboStateName").Text}
                            End Function)
        Assert.Equal({"MAHARASHTRA", "GUJARAT"}, states)
    End Sub
End Class
