' The 194Q/206AB/206AAc deductee status list, opened by the client list's link and filled from
' the return, after a Form 140 quarter saved through the return form.
Imports FarPoint.Win.Spread

Public Class DeducteeStatusTests
    Private Shared Function Texts(sheet As SheetView, row As Integer) As List(Of String)
        ' Reads the Text of every column, 0 to ColumnCount - 1, in one row; the result is joined
        ' with "|" so a PAN can be found anywhere in the row.
        Return Enumerable.Range(0, sheet.ColumnCount).Select(Function(c) sheet.Cells(row, c).Text).ToList()
    End Function

    <Fact>
    Public Sub FillFromReturnTakesThePANOfTheForm140QuarterSaved()
        Dim no = Deductor.Selected()
        Returns.Clear(no)
        ' PANs already in the list are not taken again.
        Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        ' Saves one Form 140 row of 50000 whose deductee PAN, AAAPS1234S, is the one the assertion
        ' below looks for.
        Returns.Form140(50000)
        ' Closes the return form so the status list opens fresh from the client list.
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Try
            Dim rows = Ui.Run(Function()
                                  Dim link = Ctl(Of LinkLabel)(DefaultForm("frmAssesseeIndex"), "lnk194Q")
                                  ' OnLinkClicked is protected on LinkLabel, so reflection raises
                                  ' it with the label's first link, as a mouse click would.
                                  GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
                                  Dim f = DefaultForm("frmDeducteeStatus194Q_206AB_206AAc")
                                  ' Form 26Q is chosen before btnFill, so Fill reads the return
                                  ' under that form number.
                                  Ctl(Of ComboBox)(f, "cboFormNo").SelectedItem = "26Q"
                                  Ctl(Of Button)(f, "btnFill").PerformClick()
                                  Dim sheet = Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1")
                                  Return Enumerable.Range(0, sheet.RowCount).Select(Function(r) String.Join("|", Texts(sheet, r))).ToList()
                              End Function)
            Assert.True(rows.Any(Function(r) r.Contains("AAAPS1234S")), String.Join(" | ", Ui.Messages))
        Finally
            ' Runs even when the assertion fails, so the next test does not inherit open child
            ' forms.
            Deductor.CloseChildren()
        End Try
    End Sub

    ''' <summary>The list opened by the client list's link.</summary>
    Private Shared Function Opened() As Form
        Dim link = Ctl(Of LinkLabel)(DefaultForm("frmAssesseeIndex"), "lnk194Q")
        ' Must run on the UI thread; every caller invokes Opened inside Ui.Run.
        GetType(LinkLabel).GetMethod("OnLinkClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(link, New Object() {New LinkLabelLinkClickedEventArgs(link.Links(0))})
        Return DefaultForm("frmDeducteeStatus194Q_206AB_206AAc")
    End Function

    ''' <summary>Types a value in a cell of the list, as the grid's editor reports it.</summary>
    Private Shared Sub TypeIn(f As Form, row As Integer, col As Integer, value As String)
        Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1").Cells(row, col).Text = value
        ' Setting the cell text raises no edit event, so the form's private
        ' sprDeducteeMaster_EditChange handler is invoked directly with sender Nothing and the
        ' cell's row and column, as the grid would report the edit.
        f.GetType().GetMethod("sprDeducteeMaster_EditChange", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(f, {Nothing, New EditorNotifyEventArgs(row, col)})
    End Sub

    ' A 26Q row found by the PAN search while 27Q is chosen, edited and saved, is kept for 27Q.
    <Fact>
    Public Sub RowFoundByPANSearchUnderAnotherFormNo_IsSavedForTheFormNoChosen()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Try
            Ui.Run(Sub()
                       Dim f = Opened()
                       Ctl(Of ComboBox)(f, "cboFormNo").SelectedItem = "26Q"
                       ' Column 2 takes the name and column 3 the PAN; the first save stores the
                       ' row under 26Q.
                       TypeIn(f, 0, 2, "SITA RAM")
                       TypeIn(f, 0, 3, "AAAPR1234R")
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                       Ctl(Of ComboBox)(f, "cboFormNo").SelectedItem = "27Q"
                       Ctl(Of TextBox)(f, "txtSearch").Text = "AAAPR1234R"
                       ' With 27Q now chosen, the PAN search still finds the row saved under 26Q
                       ' and loads it at row 0.
                       Click(Ctl(Of PictureBox)(f, "picSearch"))
                       ' Column 7 gets a contact number, the edit that makes the second save write
                       ' a 27Q row.
                       TypeIn(f, 0, 7, "9800000000")
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                   End Sub)
            ' One message per save, so both saves are expected to succeed with no other message
            ' shown.
            Assert.Equal({"Data Saved Successfully..", "Data Saved Successfully.."}, Ui.Messages)
            ' The contact number must be stored under 27Q, the form chosen at save time, not under
            ' the 26Q the row was found with.
            Assert.Equal("9800000000", CStr(Sql("Select ContactNo From TDS_DeducteeDetails206AB Where AssesseeNo=" & no & " And FormNo='27Q' And PAN='AAAPR1234R'")))
        Finally
            Deductor.CloseChildren()
            ' Deletes the rows again, so the next test starts from an empty list for this
            ' deductor.
            Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        End Try
    End Sub

    ' Two rows pasted from the clipboard into the list, then saved, are both kept.
    <Fact>
    Public Sub RowsPastedFromTheClipboard_AreAllSaved()
        Dim no = Deductor.Selected()
        Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        Deductor.CloseChildren()
        Ui.Messages.Clear()
        Try
            Ui.Run(Sub()
                       Dim f = Opened()
                       Ctl(Of ComboBox)(f, "cboFormNo").SelectedItem = "26Q"
                       ' The paste starts at the active cell, row 0 column 2. Each tab moves one
                       ' column right and each CR LF one row down, so the two names land in column
                       ' 2 and the two PANs in column 3 of rows 0 and 1.
                       Field(Of SheetView)(f, "sprDeducteeMaster_Sheet1").SetActiveCell(0, 2)
                       Clipboard.SetText("SITA RAM" & vbTab & "AAAPR1234R" & vbCrLf & "GITA DEVI" & vbTab & "AAAPG1234G")
                       ' OnKeyDown is protected, so reflection sends Control+V to the grid, which
                       ' pastes the clipboard text.
                       GetType(Control).GetMethod("OnKeyDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(Ctl(Of FpSpread)(f, "sprDeducteeMaster"), {New KeyEventArgs(Keys.Control Or Keys.V)})
                       Ctl(Of Button)(f, "btnSave").PerformClick()
                   End Sub)
            ' A single save gives a single message, and it must store both pasted rows under 26Q.
            Assert.Equal({"Data Saved Successfully.."}, Ui.Messages)
            Assert.Equal(2L, CLng(Sql("Select Count(*) From TDS_DeducteeDetails206AB Where AssesseeNo=" & no & " And FormNo='26Q'")))
        Finally
            Deductor.CloseChildren()
            Sql("Delete From TDS_DeducteeDetails206AB Where AssesseeNo=" & no)
        End Try
    End Sub
End Class
