' These handlers refresh the PAN verification flag on salary transactions and recompute the
' standard deduction when the tax regime changes. They also fill salary and TDS totals from all
' quarters, open reference pages and launch the investment details form. The PAN update collects
' IDs from grid rows, reads those rows from the tax-year table and sets PANFlag by looking each
' PAN up in dtPAN. It then saves the rows and reloads the grid. The regime checkbox stores its
' state in sprEntry cell (14,7) and replays the button-click handler, which sets the deduction in
' cell (3,3) and then runs SalaryTaxCalculation.
Imports FarPoint.Win.Spread

Partial Public Class frmAnnualSalaryComputationFY1819New
    Inherits System.Windows.Forms.Form

    Private Sub UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANVerificationFlagFromDeducteeMasterForWhichFlagIsNToolStripMenuItem.Click
        Dim strSQL As String

        ' The code treats a Nothing row list as "no filter applied" and then scans every non-empty
        ' row; otherwise it visits only the filtered-in row indexes.
        Dim hideFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim f As DefaultRowFilter = CType(hideFilter, DefaultRowFilter)
        Dim rowList As Integer() = f.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN Verification Flag for all records in selected criterion for which PAN Verification Flag is N.", MsgBoxStyle.YesNo + MsgBoxStyle.Question) = vbYes Then
            Dim strDeducteeIDs As String = ""
            If rowList Is Nothing Then
                For iRow As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    Dim strPANFlag As String = sprTransDetails_Sheet1.Cells(iRow, 5).Text
                    Dim strRemark As String = sprTransDetails_Sheet1.Cells(iRow, 4).Text

                    ' A row qualifies when its column 5 flag is not "Y" and its column 4 remark is
                    ' non-blank and not one of the three PAN problem codes. For example, flag "N"
                    ' with remark "OK" qualifies, while a blank remark never does.
                    If strPANFlag <> "Y" And strRemark <> "PANINVALID" And strRemark <> "PANAPPLIED" And strRemark <> "PANNOTAVBL" And strRemark <> "" Then
                        If strDeducteeIDs = "" Then
                            ' Val then CLng turn the column 0 text into a whole number, so text
                            ' with no leading digits becomes 0. The list builds as "12, 15, 40"
                            ' for the SQL IN clause below.
                            strDeducteeIDs = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRow, 0).Text)))
                        Else
                            strDeducteeIDs = strDeducteeIDs & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(iRow, 0).Text)))
                        End If
                    End If
                Next
            Else
                For iRow As Integer = 0 To rowList.Length - 1
                    Dim strPANFlag As String = sprTransDetails_Sheet1.Cells(rowList(iRow), 5).Text
                    Dim strRemark As String = sprTransDetails_Sheet1.Cells(rowList(iRow), 4).Text

                    If strPANFlag <> "Y" And strRemark <> "PANINVALID" And strRemark <> "PANAPPLIED" And strRemark <> "PANNOTAVBL" And strRemark <> "" Then
                        If strDeducteeIDs = "" Then
                            strDeducteeIDs = CStr(CLng(Val(sprTransDetails_Sheet1.Cells(rowList(iRow), 0).Text)))
                        Else
                            strDeducteeIDs = strDeducteeIDs & ", " & CStr(CLng(Val(sprTransDetails_Sheet1.Cells(rowList(iRow), 0).Text)))
                        End If
                    End If
                Next
            End If

            If strDeducteeIDs <> "" Then
                If strDeducteeIDs <> "" Then
                    LoadDeducteeMaster()

                    ' Each tax year has its own transaction table, named from strTaxYear.
                    Dim tableName As String = "[TDS_AnnualSalaryTDSTransactionNew_" & strTaxYear & "]"
                    strSQL = "Select Id,PAN,PANFlag From " & tableName & " Where ID In(" & strDeducteeIDs & ")"
                    Dim dt As DataTable = Connect.GetTable(strSQL)
                    For i As Integer = 0 To dt.Rows.Count - 1
                        Dim dr As DataRow = dt.Rows(i)
                        ' Only rows whose PAN is found in dtPAN change: PANVerified equal to 1
                        ' gives "Y" and any other value gives "N". PANs with no match keep their
                        ' stored flag.
                        If dtPAN.Select("PAN='" & dr("PAN").ToString & "'").Length > 0 Then
                            dr("PANFLAG") = IIf(Val(dtPAN.Select("PAN='" & dr("PAN").ToString & "'")(0)("PANVerified").ToString) = 1, "Y", "N")
                        End If
                    Next
                    ' Writes the edited rows back through the same select, so the rows are matched
                    ' by Id.
                    Connect.UpdateDataSet(strSQL, dt)
                End If
            End If
            ' The grid reload and the success message run even when no row qualified.
            LoadAllTransaction()
            MsgBox("PAN Verification Flag Updated Successfully.")
        End If
    End Sub

    Private Sub sprEntry_ButtonClicked(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEntry.ButtonClicked
        ' FY labels are compared as strings, which orders correctly because every label has the
        ' same "yyyy-yyyy" shape. For example, "2024-2025" >= "2023-2024" is True.
        If lblFY.Text >= "2023-2024" Then
            ' When cell (14,7) is False, the deduction is (11,1) minus (2,3), capped at 75000 from
            ' 2024-2025 and at 50000 before that. With 600000 and 0 the result is 75000, and a
            ' difference of 40000 stays 40000.
            If sprEntry_Sheet1.Cells(14, 7).Value = False Then
                ChangeNewTaxRegime()
                If lblFY.Text >= "2024-2025" Then
                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 75000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 75000))
                Else
                    sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
                End If
            Else
                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
            End If
        ElseIf lblFY.Text >= "2020-2021" Then
            ' For 2020-2021 through 2022-2023, a True cell (14,7) zeroes the deduction, and
            ' otherwise the 50000 cap applies.
            If sprEntry_Sheet1.Cells(14, 7).Value = True Then
                sprEntry_Sheet1.Cells(3, 3).Value = 0
            Else
                sprEntry_Sheet1.Cells(3, 3).Value = Val(IIf(Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value) < 50000, Val(sprEntry_Sheet1.Cells(11, 1).Value) - Val(sprEntry_Sheet1.Cells(2, 3).Value), 50000))
            End If
        End If

        ' Runs for every year, including those before 2020-2021, where cell (3,3) is left as it
        ' was.
        SalaryTaxCalculation()
    End Sub

    ''' <summary>
    ''' Each of the three link labels opens a fixed income-tax reference page with the system's
    ''' default handler.
    ''' </summary>
    Private Sub LinkLabel3_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel3.LinkClicked
        Process.Start("https://incometaxindia.gov.in/news/circular-no-4-2023.pdf")
    End Sub

    Private Sub LinkLabel4_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel4.LinkClicked
        Process.Start("https://incometaxindia.gov.in/tutorials/78.calculation-of-taxable-salary-income.pdf")
    End Sub

    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        Process.Start("https://incometaxindia.gov.in/pages/tps/tax-tools.aspx")
    End Sub

    Private Sub ChkOldRegime_CheckedChanged(sender As Object, e As EventArgs) Handles ChkOldRegime.CheckedChanged
        If ChkOldRegime.Checked = True Then
            sprEntry_Sheet1.Cells(14, 7).Value = True
        Else
            sprEntry_Sheet1.Cells(14, 7).Value = False
        End If
        ' Passing Nothing works because the handler reads neither argument, so toggling the
        ' checkbox recomputes the deduction and the tax at once.
        Call sprEntry_ButtonClicked(Nothing, Nothing)
    End Sub

    Private Sub sprEntry_ColumnWidthChanged(sender As Object, e As FarPoint.Win.Spread.ColumnWidthChangedEventArgs) Handles sprEntry.ColumnWidthChanged
    End Sub

    Private Sub FillSalaryAmtFromAllQtrToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FillSalaryAmtFromAllQtrToolStripMenuItem.Click
        ' The message appears only when both name (0,1) and PAN (2,1) are blank. If either has
        ' text, the lookup runs, with PAN passed first and name second.
        If sprEntry_Sheet1.Cells(0, 1).Text = "" And sprEntry_Sheet1.Cells(2, 1).Text = "" Then
            ShowMessage("Name and PAN employee should not be blank.")
        Else
            ' The total salary across all quarters goes into cell (6,1).
            sprEntry_Sheet1.Cells(6, 1).Value = GetTotalSalary(sprEntry_Sheet1.Cells(2, 1).Text.Trim(), sprEntry_Sheet1.Cells(0, 1).Text.Trim)
            ShowMessage("Current Employer Total Salary amount of all Qtr filled successfully for selected employee.")
        End If
    End Sub

    Private Sub FillTDSAmtFromAllQtrtToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles FillTDSAmtFromAllQtrtToolStripMenuItem.Click
        If sprEntry_Sheet1.Cells(0, 1).Text = "" And sprEntry_Sheet1.Cells(2, 1).Text = "" Then
            ShowMessage("Name and PAN employee should not be blank.")
        Else
            ' The total TDS deducted across all quarters goes into cell (4,5).
            sprEntry_Sheet1.Cells(4, 5).Value = GetTDSDeducted(sprEntry_Sheet1.Cells(2, 1).Text.Trim(), sprEntry_Sheet1.Cells(0, 1).Text.Trim)
            ShowMessage("Current Employer Total TDS amount of all Qtr filled successfully for selected employee.")
        End If
    End Sub

    Private Sub btnF8_Click(sender As Object, e As EventArgs) Handles btnF8.Click
        ' The header labels are copied onto the shared frmInvestmentDetails instance before it is
        ' shown. LoadMasterDetails is called last, once the form is showing with these values.
        frmInvestmentDetails.lblAssesseeNo.Text = lblAssesseeNo.Text
        frmInvestmentDetails.lblDeductorName.Text = lblDeductorName.Text
        frmInvestmentDetails.lblReturnType.Text = lblReturnType.Text
        frmInvestmentDetails.lblFY.Text = lblFY.Text
        frmInvestmentDetails.Show()
        frmInvestmentDetails.BringToFront()
        frmInvestmentDetails.LoadMasterDetails()
    End Sub
End Class
