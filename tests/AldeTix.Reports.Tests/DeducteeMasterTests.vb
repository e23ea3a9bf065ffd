' The deductee master (client list: Master) as the user drives it: rows typed and saved, the
' search box and the PAN-status boxes filter the list, clients copied from the client list.
Imports FarPoint.Win.Spread

Public Class DeducteeMasterTests
    ''' <summary>
    ''' Collects the text of column 4 for rows 0 to NonEmptyRowCount - 1 and skips blank cells, so
    ''' the result lists only the names the grid shows and ignores empty rows inside that range.
    ''' </summary>
    Private Shared Function Rows(sheet As SheetView) As List(Of String)
        Dim names As New List(Of String)
        For r = 0 To sheet.NonEmptyRowCount - 1
            If sheet.Cells(r, 4).Text <> "" Then names.Add(sheet.Cells(r, 4).Text)
        Next
        Return names
    End Function

    Private Shared Function Master() As Form
        ' Runs on the UI thread through Ui.Run. It opens the master from the client list's
        ' picMaster and then runs a search with an empty box, so each test starts from every saved
        ' row rather than from a filter an earlier test left.
        Return Ui.Run(Function()
                          Click(Ctl(Of Control)(DefaultForm("frmAssesseeIndex"), "picMaster"))
                          Dim f = DefaultForm("frmDeducteeMaster")
                          ' Already open from an earlier test: an empty search lists what is saved now.
                          Ctl(Of TextBox)(f, "txtSearch").Text = ""
                          Click(Ctl(Of Control)(f, "picSearch"))
                          Return f
                      End Function)
    End Function

    <Fact>
    Public Sub TypedRowsAreSavedSearchedFilteredByPANStatusAndWrittenToTheVerificationFile()
        Dim no = Deductor.Selected()
        ' Removes every deductee row of the selected deductor, so the count of 2 asserted after
        ' the save comes only from the rows typed below.
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no)
        Dim f = Master()
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Dim sheet = Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1")
                   sheet.Cells(0, 4).Text = "ANIL SHARMA" : sheet.Cells(0, 5).Text = "ABCPS1234K"
                   ' Only this row gets True in column 1, and the chkPANVerified filter later is
                   ' expected to leave BINA RAO alone, so this tick is what separates the two
                   ' rows.
                   sheet.Cells(1, 4).Text = "BINA RAO" : sheet.Cells(1, 5).Text = "ABCPR5678L" : sheet.Cells(1, 1).Value = True
                   ' PerformClick is looked up by reflection on the type the field actually holds
                   ' and invoked with no arguments, which clicks the save button as a user would.
                   Field(Of Control)(f, "btnSave").GetType().GetMethod("PerformClick").Invoke(Field(Of Control)(f, "btnSave"), Nothing)
               End Sub)
        ' The failure text joins every message the form showed, so if the save is refused, the
        ' report shows why.
        Assert.True(2L = CLng(Sql("Select Count(*) From TDS_DeducteeDetails Where FormNo='24Q' And AssesseeNo=" & no)), String.Join(" | ", Ui.Messages))

        ' Search by name: Enter in the search box.
        Dim found = Ui.Run(Function()
                               Ctl(Of ComboBox)(f, "cboSearchBy").Text = "Name"
                               Dim box = Ctl(Of TextBox)(f, "txtSearch")
                               box.Text = "BINA"
                               ' OnKeyPress is protected on Control, so reflection with NonPublic
                               ' Or Instance raises it with a carriage return, which is the Enter
                               ' key reaching the search box.
                               GetType(Control).GetMethod("OnKeyPress", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, New Object() {New KeyPressEventArgs(ControlChars.Cr)})
                               Return Rows(Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1"))
                           End Function)
        Assert.Equal({"BINA RAO"}, found)

        ' PAN status: verified only, then all again.
        Dim verified = Ui.Run(Function()
                                  Ctl(Of TextBox)(f, "txtSearch").Text = ""
                                  ' Only Checked is set, with no search click, so the grid is
                                  ' expected to refilter from the check change alone.
                                  Ctl(Of CheckBox)(f, "chkPANVerified").Checked = True
                                  Return Rows(Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1"))
                              End Function)
        Assert.Equal({"BINA RAO"}, verified)
        Dim all = Ui.Run(Function()
                             ' Clearing the box again must bring back both saved rows, in saved
                             ' order: ANIL SHARMA, then BINA RAO.
                             Ctl(Of CheckBox)(f, "chkPANVerified").Checked = False
                             Return Rows(Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1"))
                         End Function)
        Assert.Equal({"ANIL SHARMA", "BINA RAO"}, all)

        ' The PAN verification file for TRACES holds each listed PAN once.
        Ui.Run(Sub() Ctl(Of Button)(f, "btnIGenerateCSV").PerformClick())
        ' The file sits in the program's startup folder and is named after the form and the
        ' deductor number; for deductor 7 that is PANVerification_24Q_7.csv.
        Dim file = Path.Combine(Application.StartupPath, "PANVerification_24Q_" & no & ".csv")
        ' The file is expected to hold only the two PANs, one per line, with no header line and no
        ' other column.
        Assert.Equal({"ABCPS1234K", "ABCPR5678L"}, IO.File.ReadAllLines(file))
        ' Deleted so a later run cannot pass by reading the file this run left behind.
        IO.File.Delete(file)
        Assert.DoesNotContain(Ui.Messages, Function(m) m.Contains("Error"))
    End Sub

    <Fact>
    Public Sub ClientsTickedInTheClientListAreCopiedAndSaved()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no)
        Dim f = Master()
        Ui.Run(Sub()
                   ' The menu item shows the client-list panel. Below, column 1 is ticked on each
                   ' client row whose column 3 equals the deductor's own PAN, so the deductor is
                   ' copied in as its own deductee.
                   Field(Of ToolStripMenuItem)(f, "AddDeducteeFromAssesseeIndexToolStripMenuItem1").PerformClick()
                   Dim clients = Field(Of SheetView)(f, "sprAssesseeMaster_Sheet1")
                   For r = 0 To clients.RowCount - 1
                       If clients.Cells(r, 3).Text = Deductor.Pan Then clients.Cells(r, 1).Value = True
                   Next
                   Ctl(Of Button)(f, "btnAddFromAssesseeIndex").PerformClick()
                   Ctl(Of Button)(f, "btnSave").PerformClick()
               End Sub)
        ' The copied row must carry the client's name, RETURNS TESTER, under form 24Q and the same
        ' PAN.
        Assert.Equal("RETURNS TESTER", CStr(Sql("Select DeducteeName From TDS_DeducteeDetails Where FormNo='24Q' And PAN='" & Deductor.Pan & "' And AssesseeNo=" & no)))
        ' After the copy, the panel is expected to be hidden again.
        Assert.False(Ui.Run(Function() Ctl(Of GroupBox)(f, "grpAddDeducteeFromAssesseeIndex").Visible))
    End Sub

    <Fact>
    Public Sub DeleteDuplicatePANKeepsTheFirstNameOfEachPAN()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no)
        For Each name In {"ZUBIN DAS", "ASHA DAS", "MOHAN LAL"}
            ' ZUBIN DAS and ASHA DAS get the same PAN, ABCPD1111D, and MOHAN LAL gets ABCPL2222L:
            ' three rows but only two distinct PANs, so exactly one row is a duplicate.
            Sql("Insert Into TDS_DeducteeDetails (AssesseeNo, FormNo, DeducteeName, PAN) Values (" & no & ", '24Q', '" & name & "', '" & If(name.EndsWith("DAS"), "ABCPD1111D", "ABCPL2222L") & "')")
        Next
        Dim f = Master()
        Ui.Messages.Clear()
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(f, "DeleteDuplicatePAN").PerformClick())
        Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_DeducteeDetails Where AssesseeNo=" & no)))
        ' ASHA DAS survives even though ZUBIN DAS was inserted first, so the insertion order is
        ' not what picks the row that is kept.
        Assert.Equal("ASHA DAS", CStr(Sql("Select DeducteeName From TDS_DeducteeDetails Where PAN='ABCPD1111D' And AssesseeNo=" & no)))

        ' Nothing left to delete: said so, nothing deleted.
        Ui.Run(Sub() Field(Of ToolStripMenuItem)(f, "DeleteDuplicatePAN").PerformClick())
        Assert.Contains("No duplicate PAN found.", Ui.Messages)
        Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_DeducteeDetails Where AssesseeNo=" & no)))
    End Sub

    <Fact>
    Public Sub Button1_StartsTheBrowserForTheTracesLogin()
        Deductor.Selected()
        Dim f = Master()
        ' Chrome's driver is sought beside the program; none ships here, so the start fails there.
        Dim failure = Assert.ThrowsAny(Of Exception)(Sub() Ui.Run(Sub() Click(Ctl(Of Button)(f, "Button1"))))
        Assert.Contains("chromedriver.exe", failure.GetBaseException().Message)
    End Sub
End Class
