' Fills in and keeps consistent the figures on a certificate-entry form, and reads and writes its
' certificate records. GetCertificateNo proposes the next manual certificate number from the
' highest number already stored. The button handlers fill quarterly receipt numbers, print or
' export the register grid, and write edited register rows back to the database. Chained
' TextChanged handlers keep the totals current: the three 80C-family gross boxes feed their capped
' deductible boxes, those feed txt80CCEDeductible, then txtAgrDed, then txtTotalTaxableIncome. The
' form-level fields blnIsMySql, blnMarginChange and frmAssesseeIndex.cboFY are shared with code
' elsewhere in the class.
Imports System.Data.SqlClient
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Web

Partial Public Class frmForm130_16
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds the prefix "M-" + first three characters of txtTAN + "-" + the FY text + "-". It then
    ''' strips that prefix from each '16New-Manual' CertificateNo stored for this assessee and the
    ''' four-character AY, converts the rest to a number, takes the maximum and adds 1. Example:
    ''' with TAN text starting ABC and FY text F, stored rows M-ABC-F-7 and M-ABC-F-12 give a
    ''' maximum of 12, so the box gets M-ABC-F-13.
    ''' </summary>
    Private Sub GetCertificateNo()
        Dim sCertificateNo As String
        Dim strSql As String
        ' Declared outside both branches so the error handler can still reach the SQL Server
        ' reader. The MySQL branch never assigns it.
        Dim dtrSqlCertNo As SqlClient.SqlDataReader = Nothing
        On Error GoTo err_Renamed

        If blnIsMySql = False Then
            ' lblAssesseeNo.Text goes into the query unquoted, so it must hold a number. A stored
            ' CertificateNo that does not start with the prefix keeps its full text, the bigint
            ' conversion of that text raises an error, and the error ends in err_Renamed.
            strSql = "Select Max(Convert(bigint,Replace(CertificateNo,'M-" & Replace(Microsoft.VisualBasic.Left(txtTAN.Text, 3), "'", "''") & "-" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "-' ,''))) as CNO From TDS_TRACES_Certificate_Info_16  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16New-Manual'"
            Dim dtrCertNo As SqlClient.SqlDataReader
            dtrCertNo = GetReader(strSql)
            dtrSqlCertNo = dtrCertNo
            ' An aggregate query returns one row even when no rows match, so Read normally
            ' succeeds. The Else branch below covers a reader that returns no row at all.
            If dtrCertNo.Read Then
                ' When no rows match, MAX gives NULL, which becomes "". Val("") is 0, so
                ' sCertificateNo holds "0", and the Else branch below writes suffix 0 + 1 = 1.
                sCertificateNo = Val(IIf(IsDBNull(dtrCertNo.Item("CNO")) = True, "", dtrCertNo.Item("CNO"))).ToString
                If sCertificateNo = "" Then
                    txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-1"
                Else
                    ' Val turns the stored maximum back into a number before adding 1, and & turns
                    ' the sum back into text.
                    txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & Val(sCertificateNo) + 1
                End If
            Else
                txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-1"
            End If
            ' The reader is closed here on the normal path. A failure jumps to err_Renamed,
            ' which closes it there.
            If Not (dtrCertNo Is Nothing) Then
                dtrCertNo.Close()
            End If
        Else
            ' This MySQL branch strips the same prefix as the SQL Server branch and takes MAX of
            ' the remaining text cast to an unsigned number.
            strSql = "Select Max(Cast(Replace(CertificateNo,'M-" & Replace(Microsoft.VisualBasic.Left(txtTAN.Text, 3), "'", "''") & "-" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "-' ,'') As Unsigned)) as CNO From TDS_TRACES_Certificate_Info_16  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='16New-Manual'"
            ' Same steps as the SQL Server branch, but through GetReaderMysql. The query is
            ' written in MySQL syntax, using Cast ... As Unsigned instead of Convert(bigint, ...).
            Dim dtrCertNo As MySql.Data.MySqlClient.MySqlDataReader
            dtrCertNo = GetReaderMysql(strSql)
            If dtrCertNo.Read Then
                sCertificateNo = Val(IIf(IsDBNull(dtrCertNo.Item("CNO")) = True, "", dtrCertNo.Item("CNO"))).ToString
                If sCertificateNo = "" Then
                    txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-1"
                Else
                    txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-" & Val(sCertificateNo) + 1
                End If
            Else
                txtCertificateNo.Text = "M-" & Microsoft.VisualBasic.Left(txtTAN.Text, 3) & "-" & frmAssesseeIndex.cboFY.Text & "-1"
            End If
            If Not (dtrCertNo Is Nothing) Then
                dtrCertNo.Close()
            End If
        End If
Exit_err:
        Exit Sub
err_Renamed:
        ' Any failure shows a message and closes an open SQL Server reader. txtCertificateNo
        ' keeps whatever it held before the call.
        MsgBox("Error at frmForm130_16 : GetCertificateNo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' The IsClosed test skips the Close call when the reader was already closed on the normal
        ' path before the failure.
        If Not (dtrSqlCertNo Is Nothing) AndAlso Not dtrSqlCertNo.IsClosed Then
            dtrSqlCertNo.Close()
        End If
        ' Resume clears the pending error and leaves through Exit_err, so the method returns
        ' normally to its caller.
        Resume Exit_err

    End Sub
    ''' <summary>
    ''' Runs ResetForm(False) and then GetCertificateNo. The proposed certificate number is
    ''' therefore written last, after the reset has finished.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetForm(False)
        GetCertificateNo()
    End Sub
    ''' <summary>
    ''' Reads the receipt numbers for this assessee and FY, limited to rows for 'Form 24Q' with
    ''' status 'Original Return Filed'. Each row's Quarter value (Q1 to Q4) picks one of the four
    ''' receipt boxes.
    ''' </summary>
    Private Sub btnAutoFillReceiptNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAutoFillReceiptNo.Click
        On Error GoTo err_Renamed
        Dim strSql As String
        Dim dtReceiptNo As New DataTable
        Dim drwReceiptNo As DataRow
        Dim intRow As Integer

        ' The FY value comes from frmAssesseeIndex.cboFY, so that form must be loaded when this
        ' runs.
        strSql = "Select Quarter,ReceiptNo From TDS_ReturnDetails  Where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & Replace(frmAssesseeIndex.cboFY.Text, "'", "''") & "' And TDSForm='Form 24Q' And ReturnStatus='Original Return Filed'"

        CheckDatabaseConnection()

        dtReceiptNo = GetTable(strSql)
        ' A row with a null or unlisted Quarter changes nothing. A quarter with no row keeps
        ' whatever its box held before. If two rows share a quarter, the later row wins.
        For intRow = 0 To dtReceiptNo.Rows.Count - 1
            drwReceiptNo = dtReceiptNo.Rows(intRow)
            Select Case IIf(IsDBNull(drwReceiptNo.Item("Quarter")) = True, "", drwReceiptNo.Item("Quarter"))
                Case "Q1"
                    ' A null ReceiptNo clears the box rather than leaving its old value.
                    txtReceiptNumber1.Text = IIf(IsDBNull(drwReceiptNo.Item("ReceiptNo")) = True, "", drwReceiptNo.Item("ReceiptNo"))
                Case "Q2"
                    txtReceiptNumber2.Text = IIf(IsDBNull(drwReceiptNo.Item("ReceiptNo")) = True, "", drwReceiptNo.Item("ReceiptNo"))
                Case "Q3"
                    txtReceiptNumber3.Text = IIf(IsDBNull(drwReceiptNo.Item("ReceiptNo")) = True, "", drwReceiptNo.Item("ReceiptNo"))
                Case "Q4"
                    txtReceiptNumber4.Text = IIf(IsDBNull(drwReceiptNo.Item("ReceiptNo")) = True, "", drwReceiptNo.Item("ReceiptNo"))
            End Select
        Next

Exit_err:
        Exit Sub

err_Renamed:
        ' On an error the message is shown, and any boxes already filled before the failure keep
        ' their new values.
        MsgBox("Error at frmForm130_16 : btnAutoFillReceiptNo_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_err
    End Sub
    Private Sub chkShowNilTDSCertificate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkShowNilTDSCertificate.CheckedChanged
        ' Toggling the checkbox reloads the saved list, so what the list shows follows the new
        ' checked state.
        LoadSavedList()
    End Sub
    Private Sub sprDeduction_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDeduction.CellClick

    End Sub
    ''' <summary>
    ''' Only edits in column 4 trigger a recount. Edits in columns 2 or 3 show up in the totals at
    ''' the next column-4 edit.
    ''' </summary>
    Private Sub sprDeduction_Sheet1_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDeduction_Sheet1.CellChanged
        Dim intCtr As Integer

        ' Ignores events whose row or column is -1, so only changes to actual sheet cells are
        ' handled.
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If

        If e.Column = 4 Then
            ' Each total box is blanked first so that Val("") starts its sum at 0.
            txtOtherChapVIAGross.Text = ""
            txtOtherChapVIAQualifying.Text = ""
            txtOtherChapVIADeductible.Text = ""
            ' Sums columns 2, 3 and 4 over rows 0 to NonEmptyRowCount - 1. Val treats an empty
            ' cell as 0. Example: column 2 values 100 and 200, column 3 values 80 and 150, and
            ' column 4 values 50 and 100 give totals 300, 230 and 150.
            For intCtr = 0 To sprDeduction_Sheet1.NonEmptyRowCount - 1
                txtOtherChapVIAGross.Text = Val(txtOtherChapVIAGross.Text) + Val(sprDeduction_Sheet1.Cells(intCtr, 2).Value)
                txtOtherChapVIAQualifying.Text = Val(txtOtherChapVIAQualifying.Text) + Val(sprDeduction_Sheet1.Cells(intCtr, 3).Value)
                txtOtherChapVIADeductible.Text = Val(txtOtherChapVIADeductible.Text) + Val(sprDeduction_Sheet1.Cells(intCtr, 4).Value)
            Next
        End If

    End Sub
    ''' <summary>
    ''' Selecting all the text on Enter lets a typed value replace the old one. The many _Enter
    ''' handlers below follow the same pattern for their own boxes.
    ''' </summary>
    Private Sub txtLeft_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Only records that a margin box was edited. This file only ever sets blnMarginChange to
        ' True and never clears it.
        blnMarginChange = True
    End Sub
    Private Sub txtTop_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub btnPreviewRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewRegister.Click
        ' The print title is built as employer name + "/A.Y." + AY text + "/Form 16 Register". The
        ' last argument is a fixed caption string.
        PrintSpreadSheet(sprRegister, txtEmployerName.Text & "/A.Y." & txtAY.Text & "/Form 16 Register", "TaxPro e-TDS")
    End Sub
    Private Sub btnExportRegister_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportRegister.Click
        ' Exports the same sprRegister grid that btnPreviewRegister prints.
        ExportSpreadsheetToExcel(sprRegister)
    End Sub
    ''' <summary>
    ''' Writes the edited CertificateNumber and CertificateStatus from each register row back to its
    ''' record. Rows are matched on assessee, the four-character AY, the form type and the
    ''' CertificateNo.
    ''' </summary>
    Private Sub btnSaveCustomNoAndStatus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveCustomNoAndStatus.Click
        On Error GoTo err_Renamed
        Dim intRow As Integer
        Dim strCertificateNo As String
        Dim strCertificateNumber As String
        Dim strStatus As String
        Dim strSql As String

        ' The error handler also resumes at Exit_err, so the default cursor is restored whether
        ' the loop finishes or fails.
        Me.Cursor = Cursors.WaitCursor
        Dim strFormType As String = ""
        ' The checked radio button picks the FormType filter. If none of the three is checked,
        ' strFormType stays "" and the updates filter on an empty FormType.
        If radManual.Checked Then
            strFormType = "16New-Manual"
        ElseIf rad24Q.Checked Then
            strFormType = "16New-24Q"
        ElseIf radComputation.Checked Then
            strFormType = "16New-Corporate"
        End If

        ' Column 0 is the key (CertificateNo), column 1 the new CertificateNumber and column 2 the
        ' status. Single quotes are doubled before each value goes into the SQL text.
        For intRow = 0 To sprRegister_Sheet1.NonEmptyRowCount - 1
            strCertificateNo = Replace(sprRegister_Sheet1.Cells(intRow, 0).Text, "'", "''")
            strCertificateNumber = Replace(sprRegister_Sheet1.Cells(intRow, 1).Text, "'", "''")
            strStatus = Replace(sprRegister_Sheet1.Cells(intRow, 2).Text, "'", "''")

            strSql = "Update TDS_TRACES_Certificate_Info_16 Set CertificateNumber = '" & strCertificateNumber & "', CertificateStatus = '" & strStatus & "' Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & Replace(Microsoft.VisualBasic.Left(txtAY.Text, 4), "'", "''") & "' And FormType='" & strFormType & "' And CertificateNo='" & strCertificateNo & "'"
            CheckDatabaseConnection()
            ' Each row is sent as its own RunSql call. If a call fails, the loop stops there, and
            ' the updates already sent for earlier rows remain.
            RunSql(strSql)
        Next
Exit_err:
        Me.Cursor = Cursors.Default
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm130_16 : btnSaveCustomNoAndStatus_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_err
    End Sub
    Private Sub txtProfTax_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtProfTax.Enter
        txtProfTax.SelectAll()
    End Sub
    Private Sub txtStandardDeduction_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStandardDeduction.Enter
        txtStandardDeduction.SelectAll()
    End Sub
    Private Sub txtStandardDeduction_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtStandardDeduction.TextChanged, txtProfTax.TextChanged, txtComp.TextChanged, txtVolt.TextChanged
        ' Val reads only the leading numeric part of each box, so "1,000" counts as 1 and an empty
        ' box counts as 0. The new total raises txtTotal16Deduction's TextChanged, which
        ' recomputes txtIncomeChargeableToSalary.
        txtTotal16Deduction.Text = Val(txtEntertainmentAllowance.Text) + Val(txtProfTax.Text) + Val(txtStandardDeduction.Text) + Val(txtComp.Text) + Val(txtVolt.Text)
    End Sub
    Private Sub txtCommutedPension10of10A_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCommutedPension10of10A.Enter
        txtCommutedPension10of10A.SelectAll()
    End Sub
    Private Sub txtGratuity10of10_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGratuity10of10.Enter
        txtGratuity10of10.SelectAll()
    End Sub
    Private Sub txtHRA10of13A_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtHRA10of13A.Enter
        txtHRA10of13A.SelectAll()
    End Sub
    Private Sub txtOtherSplAllow10of14_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherSplAllow10of14.Enter
        txtOtherSplAllow10of14.SelectAll()
    End Sub
    Private Sub txtLeaveEncashment10Of10AA_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeaveEncashment10Of10AA.Enter
        txtLeaveEncashment10Of10AA.SelectAll()
    End Sub
    Private Sub txtOtherSection10Exempt_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherSection10Exempt.Enter
        txtOtherSection10Exempt.SelectAll()
    End Sub
    Private Sub txtTravelConcession10Of5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTravelConcession10Of5.Enter
        txtTravelConcession10Of5.SelectAll()
    End Sub
    Private Sub txtTravelConcession10Of5_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTravelConcession10Of5.TextChanged, txtOtherSplAllow10of14.TextChanged, txtOtherSection10Exempt.TextChanged, txtLeaveEncashment10Of10AA.TextChanged, txtHRA10of13A.TextChanged, txtGratuity10of10.TextChanged, txtCommutedPension10of10A.TextChanged
        ' Adds the seven exemption boxes into txtDeduction10. Any one of the seven changing reruns
        ' the full sum.
        txtDeduction10.Text = Val(txtTravelConcession10Of5.Text) + Val(txtGratuity10of10.Text) + Val(txtCommutedPension10of10A.Text) + Val(txtLeaveEncashment10Of10AA.Text) + Val(txtHRA10of13A.Text) + Val(txtOtherSection10Exempt.Text) + Val(txtOtherSplAllow10of14.Text)
    End Sub
    Private Sub txtCurrEmployerSalaryAfterUnderSec10Ded_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCurrEmployerSalaryAfterUnderSec10Ded.Enter
        txtCurrEmployerSalaryAfterUnderSec10Ded.SelectAll()
    End Sub
    Private Sub txtTaxablePreviousEmployer_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxablePreviousEmployer.Enter
        txtTaxablePreviousEmployer.SelectAll()
    End Sub
    Private Sub txtTotal16Deduction_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotal16Deduction.Enter
        txtTotal16Deduction.SelectAll()
    End Sub
    Private Sub txtTaxablePreviousEmployer_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxablePreviousEmployer.TextChanged, txtTotal16Deduction.TextChanged, txtCurrEmployerSalaryAfterUnderSec10Ded.TextChanged
        ' Computes previous-employer taxable amount + current salary − total deductions. Example:
        ' 50000 + 400000 − 52500 = 397500.
        txtIncomeChargeableToSalary.Text = Val(txtTaxablePreviousEmployer.Text) + Val(txtCurrEmployerSalaryAfterUnderSec10Ded.Text) - Val(txtTotal16Deduction.Text)

        ' A result below zero is shown as "0", so deductions larger than the salary never make
        ' this box negative.
        If Val(txtIncomeChargeableToSalary.Text) < 0 Then
            txtIncomeChargeableToSalary.Text = "0"
        End If

    End Sub
    Private Sub txtTotalHPIncome_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalHPIncome.Enter
        txtTotalHPIncome.SelectAll()
    End Sub
    Private Sub txtTotalOtherIncome_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalOtherIncome.Enter
        txtTotalOtherIncome.SelectAll()
    End Sub
    Private Sub txtTotalHPIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalHPIncome.TextChanged, txtTotalOtherIncome.TextChanged
        ' Adds the two income boxes into txtTotalOtherSourceIncome whenever either one changes.
        txtTotalOtherSourceIncome.Text = Val(txtTotalHPIncome.Text) + Val(txtTotalOtherIncome.Text)
    End Sub
    Private Sub txt80CCCGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCCGross.Enter
        txt80CCCGross.SelectAll()
    End Sub
    Private Sub txt80CCD1Gross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD1Gross.Enter
        txt80CCD1Gross.SelectAll()
    End Sub
    Private Sub txt80CGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CGross.Enter
        txt80CGross.SelectAll()
    End Sub
    Private Sub txt80CGross_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CGross.TextChanged, txt80CCD1Gross.TextChanged, txt80CCCGross.TextChanged
        ' The gross total adds all three boxes with no cap. The deductible boxes below share one
        ' 150000 cap and fill it in the order 80C, 80CCC, 80CCD1.
        txt80CCEGross.Text = Val(txt80CGross.Text) + Val(txt80CCCGross.Text) + Val(txt80CCD1Gross.Text)
        ' Example: 80C gross 160000 gives an 80C deductible of 150000. 80CCC deductible is then 0,
        ' because 150000 − 160000 is below 0.
        If Val(txt80CGross.Text) > 150000 Then
            txt80CDeductible.Text = 150000
        Else
            txt80CDeductible.Text = Val(txt80CGross.Text)
        End If
        If Val(txt80CGross.Text) + Val(txt80CCCGross.Text) > 150000 Then
            ' This branch runs only when 80C + 80CCC exceeds 150000, and gives 80CCC the room left
            ' after 80C, never less than 0. Example: 80C 120000 and 80CCC 40000 give 30000.
            txt80CCCDeductible.Text = IIf(150000 - Val(txt80CGross.Text) < 0, 0, 150000 - Val(txt80CGross.Text))
        Else
            txt80CCCDeductible.Text = Val(txt80CCCGross.Text)
        End If
        If Val(txt80CGross.Text) + Val(txt80CCCGross.Text) + Val(txt80CCD1Gross.Text) > 150000 Then
            ' 80CCD1 gets what is left after 80C and 80CCC, never less than 0. Example: 120000,
            ' 20000 and 30000 give 80C deductible 120000, 80CCC deductible 20000 and 80CCD1
            ' deductible 10000, for a combined 150000.
            txt80CCD1Deductible.Text = IIf(150000 - Val(txt80CGross.Text) - Val(txt80CCCGross.Text) < 0, 0, 150000 - Val(txt80CGross.Text) - Val(txt80CCCGross.Text))
        Else
            txt80CCD1Deductible.Text = Val(txt80CCD1Gross.Text)
        End If

    End Sub
    Private Sub txt80CCCDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCCDeductible.Enter
        txt80CCCDeductible.SelectAll()
    End Sub
    Private Sub txt80CCD1Deductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD1Deductible.Enter
        txt80CCD1Deductible.SelectAll()
    End Sub
    Private Sub txt80CDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CDeductible.Enter
        txt80CDeductible.SelectAll()
    End Sub
    Private Sub txt80CDeductible_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CDeductible.TextChanged, txt80CCD1Deductible.TextChanged, txt80CCCDeductible.TextChanged
        ' Fires when any of the three capped deductible boxes changes. Its result raises
        ' txt80CCEDeductible's TextChanged, which recomputes txtAgrDed.
        txt80CCEDeductible.Text = Val(txt80CDeductible.Text) + Val(txt80CCCDeductible.Text) + Val(txt80CCD1Deductible.Text)
    End Sub
    Private Sub txt80CCD1BDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD1BDeductible.Enter
        txt80CCD1BDeductible.SelectAll()
    End Sub
    Private Sub txt80CCD2Deductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD2Deductible.Enter
        txt80CCD2Deductible.SelectAll()
    End Sub
    Private Sub txt80CCEDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCEDeductible.Enter
        txt80CCEDeductible.SelectAll()
    End Sub
    Private Sub txt80DDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80DDeductible.Enter
        txt80DDeductible.SelectAll()
    End Sub
    Private Sub txt80EDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80EDeductible.Enter
        txt80EDeductible.SelectAll()
    End Sub
    Private Sub txt80GDeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80GDeductible.Enter
        txt80GDeductible.SelectAll()
    End Sub
    Private Sub txt80TTADeductible_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80TTADeductible.Enter
        txt80TTADeductible.SelectAll()
    End Sub
    Private Sub txt80CCEDeductible_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCEDeductible.TextChanged, txt80CCD1BDeductible.TextChanged, txt80CCD2Deductible.TextChanged, txt80EDeductible.TextChanged, txt80DDeductible.TextChanged, txt80GDeductible.TextChanged, txt80TTADeductible.TextChanged
        ' txtOtherChapVIADeductible, filled by the grid handler, is added to the seven deductible
        ' boxes here.
        txtAgrDed.Text = Val(txt80CCEDeductible.Text) + Val(txt80CCD1BDeductible.Text) + Val(txt80CCD2Deductible.Text) + Val(txt80DDeductible.Text) + Val(txt80EDeductible.Text) + Val(txt80GDeductible.Text) + Val(txt80TTADeductible.Text) + Val(txtOtherChapVIADeductible.Text)
    End Sub
    Private Sub txtAgrDed_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAgrDed.Enter
        txtAgrDed.SelectAll()
    End Sub
    Private Sub txtGrossTotalIncome_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGrossTotalIncome.Enter
        txtGrossTotalIncome.SelectAll()
    End Sub
    Private Sub txtGrossTotalIncome_TextChanged_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtGrossTotalIncome.TextChanged, txtAgrDed.TextChanged
        ' Computes gross total − aggregate deductions. Unlike the salary figure, this result is
        ' not clamped at 0, so it can go negative. Example: 300000 − 350000 gives −50000.
        txtTotalTaxableIncome.Text = Val(txtGrossTotalIncome.Text) - Val(txtAgrDed.Text)
    End Sub
    Private Sub txtTotalTaxableIncome_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalTaxableIncome.Enter
        txtTotalTaxableIncome.SelectAll()
    End Sub
    ''' <summary>
    ''' An empty handler, so a change here starts nothing further in this file.
    ''' </summary>
    Private Sub txtTotalTaxableIncome_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalTaxableIncome.TextChanged

    End Sub
    Private Sub txtTaxPayble_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxPayble.Enter
        txtTaxPayble.SelectAll()
    End Sub
    Private Sub txtTaxPayble_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxPayble.TextChanged
        ' Computes tax after relief = tax payable − relief. The Handles clause lists only
        ' txtTaxPayble, so this runs only when that box changes.
        txtTaxAfterRelief.Text = Val(txtTaxPayble.Text) - Val(txtRelief.Text)
    End Sub
    Private Sub txt80CCD1BGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD1BGross.Enter
        txt80CCD1BGross.SelectAll()
    End Sub
    Private Sub txt80CCD2Gross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCD2Gross.Enter
        txt80CCD2Gross.SelectAll()
    End Sub
    Private Sub txt80CCEGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCEGross.Enter
        txt80CCEGross.SelectAll()
    End Sub
    Private Sub txt80DGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80DGross.Enter
        txt80DGross.SelectAll()
    End Sub
    Private Sub txt80EGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80EGross.Enter
        txt80EGross.SelectAll()
    End Sub
    Private Sub txt80GGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80GGross.Enter
        txt80GGross.SelectAll()
    End Sub
    Private Sub txt80GQualifying_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80GQualifying.Enter
        txt80GQualifying.SelectAll()
    End Sub
    Private Sub txt80TTAGross_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80TTAGross.Enter
        txt80TTAGross.SelectAll()
    End Sub
    Private Sub txt80TTAQualifying_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80TTAQualifying.Enter
        txt80TTAQualifying.SelectAll()
    End Sub
    Private Sub txtAmtPaid5_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAmtPaid5.Enter
        txtAmtPaid5.SelectAll()
    End Sub
    Private Sub txtAY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAY.Enter
        txtAY.SelectAll()
    End Sub
    Private Sub txtCapacity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCapacity.Enter
        txtCapacity.SelectAll()
    End Sub
    Private Sub txtCertificateNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCertificateNo.Enter
        txtCertificateNo.SelectAll()
    End Sub
    Private Sub txtCITAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITAddress.Enter
        txtCITAddress.SelectAll()
    End Sub
    Private Sub txtCITCity_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCITCity.Enter
        txtCITCity.SelectAll()
    End Sub
    Private Sub txtEmployeeAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeAddress.Enter
        txtEmployeeAddress.SelectAll()
    End Sub
    Private Sub txtEmployeeName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeeName.Enter
        txtEmployeeName.SelectAll()
    End Sub
    Private Sub txtEmployeePAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployeePAN.Enter
        txtEmployeePAN.SelectAll()
    End Sub
    Private Sub txtEmployerAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerAddress.Enter
        txtEmployerAddress.SelectAll()
    End Sub
    Private Sub txtEmployerName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerName.Enter
        txtEmployerName.SelectAll()
    End Sub
    Private Sub txtEmployerPAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerPAN.Enter
        txtEmployerPAN.SelectAll()
    End Sub
    Private Sub txtEmpRefNo_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmpRefNo.Enter
        txtEmpRefNo.SelectAll()
    End Sub
    Private Sub txtEntertainmentAllowance_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEntertainmentAllowance.Enter
        txtEntertainmentAllowance.SelectAll()
    End Sub
    ''' <summary>
    ''' The method name says txtOtherChapVIA, but the Handles clause binds it to
    ''' txtOtherChapVIADeductible.
    ''' </summary>
    Private Sub txtOtherChapVIA_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOtherChapVIADeductible.Enter
        txtOtherChapVIADeductible.SelectAll()
    End Sub
    Private Sub txtPath_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPath.Enter
        txtPath.SelectAll()
    End Sub
    Private Sub txtPersonResponsibleName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPersonResponsibleName.Enter
        txtPersonResponsibleName.SelectAll()
    End Sub
    Private Sub txtPlace_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub
    Private Sub txtReceiptNumber1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceiptNumber1.Enter
        txtReceiptNumber1.SelectAll()
    End Sub
    Private Sub txtReceiptNumber2_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceiptNumber2.Enter
        txtReceiptNumber2.SelectAll()
    End Sub
    Private Sub txtReceiptNumber3_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceiptNumber3.Enter
        txtReceiptNumber3.SelectAll()
    End Sub
    Private Sub txtReceiptNumber4_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtReceiptNumber4.Enter
        txtReceiptNumber4.SelectAll()
    End Sub
    Private Sub txtRelief_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtRelief.Enter
        txtRelief.SelectAll()
    End Sub
    Private Sub txtSonOrDaughterOf_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSonOrDaughterOf.Enter
        txtSonOrDaughterOf.SelectAll()
    End Sub
    Private Sub txtTAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub
    Private Sub txtTaxPayableOrRefund_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTaxPayableOrRefund.Enter
        txtTaxPayableOrRefund.SelectAll()
    End Sub
    Private Sub txtTotalDepositedI_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalDepositedI.Enter
        txtTotalDepositedI.SelectAll()
    End Sub
    Private Sub txtTotalDepositedII_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalDepositedII.Enter
        txtTotalDepositedII.SelectAll()
    End Sub
    Private Sub txtTotalOfTotalTaxDeducted_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalOfTotalTaxDeducted.Enter
        txtTotalOfTotalTaxDeducted.SelectAll()
    End Sub
    Private Sub txtTotalOfTotalTaxDeposited_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTotalOfTotalTaxDeposited.Enter
        txtTotalOfTotalTaxDeposited.SelectAll()
    End Sub
    Private Sub txtUserNote_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtUserNote.Enter
        txtUserNote.SelectAll()
    End Sub

    ''' <summary>
    ''' An empty handler. Clicking a Section 10 grid cell changes no field.
    ''' </summary>
    Private Sub sprSection10_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprSection10.CellClick

    End Sub

    ''' <summary>
    ''' An empty Paint handler, so Panel1 draws only its default appearance.
    ''' </summary>
    Private Sub Panel1_Paint(sender As Object, e As PaintEventArgs) Handles Panel1.Paint

    End Sub

    ''' <summary>
    ''' An empty handler. Changes to the employee name feed no computed field in this file.
    ''' </summary>
    Private Sub txtEmployeeName_TextChanged(sender As Object, e As EventArgs) Handles txtEmployeeName.TextChanged

    End Sub
End Class
