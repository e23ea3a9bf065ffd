' Deletes, lists, prints and bulk-updates Form 16A certificates for the assessee, assessment year
' and quarter shown on the form, and makes its text boxes select all their text on focus. Every
' query is keyed by lblAssesseeNo, txtAY and the last character of cboQuarter. Most queries are
' also keyed by the certificate source chosen through the rad* option buttons, so those controls
' decide which rows any handler touches. Deleting removes rows from TDS_Form16A and its AnnexureI,
' AnnexureII and PaymentSummary tables, then refreshes the saved list through LoadSavedList.
' LoadRegister fills sprRegister with one row per certificate plus counts and totals from the
' child tables, and the save handler writes the grid's number and status columns back to
' TDS_Form16A.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports MySql.Data.MySqlClient
Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Each GotFocus handler in this group selects the box's whole text, so typing after tabbing or
    ''' clicking into the box replaces the old value instead of inserting into it.
    ''' </summary>
    Private Sub txtAmtPaidTotal_GotFocus(sender As Object, e As System.EventArgs) Handles txtAmtPaidTotal.GotFocus
        txtAmtPaidTotal.SelectAll()
    End Sub
    Private Sub txtAutoNumber_GotFocus(sender As Object, e As System.EventArgs) Handles txtAutoNumber.GotFocus
        txtAutoNumber.SelectAll()
    End Sub
    Private Sub txtAY_GotFocus(sender As Object, e As System.EventArgs) Handles txtAY.GotFocus
        txtAY.SelectAll()
    End Sub
    Private Sub txtCapacity_GotFocus(sender As Object, e As System.EventArgs) Handles txtCapacity.GotFocus
        txtCapacity.SelectAll()
    End Sub
    Private Sub txtCertificateNo_GotFocus(sender As Object, e As System.EventArgs) Handles txtCertificateNo.GotFocus
        txtCertificateNo.SelectAll()
    End Sub

    Private Sub txtCITAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtCITAddress.GotFocus
        txtCITAddress.SelectAll()
    End Sub
    Private Sub txtCITCity_GotFocus(sender As Object, e As System.EventArgs) Handles txtCITCity.GotFocus
        txtCITCity.SelectAll()
    End Sub

    Private Sub txtDeducteeAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteeAddress.GotFocus
        txtDeducteeAddress.SelectAll()
    End Sub
    Private Sub txtDeducteeName_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteeName.GotFocus
        txtDeducteeName.SelectAll()
    End Sub
    Private Sub txtDeducteePAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeducteePAN.GotFocus
        txtDeducteePAN.SelectAll()
    End Sub
    Private Sub txtDeductorAddress_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorAddress.GotFocus
        txtDeductorAddress.SelectAll()
    End Sub
    Private Sub txtDeductorName_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorName.GotFocus
        txtDeductorName.SelectAll()
    End Sub
    Private Sub txtDeductorPAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtDeductorPAN.GotFocus
        txtDeductorPAN.SelectAll()
    End Sub
    Private Sub txtLeft_GotFocus(sender As Object, e As System.EventArgs) Handles txtLeft.GotFocus
        txtLeft.SelectAll()
    End Sub
    Private Sub txtPath_GotFocus(sender As Object, e As System.EventArgs) Handles txtPath.GotFocus
        txtPath.SelectAll()
    End Sub

    Private Sub txtPersonResponsibleName_GotFocus(sender As Object, e As System.EventArgs) Handles txtPersonResponsibleName.GotFocus
        txtPersonResponsibleName.SelectAll()
    End Sub
    Private Sub txtPlace_GotFocus(sender As Object, e As System.EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub
    Private Sub txtPRN_GotFocus(sender As Object, e As System.EventArgs) Handles txtPRN.GotFocus
        txtPRN.SelectAll()
    End Sub
    Private Sub txtQuarter_GotFocus(sender As Object, e As System.EventArgs) Handles txtQuarter.GotFocus
        txtQuarter.SelectAll()
    End Sub
    Private Sub txtReceiptNumber_GotFocus(sender As Object, e As System.EventArgs) Handles txtReceiptNumber.GotFocus
        txtReceiptNumber.SelectAll()
    End Sub
    Private Sub txtSonOrDaughterOf_GotFocus(sender As Object, e As System.EventArgs) Handles txtSonOrDaughterOf.GotFocus
        txtSonOrDaughterOf.SelectAll()
    End Sub

    Private Sub txtTAN_GotFocus(sender As Object, e As System.EventArgs) Handles txtTAN.GotFocus
        txtTAN.SelectAll()
    End Sub
    Private Sub txtTop_GotFocus(sender As Object, e As System.EventArgs) Handles txtTop.GotFocus
        txtTop.SelectAll()
    End Sub

    Private Sub txtTotalDepositedI_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalDepositedI.GotFocus
        txtTotalDepositedI.SelectAll()
    End Sub
    Private Sub txtTotalDepositedII_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalDepositedII.GotFocus
        txtTotalDepositedII.SelectAll()
    End Sub

    Private Sub txtTotalTaxDeducted_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTaxDeducted.GotFocus
        txtTotalTaxDeducted.SelectAll()
    End Sub
    Private Sub txtTotalTaxDeposited_GotFocus(sender As Object, e As System.EventArgs) Handles txtTotalTaxDeposited.GotFocus
        txtTotalTaxDeposited.SelectAll()
    End Sub

    Private Sub txtUserNote_GotFocus(sender As Object, e As System.EventArgs) Handles txtUserNote.GotFocus
        txtUserNote.SelectAll()
    End Sub

    ''' <summary>
    ''' Turns user text into a numeric SQL literal: Val reads only the leading number and ignores
    ''' the rest, and the invariant culture keeps a dot as the decimal separator whatever the
    ''' machine locale. For example "42" gives "42", "3.5kg" gives "3.5", and an empty or
    ''' non-numeric string gives "0".
    ''' </summary>
    Private Function SqlNumber(ByVal value As String) As String
        Return Val(value).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub btnDeleteSelected_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteSelected.Click
        ' Any runtime error jumps to L1, which reports it and resumes at L0 to leave. Deletes
        ' already run stay done, and the remaining deletes and the list reload are skipped.
        On Error GoTo L1
        ' With nothing selected in cboCertificateList there is no certificate to delete; the ID
        ' used below comes from lblCertificateID, not from the combo itself.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub
        Dim SQLQuery As String = ""
        If MsgBox("Are you sure you wan to delete selected certificate (Y/N)?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        'Form 16A
        SQLQuery = "Delete  From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & SqlNumber(lblCertificateID.Text)
        ' The quarter filter uses only the last character of cboQuarter, so combo text ending in
        ' "3" matches rows stored as 'Quarter-3'. The same four keys (assessee, AY, quarter,
        ' certificate) are repeated for the header and each child table, so all rows of one
        ' certificate are removed together.
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)
        'AnnexureI
        SQLQuery = "Delete From TDS_Form16A_AnnexureI Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & SqlNumber(lblCertificateID.Text) : SQLQuery = SQLQuery & ""
        Call RunSql(SQLQuery)
        'AnnexureII
        SQLQuery = "Delete From TDS_Form16A_AnnexureII Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & SqlNumber(lblCertificateID.Text) & " "
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)
        'Payment Summary
        SQLQuery = "Delete From TDS_Form16A_PaymentSummary Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & SqlNumber(lblCertificateID.Text) & " "
        Call RunSql(SQLQuery)
        ' Reloading the saved list afterwards drops the deleted certificate from the choices.
        MsgBox("Certificate Deleted Successfully") : Call LoadSavedList()

L0:
        Exit Sub
L1:     MsgBox("Error at frmForm131_16A : btnDeleteSelected_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnDeleteAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteAll.Click
        On Error GoTo L1
        Dim SQLQuery As String = ""
        ' Delete All still requires some certificate to be selected in the list, although the
        ' deletes below cover every certificate of the checked source in the quarter.
        If cboCertificateList.SelectedIndex = -1 Then Exit Sub

        Dim SQLQuery1 As String = ""
        If MsgBox("Are you sure you wan to delete All Certificate for Selected Quarter (Y/N)?", MsgBoxStyle.Information + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub

        ' SQLQuery1 becomes a subquery listing each distinct CertificateID in TDS_Form16A for this
        ' assessee and AY whose CertificateGeneratedFrom matches the checked option: 26Q, Others,
        ' NonSalaryComputation, 27Q or NonResidenceComputation. It has no quarter filter; the
        ' quarter limit comes from the outer deletes. The inner select is wrapped in the derived
        ' table t, which lets MySQL accept it inside a DELETE on the same table, as in the final
        ' TDS_Form16A delete.
        If rad26Q.Checked = True Then
            'Form 16A
            SQLQuery1 = "select * from (" & "Select Distinct  CertificateID From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = '26Q') as t"
        ElseIf radManual.Checked = True Then
            SQLQuery1 = "select * from (" & "Select Distinct  CertificateID From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = 'Others') as t"
        ElseIf radCorporate.Checked = True Then
            SQLQuery1 = "select * from (" & "Select Distinct  CertificateID From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = 'NonSalaryComputation') as t"
        ElseIf rad27Q.Checked = True Then
            SQLQuery1 = "select * from (" & "Select Distinct  CertificateID From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = '27Q') as t"
        ElseIf radCorporateNonResidance.Checked = True Then
            SQLQuery1 = "select * from (" & "Select Distinct  CertificateID From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "'  And CertificateGeneratedFrom = 'NonResidenceComputation') as t"
        End If

        'AnnexureI
        SQLQuery = "Delete From TDS_Form16A_AnnexureI Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID IN (" & SQLQuery1 & ")" : SQLQuery = SQLQuery & ""
        ' Child tables are cleared before the header because the IN subquery reads its
        ' CertificateIDs from TDS_Form16A. Deleting the header first would leave the subquery
        ' empty, and the child rows would then stay.
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)
        ' A second pass removes this quarter's AnnexureI rows that have no DateOfDeposit, whatever
        ' their CertificateID or source. It therefore also catches rows whose CertificateID is not
        ' in the subquery result.
        SQLQuery = "Delete From TDS_Form16A_AnnexureI Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And DateOfDeposit IS NULL" : SQLQuery = SQLQuery & ""
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)

        'AnnexureII
        SQLQuery = "Delete From TDS_Form16A_AnnexureII Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID IN (" & SQLQuery1 & ")" : SQLQuery = SQLQuery & ""
        Call RunSql(SQLQuery)
        ' AnnexureII follows the same two-step rule: first by certificate, then any row of the
        ' quarter with a null DateOfDeposit.
        SQLQuery = "Delete From TDS_Form16A_AnnexureII Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And DateOfDeposit IS NULL" : SQLQuery = SQLQuery & ""
        Call RunSql(SQLQuery)

        'Payment Summary
        SQLQuery = "Delete From TDS_Form16A_PaymentSummary Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID IN (" & SQLQuery1 & ")" : SQLQuery = SQLQuery & ""
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)
        ' PaymentSummary's second pass matches on a null DateOfPayment rather than DateOfDeposit.
        SQLQuery = "Delete From TDS_Form16A_PaymentSummary Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And DateOfPayment IS NULL" : SQLQuery = SQLQuery & ""
        Call CheckDatabaseConnection()
        Call RunSql(SQLQuery)

        'Form 16A
        SQLQuery = "Delete  From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID IN (" & SQLQuery1 & ")"
        ' Header rows go last, once their CertificateIDs have been used by the child-table deletes
        ' above.
        Call RunSql(SQLQuery)

        ' The list reload runs only when every delete above completed without raising an error.
        MsgBox("Certificate Deleted Successfully") : Call LoadSavedList()

L0:
        Exit Sub
L1:     MsgBox("Error at frmForm131_16A : btnDeleteAll_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rebuilds the register grid with one row per TDS_Form16A certificate for the current
    ''' assessee, AY, quarter and checked source, ordered by CertificateID. It then runs three
    ''' further queries per certificate for child-table counts and totals. Errors jump to lError,
    ''' which reports them and resumes at LR1, so the cursor is reset on both the normal and the
    ''' error path. Rows filled before an error remain in the grid.
    ''' </summary>
    Private Sub LoadRegister()
        On Error GoTo lError
        Me.Cursor = Cursors.WaitCursor
        ' Setting RowCount to 0 first discards every old row with its cell text and colour; then
        ' 50 blank rows are made ready.
        sprRegister_Sheet1.RowCount = 0
        sprRegister_Sheet1.RowCount = 50
        Dim dblCertificateID As Long, intRowIndex As Integer = 1, SqlQuery As String
        SqlQuery = "Select * From TDS_Form16A Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "'"
        If rad26Q.Checked = True Then
            SqlQuery = SqlQuery & " And CertificateGeneratedFrom = '26Q'"
        ElseIf rad27Q.Checked = True Then
            SqlQuery = SqlQuery & " And CertificateGeneratedFrom = '27Q'"
        ElseIf radManual.Checked = True Then
            SqlQuery = SqlQuery & " And CertificateGeneratedFrom = 'Others'"
        ElseIf radCorporate.Checked = True Then
            SqlQuery = SqlQuery & " And CertificateGeneratedFrom = 'NonSalaryComputation'"
        ElseIf radCorporateNonResidance.Checked = True Then
            SqlQuery = SqlQuery & " And CertificateGeneratedFrom = 'NonResidenceComputation'"
        End If

        SqlQuery = SqlQuery & " Order by CertificateID"
        ' Both reader variables are declared so whichever provider blnIsMySql selects can be used
        ' inside the loop.
        Dim dtbRegister As New DataTable, drwRegister As DataRow, dtrRegisterSummary As SqlClient.SqlDataReader, dtrMySQlRegisterSummary As MySqlDataReader

        Call CheckDatabaseConnection() : dtbRegister = GetTable(SqlQuery)
        With dtbRegister
            For intRowIndex = 0 To .Rows.Count - 1
                drwRegister = .Rows(intRowIndex)
                ' The grid grows by one row whenever the current index reaches the last row, so a
                ' blank row always follows the data. With 50 rows, index 49 fails the 49 < 49 test
                ' and RowCount becomes 51.
                If intRowIndex < (sprRegister_Sheet1.RowCount - 1) Then
                Else
                    sprRegister_Sheet1.RowCount = sprRegister_Sheet1.RowCount + 1
                End If
                ' Column 0 shows the zero-based position, so the first certificate is numbered 0.
                sprRegister_Sheet1.Cells(intRowIndex, 0).Text = intRowIndex
                sprRegister_Sheet1.Cells(intRowIndex, 1).Text = IIf(IsDBNull(drwRegister("CertificateID")), "", drwRegister("CertificateID"))
                ' A null CertificateID becomes Val("") = 0, and that 0 is then used in this row's
                ' child-table queries.
                dblCertificateID = Val(IIf(IsDBNull(drwRegister("CertificateID")), "", drwRegister("CertificateID")))
                sprRegister_Sheet1.Cells(intRowIndex, 2).Text = IIf(IsDBNull(drwRegister("Branch")), "", drwRegister("Branch"))
                sprRegister_Sheet1.Cells(intRowIndex, 3).Text = IIf(IsDBNull(drwRegister("AutoCertificateNumber")), "", drwRegister("AutoCertificateNumber"))
                sprRegister_Sheet1.Cells(intRowIndex, 4).Text = IIf(IsDBNull(drwRegister("CertificateNumber")), "", drwRegister("CertificateNumber"))
                sprRegister_Sheet1.Cells(intRowIndex, 5).Text = IIf(IsDBNull(drwRegister("CertificateStatus")), "", drwRegister("CertificateStatus"))
                ' Only "Prepared" (white) and "Issued" (pale green) set a colour; any other status
                ' keeps the row's default background.
                Select Case sprRegister_Sheet1.Cells(intRowIndex, 5).Text
                    Case "Prepared" : sprRegister_Sheet1.Rows(intRowIndex).BackColor = Color.White
                    Case "Issued" : sprRegister_Sheet1.Rows(intRowIndex).BackColor = Color.PaleGreen
                End Select
                ' The period columns come from the form's mskPeriodFrom and mskPeriodTo, not from
                ' the row, so every certificate shows the same period. An unparsable date makes
                ' CDate raise an error and sends control to lError.
                sprRegister_Sheet1.Cells(intRowIndex, 6).Text = CDate(mskPeriodFrom.Text).ToString("dd/MM/yyyy")
                sprRegister_Sheet1.Cells(intRowIndex, 7).Text = CDate(mskPeriodTo.Text).ToString("dd/MM/yyyy")
                sprRegister_Sheet1.Cells(intRowIndex, 8).Text = IIf(IsDBNull(drwRegister("DeducteeName")), "", drwRegister("DeducteeName"))
                sprRegister_Sheet1.Cells(intRowIndex, 9).Text = IIf(IsDBNull(drwRegister("DeducteePAN")), "", drwRegister("DeducteePAN"))
                sprRegister_Sheet1.Cells(intRowIndex, 10).Text = IIf(IsDBNull(drwRegister("DeducteeAddress")), "", drwRegister("DeducteeAddress"))

                ' Counts and sums the PaymentSummary rows for this certificate. Because of the
                ' Group By, a certificate with no payment rows returns no record, so Read is False
                ' and columns 11 and 12 stay blank rather than showing 0.
                SqlQuery = "Select CertificateID,Count(*) as PaymentSummaryRecords,Sum(AmountPaid)as PaymentSummaryTotalAmount From TDS_Form16A_PaymentSummary  Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & dblCertificateID & " Group By CertificateID"
                Call CheckDatabaseConnection()
                ' blnIsMySql picks the provider: GetReader returns a SqlDataReader and
                ' GetReaderMysql a MySqlDataReader, and both branches fill the same cells. Each
                ' reader is closed before the next query is sent.
                If blnIsMySql = False Then
                    dtrRegisterSummary = GetReader(SqlQuery)
                    If dtrRegisterSummary.Read Then
                        sprRegister_Sheet1.Cells(intRowIndex, 11).Text = IIf(IsDBNull(dtrRegisterSummary("PaymentSummaryRecords")), "", dtrRegisterSummary("PaymentSummaryRecords"))
                        sprRegister_Sheet1.Cells(intRowIndex, 12).Text = IIf(IsDBNull(dtrRegisterSummary("PaymentSummaryTotalAmount")), "", dtrRegisterSummary("PaymentSummaryTotalAmount"))
                    End If
                    dtrRegisterSummary.Close()
                Else
                    dtrMySQlRegisterSummary = GetReaderMysql(SqlQuery)
                    If dtrMySQlRegisterSummary.Read Then
                        sprRegister_Sheet1.Cells(intRowIndex, 11).Text = IIf(IsDBNull(dtrMySQlRegisterSummary("PaymentSummaryRecords")), "", dtrMySQlRegisterSummary("PaymentSummaryRecords"))
                        sprRegister_Sheet1.Cells(intRowIndex, 12).Text = IIf(IsDBNull(dtrMySQlRegisterSummary("PaymentSummaryTotalAmount")), "", dtrMySQlRegisterSummary("PaymentSummaryTotalAmount"))
                    End If
                    dtrMySQlRegisterSummary.Close()
                End If

                ' The tax totals come from the header row itself and show "0" when null.
                sprRegister_Sheet1.Cells(intRowIndex, 13).Text = IIf(IsDBNull(drwRegister("TotalTaxDeducted")), "0", drwRegister("TotalTaxDeducted"))
                sprRegister_Sheet1.Cells(intRowIndex, 14).Text = IIf(IsDBNull(drwRegister("TotalTaxDeposited")), "0", drwRegister("TotalTaxDeposited"))
                ' The AnnexureI count goes to column 15. As with the payment query, a certificate
                ' with no matching rows leaves the cell blank; the "0" default applies only when
                ' the count column itself is null.
                SqlQuery = "Select CertificateID,Count(*) as AnnexureIRecords From TDS_Form16A_AnnexureI  Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & dblCertificateID & " Group By CertificateID"
                Call CheckDatabaseConnection()
                If blnIsMySql = False Then
                    dtrRegisterSummary = GetReader(SqlQuery)
                    If dtrRegisterSummary.Read Then sprRegister_Sheet1.Cells(intRowIndex, 15).Text = IIf(IsDBNull(dtrRegisterSummary("AnnexureIRecords")), "0", dtrRegisterSummary("AnnexureIRecords"))
                    dtrRegisterSummary.Close()
                Else
                    dtrMySQlRegisterSummary = GetReaderMysql(SqlQuery)
                    If dtrMySQlRegisterSummary.Read Then sprRegister_Sheet1.Cells(intRowIndex, 15).Text = IIf(IsDBNull(dtrMySQlRegisterSummary("AnnexureIRecords")), "0", dtrMySQlRegisterSummary("AnnexureIRecords"))
                    dtrMySQlRegisterSummary.Close()
                End If

                ' The AnnexureII count goes to column 16 by the same pattern.
                SqlQuery = "Select CertificateID,Count(*) as AnnexureIIRecords From TDS_Form16A_AnnexureII  Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "' And CertificateID =" & dblCertificateID & " Group By CertificateID"
                Call CheckDatabaseConnection()
                If blnIsMySql = False Then
                    dtrRegisterSummary = GetReader(SqlQuery)
                    If dtrRegisterSummary.Read Then sprRegister_Sheet1.Cells(intRowIndex, 16).Text = IIf(IsDBNull(dtrRegisterSummary("AnnexureIIRecords")), "0", dtrRegisterSummary("AnnexureIIRecords"))
                    dtrRegisterSummary.Close()
                Else
                    dtrMySQlRegisterSummary = GetReaderMysql(SqlQuery)
                    If dtrMySQlRegisterSummary.Read Then sprRegister_Sheet1.Cells(intRowIndex, 16).Text = IIf(IsDBNull(dtrMySQlRegisterSummary("AnnexureIIRecords")), "0", dtrMySQlRegisterSummary("AnnexureIIRecords"))
                    dtrMySQlRegisterSummary.Close()
                End If
            Next
        End With
LR1:    Me.Cursor = Cursors.Default : Exit Sub

lError: MsgBox("frmForm131_16A - LoadRegister :" & vbCrLf & Err.Description)
        Resume LR1

    End Sub
    Private Sub btnPreviewRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnPreviewRegister.Click
        ' The report title joins the deductor name, "A.Y." plus the AY text, the quarter text and
        ' "Form 16A Register" with slashes; the last argument is a fixed label.
        Call PrintSpreadSheet(sprRegister, txtDeductorName.Text + "/A.Y." + txtAY.Text + "/" + cboQuarter.Text + "/" + "Form 16A Register", "GalreRen e-TDS")
    End Sub
    Private Sub btnExportRegister_Click(sender As System.Object, e As System.EventArgs) Handles btnExportRegister.Click
        ' Exports the register grid as LoadRegister last filled it; nothing is re-queried here.
        Call ExportSpreadsheetToExcel(sprRegister)
    End Sub
    ''' <summary>
    ''' Writes the certificate number (column 4) and status (column 5) of each grid row back to
    ''' TDS_Form16A, matching on the CertificateID in column 1. These column positions must stay in
    ''' step with LoadRegister's layout.
    ''' </summary>
    Private Sub btnSaveCustomNoAndStatus_Click(sender As System.Object, e As System.EventArgs) Handles btnSaveCustomNoAndStatus.Click
        On Error GoTo LSCNS1
        Me.Cursor = Cursors.WaitCursor
        Dim dblCertificateID As Long, strCertificateNo As String, strCertificateStatus As String, intRow As Integer
        Dim SQLQuery As String
        ' NonEmptyRowCount bounds the loop, so rows after the last one with content, such as
        ' LoadRegister's trailing blank rows, are not visited.
        For intRow = 0 To (sprRegister_Sheet1.NonEmptyRowCount - 1)
            ' Val on the cell value gives 0 for an empty ID cell.
            dblCertificateID = Val(sprRegister_Sheet1.Cells(intRow, 1).Value)
            strCertificateNo = sprRegister_Sheet1.Cells(intRow, 4).Text
            strCertificateStatus = sprRegister_Sheet1.Cells(intRow, 5).Text
            'Form16A
            SQLQuery = "Update TDS_Form16A Set CertificateNumber = '" & SqlText(strCertificateNo) & "', CertificateStatus = '" & SqlText(strCertificateStatus) & "' Where AssesseeNo =" & SqlNumber(lblAssesseeNo.Text) & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & SqlText(Strings.Right((cboQuarter.Text), 1)) & "'"
            ' The update carries the same assessee, AY, quarter and source filters as
            ' LoadRegister, so it changes only a certificate listed under the current selection.
            ' If those controls change after loading, a grid ID may match no row.
            If rad26Q.Checked = True Then
                SQLQuery = SQLQuery & " And CertificateGeneratedFrom = '26Q'"
            ElseIf rad27Q.Checked = True Then
                SQLQuery = SQLQuery & " And CertificateGeneratedFrom = '27Q'"
            ElseIf radManual.Checked = True Then
                SQLQuery = SQLQuery & " And CertificateGeneratedFrom = 'Others'"
            ElseIf radCorporate.Checked = True Then
                SQLQuery = SQLQuery & " And CertificateGeneratedFrom = 'NonSalaryComputation'"
            ElseIf radCorporateNonResidance.Checked = True Then
                SQLQuery = SQLQuery & " And CertificateGeneratedFrom = 'NonResidenceComputation'"
            End If
            SQLQuery = SQLQuery & " And CertificateID = " & dblCertificateID
            ' Each grid row is its own UPDATE. An error stops the loop at LSCNS1 with earlier rows
            ' already saved, and the grid is not reloaded in either case.
            Call CheckDatabaseConnection() : Call RunSql(SQLQuery)
        Next
LSCNS0: Me.Cursor = Cursors.Default : Exit Sub
LSCNS1: MsgBox("Error at frmForm131_16A : btnSaveCustomNoAndStatus_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume LSCNS0

    End Sub
End Class
