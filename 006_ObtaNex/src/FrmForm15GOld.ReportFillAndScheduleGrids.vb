' Copies what the user entered on this form into the report held in Report.ReportToView, and
' manages the five schedule grids that feed it. Populate15G writes the assessee and declarant
' fields as plain text, then handles each schedule grid in the same way: it counts the grid's
' non-empty rows and either fills numbered row slots, prints a single summary line, or hides the
' whole report section. The schedule combo chooses which grid panel the user is editing. The
' Advance handlers add a row when the user moves forward past the end of a grid, so each grid
' grows as entries are typed. Every report call in Populate15G targets whatever report object
' Report.ReportToView holds at the moment it runs.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.Model
Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

#Region "Form15G"
    Private Sub Populate15G()
        ' Any statement that fails is skipped and the next one runs. This covers a report object
        ' or section name missing from the report design, and a report that is not loaded. A
        ' partly matching report still gets every field that does exist, but failures give no
        ' message.
        On Error Resume Next
        Report.SetCrText(Report.ReportToView, "txtCNameOfAssessee", txtNameOfAssessee.Text)
        Report.SetCrText(Report.ReportToView, "txtCPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtCFlat", txtFlat.Text)
        Report.SetCrText(Report.ReportToView, "txtCPremises", txtPremises.Text)
        Report.SetCrText(Report.ReportToView, "txtCArea", txtArea.Text)
        Report.SetCrText(Report.ReportToView, "txtCRoad", txtRoad.Text)
        Report.SetCrText(Report.ReportToView, "txtCPIN", txtPIN.Text)
        Report.SetCrText(Report.ReportToView, "txtCCity", txtCity.Text)
        Report.SetCrText(Report.ReportToView, "txtCMail", txtEmail.Text)
        Report.SetCrText(Report.ReportToView, "txtCState", cmbState.Text)
        Report.SetCrText(Report.ReportToView, "txtCNameOfBusiness", txtNameOfBusiness.Text)
        ' The STD code, number and mobile are joined as "STD-number, mobile". Empty fields still
        ' leave the separators, so three blank boxes print "-, ".
        Report.SetCrText(Report.ReportToView, "txtCTelephone", txtSTD.Text & "-" & txtTelephone.Text & ", " & txtMobile.Text)
        Report.SetCrText(Report.ReportToView, "txtCWard", txtWard.Text)
        Report.SetCrText(Report.ReportToView, "txtCPWard", txtPresentWard.Text)
        Report.SetCrText(Report.ReportToView, "txtcLAssessementYear", txtLastAssessement.Text)
        Report.SetCrText(Report.ReportToView, "txtCStatus", cmbStatus.Text)
        Report.SetCrText(Report.ReportToView, "txtCResidentalStatus", txtresi.Text)
        Report.SetCrText(Report.ReportToView, "txt15HAssess", lblAY.Text)
        Report.SetCrText(Report.ReportToView, "txtCAreaCode", txtAOCode.Text)
        Report.SetCrText(Report.ReportToView, "txtCAreaType", txtAOType.Text)
        Report.SetCrText(Report.ReportToView, "txtCRangeCode", txtRangeCode.Text)
        Report.SetCrText(Report.ReportToView, "txtCAONo", txtAONo.Text)
        Report.SetCrText(Report.ReportToView, "txtCPAreaCode", txtPAOCode.Text)
        Report.SetCrText(Report.ReportToView, "txtCPAreaType", txtPAOType.Text)
        Report.SetCrText(Report.ReportToView, "txtCPRangeCode", txtPRangeCode.Text)
        Report.SetCrText(Report.ReportToView, "txtCPAONo", txtPAONo.Text)
        Report.SetCrText(Report.ReportToView, "txtCCommissioner", txtJurisdictional.Text)
        Report.SetCrText(Report.ReportToView, "txtEstimatedIncome", txtEstimatedTotalIncomeFromSources.Text)
        Report.SetCrText(Report.ReportToView, "txtETotalIncome", txtETotalIncome.Text)

        ' The character "ü" is written into a marker only when its box is checked. An unchecked
        ' box leaves that report object untouched, so it keeps whatever text the report design
        ' gives it.
        If chkShedule1.Checked = True Then Report.SetCrText(Report.ReportToView, "txtI", "ü")
        If chkShedule2.Checked = True Then Report.SetCrText(Report.ReportToView, "txtII", "ü")
        If chkShedule3.Checked = True Then Report.SetCrText(Report.ReportToView, "txtIII", "ü")
        If chkShedule4.Checked = True Then Report.SetCrText(Report.ReportToView, "txtIV", "ü")
        If chkShedule5.Checked = True Then Report.SetCrText(Report.ReportToView, "txtV", "ü")

        ' There are three layouts, picked by how many rows of the shares grid hold data. With more
        ' than five rows, the summary text is shown and no row slots are written. With none, the
        ' whole section is hidden. With one to five rows, the summary is hidden and the rows are
        ' copied. For example, 7 rows print "Details as attached", 3 rows fill slots 1 to 3, and 0
        ' rows hide the section.
        If sprShares_Sheet1.NonEmptyRowCount > 5 Then
            Report.ReportToView.ReportDefinition.Sections("secSharesTable").ReportObjects("txtScheduleI").ObjectFormat.EnableSuppress = False
            Report.SetCrText(Report.ReportToView, "txtScheduleI", "Details as attached")
        Else
            If sprShares_Sheet1.NonEmptyRowCount = 0 Then
                ' Hiding the whole section removes the table header as well as its empty slots.
                Report.ReportToView.ReportDefinition.Sections("secSharesTable").SectionFormat.EnableSuppress = True
            Else
                ' The summary object is hidden so it does not print alongside the row values that
                ' follow.
                Report.ReportToView.ReportDefinition.Sections("secSharesTable").ReportObjects("txtScheduleI").ObjectFormat.EnableSuppress = True
                ' Rows are read by position from 0 up to NonEmptyRowCount - 1, so the filled rows
                ' are expected at the top of the grid. Report slot names are 1-based, so grid row
                ' 0 goes to txtNoOfShares1, row 1 to txtNoOfShares2, and so on. No index above 5
                ' is reached here, because this branch runs only when there are five rows or
                ' fewer.
                For i As Integer = 0 To sprShares_Sheet1.NonEmptyRowCount - 1
                    ' Val turns a numeric cell into a number. Text that does not start with digits
                    ' gives 0, and "12abc" gives 12. Text columns such as class and distinctive
                    ' numbers are copied as shown.
                    Report.SetCrText(Report.ReportToView, "txtNoOfShares" & i + 1, Val(sprShares_Sheet1.Cells(i, 0).Value))
                    Report.SetCrText(Report.ReportToView, "txtClass" & i + 1, sprShares_Sheet1.Cells(i, 1).Text)
                    Report.SetCrText(Report.ReportToView, "txtFaceValue" & i + 1, Val(sprShares_Sheet1.Cells(i, 2).Value))
                    Report.SetCrText(Report.ReportToView, "txtDistinctiveShare" & i + 1, sprShares_Sheet1.Cells(i, 3).Text)
                    Report.SetCrText(Report.ReportToView, "txtDate" & i + 1, sprShares_Sheet1.Cells(i, 4).Text)
                Next
            End If
        End If

        ' The total is taken from the form's own total box, not summed here. It is written
        ' whichever of the three layouts was used above.
        Report.SetCrText(Report.ReportToView, "txtFaceValueTotal", txtFaceValueTotal.Text)

        ' The securities grid follows the same three-way rule: more than five rows prints the
        ' summary, zero hides secSecuritiesTable, and otherwise the rows are copied. Columns 1 and
        ' 3 are numeric; columns 0, 2 and 4 are copied as displayed text.
        If sprSecurities_Sheet1.NonEmptyRowCount > 5 Then
            Report.ReportToView.ReportDefinition.Sections("secSecuritiesTable").ReportObjects("txtScheduleII").ObjectFormat.EnableSuppress = False
            Report.SetCrText(Report.ReportToView, "txtScheduleII", "Details as attached")
        Else
            If sprSecurities_Sheet1.NonEmptyRowCount = 0 Then
                Report.ReportToView.ReportDefinition.Sections("secSecuritiesTable").SectionFormat.EnableSuppress = True
            Else
                Report.ReportToView.ReportDefinition.Sections("secSecuritiesTable").ReportObjects("txtScheduleII").ObjectFormat.EnableSuppress = True
                For i As Integer = 0 To sprSecurities_Sheet1.NonEmptyRowCount - 1
                    Report.SetCrText(Report.ReportToView, "txtDesc" & i + 1, sprSecurities_Sheet1.Cells(i, 0).Text)
                    Report.SetCrText(Report.ReportToView, "txtSecuritiesNo" & i + 1, Val(sprSecurities_Sheet1.Cells(i, 1).Value))
                    Report.SetCrText(Report.ReportToView, "txtSecuritiesDate" & i + 1, sprSecurities_Sheet1.Cells(i, 2).Text)
                    Report.SetCrText(Report.ReportToView, "txtSecuritiesAmt" & i + 1, Val(sprSecurities_Sheet1.Cells(i, 3).Value))
                    Report.SetCrText(Report.ReportToView, "txtDeclarantDate" & i + 1, sprSecurities_Sheet1.Cells(i, 4).Text)
                Next
            End If
        End If

        Report.SetCrText(Report.ReportToView, "txtSecuritiesAmtTotal", txtSecuritiesAmtTotal.Text)

        ' The sums grid follows the same rule as the shares grid. Column 0 holds the name and
        ' address text, column 2 is a date shown as text, and columns 1, 3 and 4 go through Val.
        If sprSums_Sheet1.NonEmptyRowCount > 5 Then
            Report.ReportToView.ReportDefinition.Sections("secSumsTable").ReportObjects("txtScheduleIII").ObjectFormat.EnableSuppress = False
            Report.SetCrText(Report.ReportToView, "txtScheduleIII", "Details as attached")
        Else
            If sprSums_Sheet1.NonEmptyRowCount = 0 Then
                Report.ReportToView.ReportDefinition.Sections("secSumsTable").SectionFormat.EnableSuppress = True
            Else
                Report.ReportToView.ReportDefinition.Sections("secSumsTable").ReportObjects("txtScheduleIII").ObjectFormat.EnableSuppress = True
                For i As Integer = 0 To sprSums_Sheet1.NonEmptyRowCount - 1
                    Report.SetCrText(Report.ReportToView, "txtSumsNameAddr" & i + 1, sprSums_Sheet1.Cells(i, 0).Text)
                    Report.SetCrText(Report.ReportToView, "txtSumsAmt" & i + 1, Val(sprSums_Sheet1.Cells(i, 1).Value))
                    Report.SetCrText(Report.ReportToView, "txtSumsDate" & i + 1, sprSums_Sheet1.Cells(i, 2).Text)
                    Report.SetCrText(Report.ReportToView, "txtSumsPeriod" & i + 1, Val(sprSums_Sheet1.Cells(i, 3).Value))
                    Report.SetCrText(Report.ReportToView, "txtRateOfInterest" & i + 1, Val(sprSums_Sheet1.Cells(i, 4).Value))
                Next
            End If
        End If

        Report.SetCrText(Report.ReportToView, "txtSumsAmtTotal", txtSumsAmtTotal.Text)

        ' The units grid follows the same three-way rule. Columns 1 and 4 are numeric, while class
        ' and distinctive number stay as text.
        If sprUnits_Sheet1.NonEmptyRowCount > 5 Then
            Report.ReportToView.ReportDefinition.Sections("secUnitsTable").ReportObjects("txtScheduleIV").ObjectFormat.EnableSuppress = False
            Report.SetCrText(Report.ReportToView, "txtScheduleIV", "Details as attached")
        Else
            If sprUnits_Sheet1.NonEmptyRowCount = 0 Then
                Report.ReportToView.ReportDefinition.Sections("secUnitsTable").SectionFormat.EnableSuppress = True
            Else
                Report.ReportToView.ReportDefinition.Sections("secUnitsTable").ReportObjects("txtScheduleIV").ObjectFormat.EnableSuppress = True
                For i As Integer = 0 To sprUnits_Sheet1.NonEmptyRowCount - 1
                    Report.SetCrText(Report.ReportToView, "txtNameAddrOfMutualFund" & i + 1, sprUnits_Sheet1.Cells(i, 0).Text)
                    Report.SetCrText(Report.ReportToView, "txtUnitsNo" & i + 1, Val(sprUnits_Sheet1.Cells(i, 1).Value))
                    Report.SetCrText(Report.ReportToView, "txtUnitsClass" & i + 1, sprUnits_Sheet1.Cells(i, 2).Text)
                    Report.SetCrText(Report.ReportToView, "txtUnitsDistinctiveNo" & i + 1, sprUnits_Sheet1.Cells(i, 3).Text)
                    Report.SetCrText(Report.ReportToView, "txtUnitsIncome" & i + 1, Val(sprUnits_Sheet1.Cells(i, 4).Value))
                Next
            End If
        End If

        Report.SetCrText(Report.ReportToView, "txtUnitsIncomeTotal", txtUnitsIncomeTotal.Text)

        ' The account grid has only three columns, so each report row slot receives particulars, a
        ' date and an amount.
        If SprAccount_Sheet1.NonEmptyRowCount > 5 Then
            Report.ReportToView.ReportDefinition.Sections("secAccountTable").ReportObjects("txtScheduleV").ObjectFormat.EnableSuppress = False
            Report.SetCrText(Report.ReportToView, "txtScheduleV", "Details as attached")
        Else
            If SprAccount_Sheet1.NonEmptyRowCount = 0 Then
                Report.ReportToView.ReportDefinition.Sections("secAccountTable").SectionFormat.EnableSuppress = True
            Else
                Report.ReportToView.ReportDefinition.Sections("secAccountTable").ReportObjects("txtScheduleV").ObjectFormat.EnableSuppress = True
                For i As Integer = 0 To SprAccount_Sheet1.NonEmptyRowCount - 1
                    Report.SetCrText(Report.ReportToView, "txtParticulars" & i + 1, SprAccount_Sheet1.Cells(i, 0).Text)
                    Report.SetCrText(Report.ReportToView, "txtAccountDate" & i + 1, SprAccount_Sheet1.Cells(i, 1).Text)
                    Report.SetCrText(Report.ReportToView, "txtAccountAmt" & i + 1, Val(SprAccount_Sheet1.Cells(i, 2).Value))
                Next
            End If
        End If


        Report.SetCrText(Report.ReportToView, "txtAccountsAmtTotal", txtAccountsAmtTotal.Text)
        Report.SetCrText(Report.ReportToView, "txtCName", txtName.Text)
        ' The year and period fields are passed through as typed, with no date check.
        Report.SetCrText(Report.ReportToView, "txtCPreviousYear", txtEndingYear.Text)
        Report.SetCrText(Report.ReportToView, "txtCAssessementYear", txtAssessementyearD.Text)
        Report.SetCrText(Report.ReportToView, "txtCAssessementYear2", txtAssessementYear2.Text)
        Report.SetCrText(Report.ReportToView, "txtCPreviousYear2", txtPreviousyear.Text)
        Report.SetCrText(Report.ReportToView, "txtCPlace", txtplace.Text)
        ' A date is copied only when IsDate accepts it. Otherwise the report object is not set,
        ' and the form's text box is overwritten with the placeholder "__/__/____", which replaces
        ' the user's entry. The same rule is used for every date box that follows.
        If IsDate(txtDate.Text) Then
            Report.SetCrText(Report.ReportToView, "txtCDate", txtDate.Text)
        Else
            txtDate.Text = "__/__/____"
        End If
        Report.SetCrText(Report.ReportToView, "txtCNameOfPerson2", txtNameOfPerson.Text)
        Report.SetCrText(Report.ReportToView, "txtCPANOfPerson2", txtPanOfPerson.Text)
        Report.SetCrText(Report.ReportToView, "txtCAddress2", txtAddress.Text)
        Report.SetCrText(Report.ReportToView, "txtCEmail2", txtEmail2.Text)
        ' The second contact number uses the same "STD-number, mobile" joining as the first.
        Report.SetCrText(Report.ReportToView, "txtCTelephone2", txtSTD2.Text & "-" & txtTelephone2.Text & ", " & txtmobile2.Text)
        Report.SetCrText(Report.ReportToView, "txtCStatus2", cmbStatus2.Text)
        Report.SetCrText(Report.ReportToView, "txtCTAN2", txtTANOfPerson.Text)
        Report.SetCrText(Report.ReportToView, "txtCAmount2", txtAmountOfIncome.Text)
        ' The declaration date gets the IsDate check. The period text on the next line goes
        ' through as typed.
        If IsDate(txtDateofdeclaration.Text) Then
            Report.SetCrText(Report.ReportToView, "txtdeclaration2", txtDateofdeclaration.Text)
        Else
            txtDateofdeclaration.Text = "__/__/____"
        End If
        Report.SetCrText(Report.ReportToView, "txtPPeriod", txtperiod.Text)
        If IsDate(txtDateofIncomecredited.Text) Then
            Report.SetCrText(Report.ReportToView, "txtCDateOfIncome2", txtDateofIncomecredited.Text)
        Else
            txtDateofIncomecredited.Text = "__/__/____"
        End If
        If IsDate(txtdateofdeclaration2.Text) Then
            Report.SetCrText(Report.ReportToView, "txtCDateOfNSC", txtdateofdeclaration2.Text)
        Else
            txtdateofdeclaration2.Text = "__/__/____"
        End If
        Report.SetCrText(Report.ReportToView, "txtCAccountNo2", txtaccountnumber.Text)
        Report.SetCrText(Report.ReportToView, "txtCCheifCommissioner", txtcom2.Text)
        Report.SetCrText(Report.ReportToView, "txtCPlace2", txtplace2.Text)
        If IsDate(txtDate2.Text) Then
            Report.SetCrText(Report.ReportToView, "txtCDate2", txtDate2.Text)
        Else
            txtDate2.Text = "__/__/____"
        End If
    End Sub

    Private Sub cboSchedule_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSchedule.SelectedIndexChanged
        If cboSchedule.SelectedIndex = 0 Then
            frScheduleI.Size = New Point(840, 236)
            frScheduleI.Location = New Point(11, 40)
            frScheduleI.Visible = True
            frScheduleI.BringToFront()
            frScheduleI.Show()
        End If
        If cboSchedule.SelectedIndex = 1 Then
            frScheduleII.Size = New Point(840, 236)
            frScheduleII.Location = New Point(11, 40)
            frScheduleII.Visible = True
            frScheduleII.BringToFront()
            frScheduleII.Show()
        End If
        If cboSchedule.SelectedIndex = 2 Then
            frScheduleIII.Size = New Point(840, 236)
            frScheduleIII.Location = New Point(11, 40)
            frScheduleIII.Visible = True
            frScheduleIII.BringToFront()
            frScheduleIII.Show()
        End If
        If cboSchedule.SelectedIndex = 3 Then
            frScheduleIV.Size = New Point(840, 236)
            frScheduleIV.Location = New Point(11, 40)
            frScheduleIV.Visible = True
            frScheduleIV.BringToFront()
            frScheduleIV.Show()
        End If
        If cboSchedule.SelectedIndex = 4 Then
            frScheduleV.Size = New Point(840, 236)
            frScheduleV.Location = New Point(11, 40)
            frScheduleV.Visible = True
            frScheduleV.BringToFront()
            frScheduleV.Show()
        End If
    End Sub

    ''' <summary>
    ''' Advance is raised when the user moves past the last cell of the grid. Only a forward move,
    ''' where AdvanceNext is True, adds one row, so tabbing off the end keeps extending the sheet.
    ''' Rows added this way but left empty are not counted by NonEmptyRowCount in Populate15G.
    ''' </summary>
    Private Sub sprShares_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprShares.Advance
        If e.AdvanceNext = True Then sprShares_Sheet1.RowCount += 1
    End Sub

    ''' <summary>
    ''' Gives the securities grid the same grow-on-forward-advance behaviour as the shares grid.
    ''' </summary>
    Private Sub sprSecurities_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSecurities.Advance
        If e.AdvanceNext = True Then sprSecurities_Sheet1.RowCount += 1
    End Sub

    ''' <summary>
    ''' Gives the sums grid the same grow-on-forward-advance behaviour as the shares grid.
    ''' </summary>
    Private Sub sprSums_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSums.Advance
        If e.AdvanceNext = True Then sprSums_Sheet1.RowCount += 1
    End Sub

    ''' <summary>
    ''' Gives the units grid the same grow-on-forward-advance behaviour as the shares grid.
    ''' </summary>
    Private Sub sprUnits_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprUnits.Advance
        If e.AdvanceNext = True Then sprUnits_Sheet1.RowCount += 1
    End Sub

    ''' <summary>
    ''' Gives the account grid the same grow-on-forward-advance behaviour, one row per forward
    ''' advance.
    ''' </summary>
    Private Sub SprAccount_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles SprAccount.Advance
        If e.AdvanceNext = True Then SprAccount_Sheet1.RowCount += 1
    End Sub

#End Region
End Class
