' The client list (frmAssesseeIndex) as the user drives it: add, find, modify and delete an
' assessee through the form's own buttons and search menu.
Public Class ClientListTests
    ''' <summary>
    ''' Every helper reaches the client list through this call, so all steps below drive the same
    ''' form that DefaultForm returns for frmAssesseeIndex.
    ''' </summary>
    Private Shared Function List() As Form
        Return DefaultForm("frmAssesseeIndex")
    End Function

    ''' <summary>
    ''' Calls the form's handler of that name with the form itself as sender and empty event data,
    ''' so a handler runs without any real mouse or key input.
    ''' </summary>
    Private Shared Sub Click(name As String)
        Invoke(List(), name, List(), EventArgs.Empty)
    End Sub

    Private Shared Sub SetText(name As String, value As String)
        Field(Of Control)(List(), name).Text = value
    End Sub

    ''' <summary>Selects the listed assessee whose number is given, as a click on the list does.</summary>
    Private Shared Function SelectAssessee(assesseeNo As String) As Boolean
        Dim lst = Field(Of ListView)(List(), "lstList")
        For Each item As ListViewItem In lst.Items
            ' Each item's Selected flag is set, not only the match's, so an assessee picked by an
            ' earlier step is cleared; the assessee number is read from the third column (sub-item
            ' 2).
            item.Selected = (item.SubItems(2).Text = assesseeNo)
        Next
        ' With no match, False is returned before lstList_Click runs, so callers assert the result
        ' rather than go on with the wrong assessee's boxes.
        If lst.SelectedItems.Count = 0 Then Return False
        ' Setting Selected in code runs no click handler; the handler is raised here so the form
        ' fills its boxes from the selection, as the City check after the Modify step relies on.
        Click("lstList_Click")
        Return True
    End Function

    <Fact>
    Public Sub Assessee_IsAddedFoundModifiedAndDeleted()
        Program.Start()
        ' The four digits are the clock ticks modulo 10000, padded: ticks ending in 0042 give
        ' ZQXPT0042K, so repeated runs seldom reuse a PAN already saved.
        Dim pan = "ZQXPT" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "K"
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click("btnAdd_Click")
                   ' A PAN whose fourth letter is no holder status is refused before any name look-up.
                   SetText("txtPAN", "AAAXA1234A")
                   Click("picAutoFillNameFromPAN_Click")
                   SetText("txtPAN", pan)
                   SetText("txtTAN", "MUMZ12345Q")
                   SetText("txtFName", "Test")
                   SetText("txtLName", "Deductor")
                   SetText("txtCity", "Pune")
                   Click("btnSave_Click")
               End Sub)
        ' Only the refusal of the bad PAN may appear; the save with the good PAN must add no
        ' message of its own.
        Assert.Equal({"Invalid PAN"}, Ui.Messages)
        Dim no = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Assert.False(String.IsNullOrEmpty(no), "not saved; messages: " & String.Join(" | ", Ui.Messages))
        ' The saved name is the first and last names joined by one space.
        Assert.Equal("Test Deductor", CStr(Sql("Select Assessee_Name from TDS_AssesseeInfo where AssesseeNo=" & no)))

        ' Find: the search box with the PAN item of the search menu lists only that assessee.
        Dim found = Ui.Run(Function()
                               SetText("txtSearch", pan)
                               Click("PANToolStripMenuItem_Click")
                               Dim lst = Field(Of ListView)(List(), "lstList")
                               Return lst.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(2).Text).ToList()
                           End Function)
        ' Exactly one number is expected, so the PAN search must not list any other assessee.
        Assert.Equal({no}, found)

        ' Modify: the selected assessee's city changes and is saved.
        Ui.Run(Sub()
                   Assert.True(SelectAssessee(no))
                   Assert.Equal("Pune", Field(Of Control)(List(), "txtCity").Text)
                   Click("btnModify_Click")
                   SetText("txtCity", "Nagpur")
                   Click("btnSave_Click")
               End Sub)
        Assert.Equal("Nagpur", CStr(Sql("Select City from TDS_AssesseeInfo where AssesseeNo=" & no)))

        ' Delete: the form asks, and on Yes the assessee and its data go.
        Ui.Messages.Clear()
        ' The Yes is queued before the click, because the delete asks its question while the
        ' handler is running.
        Ui.Answers.Enqueue(DialogResult.Yes)
        Ui.Run(Sub()
                   Assert.True(SelectAssessee(no))
                   Click("picDelete_Click")
               End Sub)
        ' The UI loop is pumped before the messages are read, so both the question and the result
        ' message are in the list.
        Ui.Pump(500)
        Assert.Contains("Do you want to Delete the Selected Assessee and all its related data from Database?", Ui.Messages)
        Assert.Contains("Deleted Successfully", Ui.Messages)
        ' Sql gives Nothing when no row matches, which is how a deleted assessee shows.
        Assert.Null(Sql("Select AssesseeNo from TDS_AssesseeInfo where AssesseeNo=" & no))
    End Sub

    <Fact>
    Public Sub CopyFromDeductor_CopiesTheRoadToTheResponsiblePerson()
        Program.Start()
        Dim pan = "ZQXPR" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "K"
        Ui.Run(Sub()
                   ' The search box is emptied first, so text left there by another test does not
                   ' filter the list during the add.
                   SetText("txtSearch", "")
                   Click("btnAdd_Click")
                   SetText("txtPAN", pan)
                   SetText("txtTAN", "MUMR12345Q")
                   SetText("txtFName", "Road")
                   SetText("txtLName", "Deductor")
                   SetText("txtRoad", "MG ROAD")
                   ' The copy runs after the road is typed and before the save, so the copied road
                   ' is what reaches PRRoad in TDS_TDSAuthority.
                   Click("btnCopyFromDeductor_Click")
                   Click("btnSave_Click")
               End Sub)
        Dim no = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Assert.False(String.IsNullOrEmpty(no), "not saved; messages: " & String.Join(" | ", Ui.Messages))
        Assert.Equal("MG ROAD", CStr(Sql("Select PRRoad from TDS_TDSAuthority where AssesseeNo=" & no)))
    End Sub

    <Fact>
    Public Sub FilterSearchWithTANTicked_ListsOnlyAssesseesWithATAN()
        Program.Start()
        Dim n = DateTime.Now.Ticks Mod 10000
        Dim city = "TANCITY" & n.ToString("0000")
        Dim listed = Ui.Run(Function()
                                SetText("txtSearch", "")
                                For Each tan In {"PNET12345Q", ""}
                                    Click("btnAdd_Click")
                                    ' The TAN's length makes the two PANs differ: with n = 9995
                                    ' the one with a TAN gets 0005 (9995 + 10, modulo 10000) and
                                    ' the one without gets 9995.
                                    SetText("txtPAN", "ZQXPT" & ((n + tan.Length) Mod 10000).ToString("0000") & "L")
                                    SetText("txtTAN", tan)
                                    SetText("txtFName", "TAN")
                                    SetText("txtLName", If(tan = "", "WITHOUT", "WITH"))
                                    SetText("txtCity", city)
                                    Click("btnSave_Click")
                                Next
                                SetText("txtSearch", city)
                                ' The city search lists both new assessees; the TAN box ticked
                                ' next is what leaves one.
                                Click("CityToolStripMenuItem_Click")
                                Dim chk = Field(Of CheckBox)(List(), "chkTAN")
                                chk.Checked = True
                                Try
                                    Dim lst = Field(Of ListView)(List(), "lstList")
                                    Return lst.Items.Cast(Of ListViewItem).Select(Function(i) i.SubItems(0).Text).ToList()
                                Finally
                                    ' The box is unticked in Finally, so later tests see an
                                    ' unfiltered list even if reading the list fails.
                                    chk.Checked = False
                                End Try
                            End Function)
        ' Column 0 holds the assessee's name, first and last joined, so only the one saved with a
        ' TAN is expected.
        Assert.Equal({"TAN WITH"}, listed)
    End Sub

    ' A deductor added from a return text file's BH line keeps the responsible person's state
    ' (field 39); the government deductor's state (field 53) goes to its own box.
    <Fact>
    Public Sub DeductorFromReturnTextFile_KeepsTheResponsiblePersonsState()
        Program.Start()
        Dim pan = "ZQXPS" & (DateTime.Now.Ticks Mod 10000).ToString("0000") & "K"
        ' bh(68) gives 69 fields, indexes 0 to 68; unset ones join as empty fields between the
        ' carets.
        Dim bh(68) As String
        bh(0) = "2" : bh(1) = "BH" : bh(12) = "PNES12345Q" : bh(14) = pan : bh(18) = "STATE TEST DEDUCTOR"
        bh(31) = "Q" : bh(32) = "STATE TEST" : bh(39) = "19" : bh(53) = "11"
        Dim text = Path.Combine(Path.GetTempPath(), "obtanex-deductor.txt")
        ' The FH header line is written before the BH line that carries the deductor.
        File.WriteAllLines(text, {"1^FH^NS1^R^01042025^1^D^PNES12345Q^1^ObtaNex^^^^^^^^", String.Join("^", bh)})
        Dim kept = Ui.DialogHandler
        ' The open-file dialog is answered with the temporary file; any other dialog goes to the
        ' handler that was set before.
        Ui.DialogHandler = Function(d As Form) AnswerFileDialog(d, text, "Open") OrElse (kept IsNot Nothing AndAlso kept(d))
        Try
            Ui.Run(Sub() Click("picAddDeductorFromTextConsolidateFile_Click"))
        Finally
            Ui.DialogHandler = kept
        End Try
        Dim no = CStr(Sql("Select AssesseeNo from TDS_AssesseeInfo where PAN='" & pan & "'"))
        Assert.False(String.IsNullOrEmpty(no), "not saved; messages: " & String.Join(" | ", Ui.Messages))
        Dim states = Ui.Run(Function()
                                SetText("txtSearch", pan)
                                Click("PANToolStripMenuItem_Click")
                                Assert.True(SelectAssessee(no))
                                Return {Field(Of Control)(List(), "cboPRState").Text, Field(Of Control)(List(), "cboStateName").Text}
                            End Function)
        ' The responsible person's state box shows the state from field 39, and the deductor's
        ' state box the one from field 53, in that order.
        Assert.Equal({"MAHARASHTRA", "GUJARAT"}, states)
    End Sub
End Class
