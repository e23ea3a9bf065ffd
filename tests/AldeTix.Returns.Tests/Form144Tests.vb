' Form 144 (27Q) non-resident return: choosing a deductee in the entry grid's list fills the
' cells that depend on it from the deductee master; a row typed into the grid is saved to the
' year's table, and a row without an amount gets the form's message; a paid row in a selection
' for a new challan keeps its challan.
Public Class Form144Tests
    <Fact>
    Public Sub ChoosingADeductee_FillsItsDetails()
        Dim no = Deductor.Selected()
        ' All of this deductor's 27Q master rows are removed first. The one verified ('1') foreign
        ' company is then the item the combo must offer.
        Sql("Delete From TDS_DeducteeDetails Where AssesseeNo=" & no & " And FormNo='27Q'")
        Sql("Insert Into TDS_DeducteeDetails (AssesseeNo, FormNo, DeducteeName, PAN, Status, ResStatus, Branch, PANVerified) Values (" & no & ", '27Q', 'OVERSEAS CO', 'AAACO1234C', 'Foreign Company', 'Non Resident', 'HEAD OFFICE', '1')")
        Ui.Messages.Clear()
        Dim cells = Ui.Run(Function()
                               Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27Q1"))
                               Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                               Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                               Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                               spread.Focus()
                               sheet.SetActiveCell(2, 1)
                               ' The deductee cell is opened through the grid's non-public
                               ' StartEditing. This puts its list into the spread's controls as
                               ' the single ComboBox.
                               spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {Nothing})
                               Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                               ' Choosing the item while the editor is still open is enough for
                               ' the form to fill the dependent cells. They are read before any
                               ' StopEditing.
                               combo.SelectedIndex = combo.Items.IndexOf("OVERSEAS CO")
                               ' The cells are read in this order: PAN (3, 5), status, residential
                               ' status, branch, then (3, 7) and (1, 7), expected as Y and 1.
                               Return {sheet.Cells(3, 5).Text, sheet.Cells(5, 7).Text, sheet.Cells(6, 7).Text, sheet.Cells(7, 7).Text, sheet.Cells(3, 7).Text, sheet.Cells(1, 7).Text}
                           End Function)
        Assert.Equal({"AAACO1234C", "Foreign Company", "Non Resident", "HEAD OFFICE", "Y", "1"}, cells)
        Assert.Empty(Ui.Messages)
        Deductor.CloseChildren()
    End Sub

    ''' <summary>
    ''' The year in the table name is the financial year Selected sets in the client list's year
    ''' box.
    ''' </summary>
    Private Const Table As String = "TDSForm144_NonResidentTDSTransaction_2026_2027"

    ' Opens Form 144 for Q1 from the client list, types a row into its entry grid and saves it (F5).
    Private Shared Function EnterRow(amount As Object) As Long
        Dim no = Deductor.Selected()
        ' Clearing the table first means each row test counts and reads only the row it saves
        ' itself.
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27Q1"))
                   Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   sheet.Cells(2, 1).Value = "OVERSEAS LICENSOR"
                   sheet.Cells(3, 5).Value = "AAACL5678L"
                   sheet.Cells(3, 1).Value = "195-Other sums payable to a non-resident"
                   sheet.Cells(0, 1).Value = "20/06/2026"
                   sheet.Cells(1, 1).Value = "20/06/2026"
                   ' In Form 144 the amount sits in (5, 1), not (4, 1) as in Form 140. Passing
                   ' Nothing leaves it blank, which RowWithoutAmount relies on.
                   sheet.Cells(5, 1).Value = amount
                   Ctl(Of Button)(f, "btnF5").PerformClick()
               End Sub)
        Return no
    End Function

    <Fact>
    Public Sub DeducteeRow_IsSavedToTheYearsTable()
        Dim no = EnterRow(250000)
        Assert.Empty(Ui.Messages)
        Assert.Equal("250000", CStr(Sql("Select AmountPaid From " & Table & " Where AssesseeNo=" & no & " And Quarter='Q1' And DeducteeName='OVERSEAS LICENSOR'")))
        ' The section is the nature of payment's code.
        Assert.Equal("195", CStr(Sql("Select TDSSection From " & Table & " Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub NaturePickedAfterTheAmount_SavesTheAmountAfterTax()
        Dim no = Deductor.Selected()
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Ui.Messages.Clear()
        Ui.Run(Sub()
                   Click(Ctl(Of Label)(DefaultForm("frmAssesseeIndex"), "lbl27Q1"))
                   Dim f = DefaultForm("MDIParent1").ActiveMdiChild
                   Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprEntry")
                   Dim sheet = Field(Of FarPoint.Win.Spread.SheetView)(f, "sprEntry_Sheet1")
                   ' edit runs a value through the grid's own edit path, so the form's handlers
                   ' see it. With typed text, StartEditing begins the edit with that text. With
                   ' Nothing, the open nature combo is set to the first item beginning with 1040.
                   ' StopEditing then ends the edit in both cases.
                   Dim edit = Sub(row As Integer, col As Integer, typed As String)
                                  sheet.SetActiveCell(row, col)
                                  spread.GetType().GetMethod("StartEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {typed})
                                  If typed Is Nothing Then
                                      Dim combo = spread.Controls.OfType(Of ComboBox)().Single()
                                      ' FindIndex returns -1 if no item begins with 1040, and that
                                      ' leaves nothing selected.
                                      combo.SelectedIndex = combo.Items.Cast(Of Object)().ToList().FindIndex(Function(i) CStr(i).StartsWith("1040"))
                                  End If
                                  spread.GetType().GetMethod("StopEditing", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {True})
                              End Sub
                   sheet.Cells(2, 1).Value = "JOHN SMITH"
                   sheet.Cells(3, 5).Value = "ABCPS1234K"
                   sheet.Cells(0, 1).Value = "20/06/2026"
                   sheet.Cells(1, 1).Value = "20/06/2026"
                   spread.Focus()
                   ' The amount is entered before the nature on purpose. The tax must still be
                   ' worked out when the nature arrives second.
                   edit(5, 1, "80000")
                   edit(3, 1, Nothing)
                   Ctl(Of Button)(f, "btnF5").PerformClick()
               End Sub)
        Assert.Empty(Ui.Messages)
        ' Nature 1040 takes 5% (cess included) of 80,000.
        Assert.Equal(76000.0, CDbl(Sql("Select AmtAfterTDS From " & Table & " Where AssesseeNo=" & no & " And DeducteeName='JOHN SMITH'")))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub RowWithoutAmount_GetsTheFormsMessage()
        ' EnterRow with Nothing leaves the amount blank. The save must be refused with the form's
        ' message, and the table must hold no row for this deductor.
        Dim no = EnterRow(Nothing)
        Assert.Equal({"Please give Amount Paid or Credited before Saving the Transaction"}, Ui.Messages)
        Assert.Equal(0L, CLng(Sql("Select Count(*) From " & Table & " Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub

    <Fact>
    Public Sub ChallanForASelectedPaidRow_LeavesItWithItsChallan()
        Dim no = Deductor.Selected()
        Sql("Delete From " & Table & " Where AssesseeNo=" & no)
        Sql("Delete From TDS_ComputationChallan Where AssesseeNo=" & no)
        ' Form144 saves one row of 250000 with 5000 tax. PrepareChallan then tags it with a first
        ' challan, whose ID is kept as paid.
        Dim f = Returns.Form144("lbl27Q1", "20/06/2026", 250000, 5000)
        Returns.PrepareChallan(f)
        Dim paid = CLng(Sql("Select TagedChallanID From " & Table & " Where AssesseeNo=" & no))
        ' The paid row is clicked in the transaction list and a challan prepared for the selection
        ' (the warnings answered Yes: a nil challan).
        Ui.Run(Sub()
                   Dim spread = Field(Of FarPoint.Win.Spread.FpSpread)(f, "sprTransDetails")
                   ' CellRect is not public and gives the screen rectangle of cell (0, 2) in the
                   ' transaction list.
                   Dim rect = CType(spread.GetType().GetMethod("CellRect", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {0, 2}), Drawing.Rectangle)
                   ' OnMouseDown is Control's protected handler, invoked here with a left press 3
                   ' pixels inside that rectangle to select the row as a click would.
                   GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(spread, New Object() {New MouseEventArgs(MouseButtons.Left, 1, rect.X + 3, rect.Y + 3, 0)})
               End Sub)
        ' The selected-record menu prepares a second challan. The row already paid must keep its
        ' first challan's ID, not take the new one.
        Returns.PrepareChallan(f, "PrepareChallanForSelectedRecordToolStripMenuItem")
        ' Two challans in all: the first from PrepareChallan above, the second prepared for the
        ' selection.
        Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_ComputationChallan Where AssesseeNo=" & no)))
        Assert.Equal(paid, CLng(Sql("Select TagedChallanID From " & Table & " Where AssesseeNo=" & no)))
        Deductor.CloseChildren()
    End Sub
End Class
