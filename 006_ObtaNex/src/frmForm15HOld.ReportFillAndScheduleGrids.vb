' Copies the declarant's entries from this form's text boxes, check boxes and five FarPoint Spread
' schedule grids into the report held in ReportToView, and keeps those grids growable while data
' is entered. Populate15H hands each value to SetCrText together with a report object name. For
' each grid it either shows a "Details as attached" note, suppresses the whole table section, or
' writes the rows into numbered report fields. The combo handler shows one of five schedule panels
' at a fixed size and position, and each Advance handler appends a grid row when the user moves
' forward past the end of a grid. Populate15H reads ReportToView but never creates it, so a report
' must already be assigned before it is called.
Imports RestSharp
Imports Newtonsoft.Json
Imports System.Web
Imports System.Security.Cryptography

Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

#Region "Private Subs"

    Private Sub Populate15H()
        ' Any failing statement, for example a report object or section name that the report
        ' definition lacks, is skipped and execution continues, so the report can end up partly
        ' filled with no error shown.
        On Error Resume Next

        Call SetCrText(ReportToView, "txt15HCNameOfAssessee", txtNameOfAssessee.Text)
        Call SetCrText(ReportToView, "txt15HPAN", txt15HPAN.Text)
        Call SetCrText(ReportToView, "txt15HCAge", txt15HAge.Text)
        Call SetCrText(ReportToView, "txt15HCPremises", txtNameOfPremises.Text)
        Call SetCrText(ReportToView, "txt15HCBlock", txt15Hflat.Text)
        Call SetCrText(ReportToView, "txt15HCRoad", txt15HRoad.Text)
        Call SetCrText(ReportToView, "txt15HCWard", txt15HWard.Text)
        Call SetCrText(ReportToView, "txt15HCTown", txt15HTown.Text)
        Call SetCrText(ReportToView, "txt15HCArea", txt15HArea.Text)
        Call SetCrText(ReportToView, "txt15HCState", cmb15HState.Text)
        Call SetCrText(ReportToView, "txt15HCPIN", txt15HPIN.Text)
        ' Joins STD code, number and mobile, for example "022", "1234567", "9876543210" gives
        ' "022-1234567, 9876543210"; the "-" and ", " separators are written even when parts are
        ' blank.
        Call SetCrText(ReportToView, "txt15HCTelephone", txt15HSTD.Text & "-" & txt15HTelephone.Text & ", " & txt15HMobile.Text)
        Call SetCrText(ReportToView, "txt15HCEmail", txt15HEmail.Text)
        Call SetCrText(ReportToView, "txt15HCLastAssessementYear", txt15HLastAssessement.Text)
        Call SetCrText(ReportToView, "txt15HCPWard", txt15HPresentWard.Text)
        Call SetCrText(ReportToView, "txt15HCNameOfBusiness", txt15HNameOfBusiness.Text)
        Call SetCrText(ReportToView, "txtcom2", txtJurisdictional.Text)
        Call SetCrText(ReportToView, "txt15HCAOCode", txt15HAreaCode.Text)
        Call SetCrText(ReportToView, "txt15HCAOtype", txt15HAOType.Text)
        Call SetCrText(ReportToView, "txt15HCRangeCode", txt15HRangeCode.Text)
        Call SetCrText(ReportToView, "txt15HCAONo", txt15HAONo.Text)
        Call SetCrText(ReportToView, "txt15HCPAOCode", txt15HPAreaCode.Text)
        Call SetCrText(ReportToView, "txt15HPresentAOType", txt15HPAOType.Text)
        Call SetCrText(ReportToView, "txt15HCPRangeCode", txt15HPRangeCode.Text)
        Call SetCrText(ReportToView, "txt15HCPAONo", txt15HPAONo.Text)
        ' The report field named txtEstimatedIncome takes the estimated-total-from-sources box,
        ' while the form's txtEstimatedIncome box feeds txt15HETotalIncome, so field names and box
        ' names do not pair up by name here.
        Call SetCrText(ReportToView, "txtEstimatedIncome", txtEstimatedTotalIncomeFromSources.Text)
        Call SetCrText(ReportToView, "txt15HETotalIncome", txtEstimatedIncome.Text)
        Call SetCrText(ReportToView, "txtAssess", lblAY.Text)

        ' Each checked box writes the character "ü" into its field; an unchecked box makes no call
        ' at all, so its field is left as the report already has it.
        If Check1.Checked = True Then
            Call SetCrText(ReportToView, "txtI", "ü")
        End If

        If Check2.Checked = True Then
            Call SetCrText(ReportToView, "txtII", "ü")
        End If

        If Check3.Checked = True Then
            Call SetCrText(ReportToView, "txtIII", "ü")
        End If

        If Check4.Checked = True Then
            Call SetCrText(ReportToView, "txtIV", "ü")
        End If

        If Check5.Checked = True Then
            Call SetCrText(ReportToView, "txtV", "ü")
        End If

        ' Every schedule follows the same three-way rule on NonEmptyRowCount: above 5 shows the
        ' schedule note with "Details as attached" and writes no rows; exactly 0 suppresses the
        ' whole table section; 1 to 5 hides the note and copies the rows. For example 3 rows fill
        ' suffixes 1 to 3 and leave fields 4 and 5 without a call, while 7 rows print only the
        ' note.
        If spr15HShares_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("sec15HSharesTable").ReportObjects("txtScheduleI").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtScheduleI", "Details as attached")
        Else
            If spr15HShares_Sheet1.NonEmptyRowCount = 0 Then
                ReportToView.ReportDefinition.Sections("sec15HSharesTable").SectionFormat.EnableSuppress = True
            Else
                ReportToView.ReportDefinition.Sections("sec15HSharesTable").ReportObjects("txtScheduleI").ObjectFormat.EnableSuppress = True
                ' Grid row i goes to fields with suffix i + 1. Numeric columns pass through Val,
                ' which reads leading digits only, so "12abc" gives 12 and text with no leading
                ' number gives 0.
                For i As Integer = 0 To spr15HShares_Sheet1.NonEmptyRowCount - 1
                    Call SetCrText(ReportToView, "txt15HNOS" & (i + 1), Val(spr15HShares_Sheet1.Cells(i, 0).Value))
                    Call SetCrText(ReportToView, "txt15HDesc" & (i + 1), spr15HShares_Sheet1.Cells(i, 1).Text)
                    Call SetCrText(ReportToView, "txt15HTValueOfShare" & (i + 1), Val(spr15HShares_Sheet1.Cells(i, 2).Value))
                    Call SetCrText(ReportToView, "tx15htDistinctiveShare" & (i + 1), Val(spr15HShares_Sheet1.Cells(i, 3).Value))
                    Call SetCrText(ReportToView, "txt15HDate" & (i + 1), spr15HShares_Sheet1.Cells(i, 4).Text)
                Next
            End If

        End If

        ' The printed total is taken from the form's total box, not summed from the grid, so it
        ' appears whichever of the three branches ran above.
        Call SetCrText(ReportToView, "txt15HFaceValueTotal", txt15HFaceValueTotal.Text)

        ' Same rule as the shares grid, applied to the securities grid, its section and the
        ' txtScheduleII note.
        If spr15HSecurities_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("sec15HSecuritiesTable").ReportObjects("txtScheduleII").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtScheduleII", "Details as attached")
        Else
            If spr15HSecurities_Sheet1.NonEmptyRowCount = 0 Then
                ReportToView.ReportDefinition.Sections("sec15HSecuritiesTable").SectionFormat.EnableSuppress = True
            Else
                ReportToView.ReportDefinition.Sections("sec15HSecuritiesTable").ReportObjects("txtScheduleII").ObjectFormat.EnableSuppress = True
                ' Columns 1 and 3 go through Val and reach the report as numbers; columns 0, 2 and
                ' 4 go as the cell's displayed text.
                For i As Integer = 0 To spr15HSecurities_Sheet1.NonEmptyRowCount - 1
                    Call SetCrText(ReportToView, "txt15HDOS" & (i + 1), spr15HSecurities_Sheet1.Cells(i, 0).Text)
                    Call SetCrText(ReportToView, "txt15HNameOfSecurities" & (i + 1), Val(spr15HSecurities_Sheet1.Cells(i, 1).Value))
                    Call SetCrText(ReportToView, "txt15HSecuritiesDate" & (i + 1), spr15HSecurities_Sheet1.Cells(i, 2).Text)
                    Call SetCrText(ReportToView, "txt15HSecuritiesAmt" & (i + 1), Val(spr15HSecurities_Sheet1.Cells(i, 3).Value))
                    Call SetCrText(ReportToView, "txt15HDeclarantDate" & (i + 1), spr15HSecurities_Sheet1.Cells(i, 4).Text)
                Next
            End If

        End If
        Call SetCrText(ReportToView, "txt15HSecuritiesAmtTotal", txt15HSecuritiesAmtTotal.Text)

        ' Same three-way rule for the sums grid, its section and the txtScheduleIII note.
        If spr15HSums_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("sec15HSumsTable").ReportObjects("txtScheduleIII").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtScheduleIII", "Details as attached")
        Else
            If spr15HSums_Sheet1.NonEmptyRowCount = 0 Then
                ReportToView.ReportDefinition.Sections("sec15HSumsTable").SectionFormat.EnableSuppress = True
            Else
                ReportToView.ReportDefinition.Sections("sec15HSumsTable").ReportObjects("txtScheduleIII").ObjectFormat.EnableSuppress = True
                ' Columns 1 and 3 are converted with Val; columns 0, 2 and 4 keep their displayed
                ' text, including the rate column.
                For i As Integer = 0 To spr15HSums_Sheet1.NonEmptyRowCount - 1
                    Call SetCrText(ReportToView, "txt15HSumsNameAddr" & (i + 1), spr15HSums_Sheet1.Cells(i, 0).Text)
                    Call SetCrText(ReportToView, "txtSumsAmt" & (i + 1), Val(spr15HSums_Sheet1.Cells(i, 1).Value))
                    Call SetCrText(ReportToView, "txt15HSumsDate" & (i + 1), spr15HSums_Sheet1.Cells(i, 2).Text)
                    Call SetCrText(ReportToView, "txt15HSumsPeriod" & (i + 1), Val(spr15HSums_Sheet1.Cells(i, 3).Value))
                    Call SetCrText(ReportToView, "txt15HRateOfInterest" & (i + 1), spr15HSums_Sheet1.Cells(i, 4).Text)
                Next
            End If

        End If
        Call SetCrText(ReportToView, "txt15HSumsAmtTotal", txt15HSumsAmtTotal.Text)

        ' Same three-way rule for the units grid, its section and the txtScheduleIV note.
        If spr15HUnits_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("sec15HUnitsTable").ReportObjects("txtScheduleIV").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtScheduleIV", "Details as attached")
        Else
            If spr15HUnits_Sheet1.NonEmptyRowCount = 0 Then
                ReportToView.ReportDefinition.Sections("sec15HUnitsTable").SectionFormat.EnableSuppress = True
            Else
                ReportToView.ReportDefinition.Sections("sec15HUnitsTable").ReportObjects("txtScheduleIV").ObjectFormat.EnableSuppress = True
                ' Columns 1, 3 and 4 go through Val, so the units count, distinctive number and
                ' income print as numbers; columns 0 and 2 stay as text.
                For i As Integer = 0 To spr15HUnits_Sheet1.NonEmptyRowCount - 1
                    Call SetCrText(ReportToView, "txt15HNameAddrOfMutualFund" & (i + 1), spr15HUnits_Sheet1.Cells(i, 0).Text)
                    Call SetCrText(ReportToView, "txt15HUnitsNo" & (i + 1), Val(spr15HUnits_Sheet1.Cells(i, 1).Value))
                    Call SetCrText(ReportToView, "txt15HUnitsClass" & (i + 1), spr15HUnits_Sheet1.Cells(i, 2).Text)
                    Call SetCrText(ReportToView, "txt15HUnitsDistinctiveNo" & (i + 1), Val(spr15HUnits_Sheet1.Cells(i, 3).Value))
                    Call SetCrText(ReportToView, "txt15HUnitsIncome" & (i + 1), Val(spr15HUnits_Sheet1.Cells(i, 4).Value))
                Next
            End If

        End If
        Call SetCrText(ReportToView, "txt15HUnitsIncomeTotal", txt15HUnitsIncomeTotal.Text)
        ' Same rule for the account grid, whose section is named secAccountTable rather than
        ' following the sec15H prefix used by the other four.
        If spr15HAccount_Sheet1.NonEmptyRowCount > 5 Then
            ReportToView.ReportDefinition.Sections("secAccountTable").ReportObjects("txtScheduleV").ObjectFormat.EnableSuppress = False
            Call SetCrText(ReportToView, "txtScheduleV", "Details as attached")
        Else
            If spr15HAccount_Sheet1.NonEmptyRowCount = 0 Then
                ReportToView.ReportDefinition.Sections("secAccountTable").SectionFormat.EnableSuppress = True
            Else
                ReportToView.ReportDefinition.Sections("secAccountTable").ReportObjects("txtScheduleV").ObjectFormat.EnableSuppress = True
                ' This grid supplies only three columns per row; only column 2, the withdrawal
                ' amount, is converted with Val.
                For i As Integer = 0 To spr15HAccount_Sheet1.NonEmptyRowCount - 1
                    Call SetCrText(ReportToView, "txtParitculars15H" & (i + 1), spr15HAccount_Sheet1.Cells(i, 0).Text)
                    Call SetCrText(ReportToView, "txt15HDateOfOpened" & (i + 1), spr15HAccount_Sheet1.Cells(i, 1).Text)
                    Call SetCrText(ReportToView, "txt15HAmtWithdrawal" & (i + 1), Val(spr15HAccount_Sheet1.Cells(i, 2).Value))
                Next
            End If

        End If
        ' From here on every field is copied straight from a text box or the status combo's
        ' displayed text, with no checks on format or emptiness.
        Call SetCrText(ReportToView, "txt15HAccountsAmtTotal", txt15HAccountsAmtTotal.Text)
        Call SetCrText(ReportToView, "txt15hCName", txt15HName.Text)
        Call SetCrText(ReportToView, "txt15HCendingYear", txt15HPreviousYear.Text)
        Call SetCrText(ReportToView, "txt15HCAssessementYear", txt15HAssessementYear.Text)
        Call SetCrText(ReportToView, "txt15HCPlace", txt15HPlace.Text)
        Call SetCrText(ReportToView, "txt15HCDate", txt15HDate11.Text)
        Call SetCrText(ReportToView, "txt15HNameOFPerson", txt15HNameOfPerson.Text)
        Call SetCrText(ReportToView, "txt15HCPAN2", txt15HPANOfPerson.Text)
        Call SetCrText(ReportToView, "txt15HCAddress2", txt15HAddress.Text)
        Call SetCrText(ReportToView, "txt15HCEmail2", txt15HEmail2.Text)
        ' Built the same way as the first telephone line: STD code, "-", number, ", ", mobile.
        Call SetCrText(ReportToView, "txt15HCTelephone2", txt15HSTD2.Text & "-" & txt15HTelephone2.Text & ", " & txt15HMobile2.Text)
        Call SetCrText(ReportToView, "txt15HCStatus2", cmb15HStatus2.Text)
        Call SetCrText(ReportToView, "txt15HCTAN2", txt15hTAN.Text)
        Call SetCrText(ReportToView, "txt15HCAmount", txtAmountOfIncome2.Text)
        Call SetCrText(ReportToView, "txt15HCDeclarationDate", txtDateOfDeclaration2.Text)
        Call SetCrText(ReportToView, "txt15HCPeriod2", txtPeriod2.Text)
        Call SetCrText(ReportToView, "txt15HCDateOfIncome", txtDateOfIncome.Text)
        Call SetCrText(ReportToView, "txt15HCDateNSC", txt15HNSCDateOfDeclaration.Text)
        Call SetCrText(ReportToView, "txt15HCAccountNo", txt15HAccountNo2.Text)
        Call SetCrText(ReportToView, "txt27CCommissioner2", txt15HCommissioner.Text)
        Call SetCrText(ReportToView, "txt15HCPlace2", txt15HPlace2.Text)
        Call SetCrText(ReportToView, "txt15HCDate2", txt15hDate2.Text)

    End Sub
#End Region

#Region "Combo Events"

    ''' <summary>
    ''' Each index 0 to 4 shows its own panel at size 825 by 223 at location (13, 34) and brings it
    ''' to the front. Other panels are not hidden; they stay behind the newest one because all share
    ''' the same bounds. An index of -1 or above 4 changes nothing.
    ''' </summary>
    Private Sub cboSchedule_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSchedule.SelectedIndexChanged
        If cboSchedule.SelectedIndex = 0 Then
            frScheduleI.Size = New Point(825, 223)
            frScheduleI.Location = New Point(13, 34)
            frScheduleI.Visible = True
            frScheduleI.BringToFront()
            frScheduleI.Show()
        End If
        If cboSchedule.SelectedIndex = 1 Then
            frScheduleII.Size = New Point(825, 223)
            frScheduleII.Location = New Point(13, 34)
            frScheduleII.Visible = True
            frScheduleII.BringToFront()
            frScheduleII.Show()
        End If
        If cboSchedule.SelectedIndex = 2 Then
            frScheduleIII.Size = New Point(825, 223)
            frScheduleIII.Location = New Point(13, 34)
            frScheduleIII.Visible = True
            frScheduleIII.BringToFront()
            frScheduleIII.Show()
        End If
        If cboSchedule.SelectedIndex = 3 Then
            frScheduleIV.Size = New Point(825, 223)
            frScheduleIV.Location = New Point(13, 34)
            frScheduleIV.Visible = True
            frScheduleIV.BringToFront()
            frScheduleIV.Show()
        End If
        If cboSchedule.SelectedIndex = 4 Then
            frScheduleV.Size = New Point(825, 223)
            frScheduleV.Location = New Point(13, 34)
            frScheduleV.Visible = True
            frScheduleV.BringToFront()
            frScheduleV.Show()
        End If
    End Sub

#End Region

#Region "15H Table"
    ''' <summary>
    ''' AdvanceNext is True when the user moves forward past the end of the sheet; adding one row
    ''' gives the cursor a fresh row to enter, so the grid grows one row per forward move. A
    ''' backward move leaves the row count unchanged.
    ''' </summary>
    Private Sub spr15HShares_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles spr15HShares.Advance
        If e.AdvanceNext = True Then
            spr15HShares_Sheet1.RowCount = spr15HShares_Sheet1.RowCount + 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same growth rule for the securities grid: one row is appended on a forward move only.
    ''' </summary>
    Private Sub spr15HSecurities_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles spr15HSecurities.Advance
        If e.AdvanceNext = True Then
            spr15HSecurities_Sheet1.RowCount = spr15HSecurities_Sheet1.RowCount + 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same growth rule for the sums grid.
    ''' </summary>
    Private Sub spr15HSums_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles spr15HSums.Advance
        If e.AdvanceNext = True Then
            spr15HSums_Sheet1.RowCount = spr15HSums_Sheet1.RowCount + 1
        Else
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Same growth rule for the units grid.
    ''' </summary>
    Private Sub spr15HUnits_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles spr15HUnits.Advance
        If e.AdvanceNext = True Then
            spr15HUnits_Sheet1.RowCount = spr15HUnits_Sheet1.RowCount + 1
        Else
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Same growth rule for the account grid; rows added here but left empty do not raise
    ''' NonEmptyRowCount in Populate15H.
    ''' </summary>
    Private Sub spr15HAccount_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles spr15HAccount.Advance
        If e.AdvanceNext = True Then
            spr15HAccount_Sheet1.RowCount = spr15HAccount_Sheet1.RowCount + 1
        Else
            Exit Sub
        End If
    End Sub

#End Region

End Class
