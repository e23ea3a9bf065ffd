' Saves a TDS Form 16A certificate, made of a header row and three sets of child rows, and starts
' certificate generation from the source the user picked. On save, the header is found or created
' under the key AssesseeNo, AY, Quarter and CertificateID. Each child table is then rebuilt under
' that same key from its grid: the current rows are kept in memory, deleted, and replaced with the
' grid rows whose first cell holds a positive amount. lblCertificateID is the shared state: an
' empty label means a new certificate, and the generate button clears it for manual entry. The
' generate button also sets strTaxYear before it calls a generation routine.
Option Strict Off
Option Explicit On

Imports System.Math
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' The header is written first because every child row carries the CertificateID worked out
    ''' here; the three child blocks then follow the same snapshot, delete, rebuild and restore
    ''' pattern one after another.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        ' This method opens no transaction. An error after the header save leaves the steps already
        ' run in place, and then only shows a message; the child rows a delete removed are put back
        ' when their new rows are not saved.
        On Error GoTo L1

        Dim strSQL As String
        Dim strSQLMax As String
        Dim blnNew As Boolean
        Dim lngCertID As Long
        Dim rsInsert As New DataTable
        Dim rwInsert As DataRow
        Dim rsTDS31QPayments_AnnexureI As New DataTable
        Dim rwTDS31QPayments_AnnexureI As DataRow
        Dim rsTDS31QPayments_AnnexureII As New DataTable
        Dim rwTDS31QPayments_AnnexureII As DataRow
        Dim rsPaymentSummary As New DataTable
        Dim rwPaymentSummary As DataRow
        ' The rows the last child delete removed, kept until the new rows are saved.
        Dim dtOld As DataTable

        ' Val turns label text that is not numeric into 0, so such a label is treated the same as
        ' the placeholder ID 0 of a new certificate.
        If lblCertificateID.Text = "" Then
            blnNew = True
            lngCertID = 0
        Else
            blnNew = False
            lngCertID = Val(lblCertificateID.Text)
        End If

        ' Single quotes are doubled for the SQL literals, and the quarter number is the last
        ' character of the combo text: a text ending in "3" gives 'Quarter-3'. The assessee number
        ' from the label goes into the SQL without quoting.
        Dim strAY As String = Replace(txtAY.Text, "'", "''")
        Dim strQuarterNo As String = Replace(Strings.Right(cboQuarter.Text, 1), "'", "''")

        strSQL = "Select * From TDS_Form16A " &
                        "Where AssesseeNo =" & lblAssesseeNo.Text &
                        " And AY ='" & strAY &
                        "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                        " And CertificateID =" & lngCertID

        ' For a new certificate this select runs while the ID is still 0, so the table it returns
        ' is where the new header row is added.
        rsInsert = Connect.GetTable(strSQL)

        If blnNew Then
            ' The highest ID is taken per assessee and AY, across all quarters, so numbering
            ' carries on from quarter to quarter. Existing IDs 1 to 4 give 5, and no rows gives
            ' DBNull, so 0 + 1 = 1.
            strSQLMax = "Select Max(CertificateID)as MaxID From TDS_Form16A  Where AssesseeNo =" & lblAssesseeNo.Text &
                    " And AY = '" & strAY & "'"
            ' blnIsMySql only decides which reader type is used; both branches work out the ID the
            ' same way.
            If Not blnIsMySql Then
                Dim sqlrdr As SqlDataReader
                sqlrdr = Connect.GetReader(strSQLMax)
                If sqlrdr.Read Then
                    lngCertID = Val(IIf(IsDBNull(sqlrdr.Item("MaxID")) = True, 0, sqlrdr.Item("MaxID"))) + 1
                Else
                    lngCertID = 0
                End If
                sqlrdr.Close()
            Else
                Dim sqlrdr As MySqlDataReader
                sqlrdr = Connect.GetReaderMysql(strSQLMax)
                If sqlrdr.Read Then
                    lngCertID = Val(IIf(IsDBNull(sqlrdr.Item("MaxID")) = True, 0, sqlrdr.Item("MaxID"))) + 1
                Else
                    lngCertID = 0
                End If
                sqlrdr.Close()
            End If
            rwInsert = rsInsert.NewRow
        Else
            'Edit
            rwInsert = rsInsert.Rows(0)
        End If

        rwInsert("AssesseeNo") = Val(lblAssesseeNo.Text)
        rwInsert("AY") = txtAY.Text
        rwInsert("CertificateID") = lngCertID
        rwInsert("AutoCertificateNumber") = txtAutoNumber.Text
        rwInsert("CertificateNumber") = txtCertificateNo.Text
        rwInsert("CertificateStatus") = cboCertificateStatus.Text
        ' If none of the source options is checked, the column is left unchanged: the stored value
        ' on an edit, the table default on a new row.
        If rad26Q.Checked Then
            rwInsert("CertificateGeneratedFrom") = "26Q"
        ElseIf rad27Q.Checked Then
            rwInsert("CertificateGeneratedFrom") = "27Q"
        ElseIf radManual.Checked Then
            rwInsert("CertificateGeneratedFrom") = "Others"
        ElseIf radCorporate.Checked Then
            rwInsert("CertificateGeneratedFrom") = "NonSalaryComputation"
        ElseIf radCorporateNonResidance.Checked Then
            rwInsert("CertificateGeneratedFrom") = "NonResidenceComputation"
        End If
        ' These header fields are always written with these fixed values, whatever the form shows.
        rwInsert("GenerationType") = "Bulk"
        rwInsert("MonthlyCertificate") = 0
        rwInsert("AsPerName") = 0
        rwInsert("AsPerPAN") = 0
        rwInsert("DeducteeName") = txtDeducteeName.Text
        rwInsert("DeducteeAddress") = txtDeducteeAddress.Text
        rwInsert("DeducteePAN") = txtDeducteePAN.Text
        rwInsert("PeriodFrom") = mskPeriodFrom.Text
        rwInsert("PeriodTo") = mskPeriodTo.Text
        rwInsert("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
        rwInsert("ReceiptNumber") = txtReceiptNumber.Text
        rwInsert("TotalTaxDeducted") = Val(txtTotalTaxDeducted.Text)
        rwInsert("TotalTaxDeposited") = Val(txtTotalTaxDeposited.Text)
        ' The amount in words comes from the tax deducted, not from the tax deposited.
        rwInsert("AmtToWord") = AmtToWords(Val(txtTotalTaxDeducted.Text))
        rwInsert("FormPlace") = txtPlace.Text
        rwInsert("FormDate") = mskDate.Text
        ' The filter entries "(All)" and "(Blank)", and an empty choice, are not real branches, so
        ' Branch is not written and an edit keeps its stored branch.
        If cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "" Then
            rwInsert("Branch") = cboBranch.Text
        End If

        'Insert record 
        If blnNew Then rsInsert.Rows.Add(rwInsert)
        ' On an edit the row taken from the table is changed in place, so only a new row needs
        ' adding before the update.
        Connect.UpdateDataSet(strSQL, rsInsert)

        'Save in TDS_Form16A_AnnexureI
        rsTDS31QPayments_AnnexureI = New DataTable
        strSQL = "Delete From TDS_Form16A_AnnexureI " &
                       "Where AssesseeNo =" & lblAssesseeNo.Text &
                       " And AY ='" & strAY &
                       "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                       " And CertificateID =" & lngCertID
        ' The snapshot reuses the delete's WHERE clause by swapping the verb, so it holds exactly
        ' the rows the next line removes.
        dtOld = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        Connect.RunSql(strSQL)
        strSQL = "Select * From TDS_Form16A_AnnexureI " &
                   "Where AssesseeNo =" & lblAssesseeNo.Text &
                    " And AY ='" & strAY &
                    "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                   " And CertificateID =" & lngCertID

        rsTDS31QPayments_AnnexureI = Connect.GetTable(strSQL)
        ' Only rows up to NonEmptyRowCount are read, and a row is saved only when its first cell
        ' is above zero: a row with amount 0 or blank is dropped even if its other cells are
        ' filled.
        For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            If Val(sprAnnexureI_Sheet1.Cells(i, 0).Value) > 0 Then
                rwTDS31QPayments_AnnexureI = rsTDS31QPayments_AnnexureI.NewRow
                rwTDS31QPayments_AnnexureI("AssesseeNo") = lblAssesseeNo.Text
                rwTDS31QPayments_AnnexureI("AY") = txtAY.Text
                rwTDS31QPayments_AnnexureI("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                rwTDS31QPayments_AnnexureI("CertificateID") = lngCertID
                rwTDS31QPayments_AnnexureI("TotalTaxDeposited") = Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
                rwTDS31QPayments_AnnexureI("ReceiptNoOf24G") = sprAnnexureI_Sheet1.Cells(i, 1).Text
                rwTDS31QPayments_AnnexureI("DDOSequenceNo") = sprAnnexureI_Sheet1.Cells(i, 2).Text
                rwTDS31QPayments_AnnexureI("DateOfDeposit") = sprAnnexureI_Sheet1.Cells(i, 3).Text
                rsTDS31QPayments_AnnexureI.Rows.Add(rwTDS31QPayments_AnnexureI)
            End If
        Next
        ' If the update reports failure, the rows deleted above are put back through the select
        ' just built, which has the same key.
        If Connect.UpdateDataSet(strSQL, rsTDS31QPayments_AnnexureI) = False Then Connect.RestoreRows(strSQL, dtOld)
        ' Clearing the snapshot after each block stops the error handler from restoring rows of a
        ' table that was already saved.
        dtOld = Nothing

        'Save in TDS_Form16A_AnnexureII
        rsTDS31QPayments_AnnexureII = New DataTable
        strSQL = "Delete From TDS_Form16A_AnnexureII " &
                       "Where AssesseeNo =" & lblAssesseeNo.Text &
                       " And AY ='" & strAY &
                       "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                       " And CertificateID =" & lngCertID
        dtOld = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        Connect.RunSql(strSQL)
        strSQL = "Select * From TDS_Form16A_AnnexureII " &
                   "Where AssesseeNo =" & lblAssesseeNo.Text &
                    " And AY ='" & strAY &
                    "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                   " And CertificateID =" & lngCertID

        rsTDS31QPayments_AnnexureII = Connect.GetTable(strSQL)
        ' Same as Annexure I, with the grid's second to fourth columns saved as branch code,
        ' deposit date and challan serial number.
        For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            If Val(sprAnnexureII_Sheet1.Cells(i, 0).Value) > 0 Then
                rwTDS31QPayments_AnnexureII = rsTDS31QPayments_AnnexureII.NewRow
                rwTDS31QPayments_AnnexureII("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwTDS31QPayments_AnnexureII("AY") = txtAY.Text
                rwTDS31QPayments_AnnexureII("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                rwTDS31QPayments_AnnexureII("CertificateID") = lngCertID
                rwTDS31QPayments_AnnexureII("TotalTaxDeposited") = Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
                rwTDS31QPayments_AnnexureII("BankBranchCode") = sprAnnexureII_Sheet1.Cells(i, 1).Text
                rwTDS31QPayments_AnnexureII("DateOfDeposit") = sprAnnexureII_Sheet1.Cells(i, 2).Text
                rwTDS31QPayments_AnnexureII("ChallanSerialNo") = sprAnnexureII_Sheet1.Cells(i, 3).Text
                rsTDS31QPayments_AnnexureII.Rows.Add(rwTDS31QPayments_AnnexureII)
            End If
        Next
        If Connect.UpdateDataSet(strSQL, rsTDS31QPayments_AnnexureII) = False Then Connect.RestoreRows(strSQL, dtOld)
        dtOld = Nothing

        'Save in TDS_Form16A_PaymentSummary
        rsPaymentSummary = New DataTable
        strSQL = "Delete From TDS_Form16A_PaymentSummary " &
                       "Where AssesseeNo =" & lblAssesseeNo.Text &
                       " And AY ='" & strAY &
                       "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                       " And CertificateID =" & lngCertID
        dtOld = Connect.GetTable(Replace(strSQL, "Delete From", "Select * From"))
        Connect.RunSql(strSQL)
        strSQL = "Select * From TDS_Form16A_PaymentSummary " &
                   "Where AssesseeNo =" & lblAssesseeNo.Text &
                    " And AY ='" & strAY &
                    "' And Quarter = 'Quarter-" & strQuarterNo & "'" &
                   " And CertificateID =" & lngCertID
        rsPaymentSummary = Connect.GetTable(strSQL)

        ' The payment grid follows the same rule: its first column is the amount paid and must be
        ' positive for the row to be saved.
        For i = 0 To sprPaymentSummary_Sheet1.NonEmptyRowCount - 1
            If Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value) > 0 Then
                rwPaymentSummary = rsPaymentSummary.NewRow
                rwPaymentSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                rwPaymentSummary("AY") = txtAY.Text
                rwPaymentSummary("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                rwPaymentSummary("CertificateID") = lngCertID
                rwPaymentSummary("AmountPaid") = Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value)
                rwPaymentSummary("NatureOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 1).Text
                rwPaymentSummary("DateOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 2).Text
                rwPaymentSummary("SectionCode") = sprPaymentSummary_Sheet1.Cells(i, 3).Text
                rsPaymentSummary.Rows.Add(rwPaymentSummary)
            End If
        Next
        If Connect.UpdateDataSet(strSQL, rsPaymentSummary) = False Then Connect.RestoreRows(strSQL, dtOld)
        dtOld = Nothing
        ' Only a new certificate changes the saved list, so the list is reloaded only in that
        ' case.
        If blnNew Then LoadSavedList()

L0:
        Exit Sub
' Runs for any error in the method, after whatever steps had already finished.
L1:
        MsgBox("Error at frmForm131_16A : btnSave_Click " & vbCrLf & Err.Description, vbInformation)
        ' After a delete strSQL holds the select of the same rows.
        If Not dtOld Is Nothing Then Connect.RestoreRows(strSQL, dtOld)
        Resume L0
    End Sub

    ''' <summary>
    ''' Chooses how the certificate content is produced: manual entry starts a blank form, and the
    ''' other options fill it from a computation routine.
    ''' </summary>
    Private Sub btnGenerateCertificate_Click(sender As Object, e As EventArgs) Handles btnGenerateCertificate.Click
        ' The year text from the assessee index has its dashes changed to underscores, so "xx-yy"
        ' becomes "xx_yy", and it is stored in strTaxYear before any generation routine runs.
        strTaxYear = frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Clearing the ID label makes the next save create a new certificate instead of
        ' overwriting the one that was loaded.
        If radManual.Checked Then
            ClearForm16A()
            lblCertificateID.Text = ""
        Else
            Me.Cursor = Cursors.WaitCursor
            ' The receipt number is required for every generated certificate; the wait cursor is
            ' reset in this branch as well.
            If txtReceiptNumber.Text = "" Then
                MsgBox("Receipt Number of original return not given. Mandatory to Quote the Receipt number in TDS Certificate." & vbCrLf & "Please give the Receipt Number before generating the certificate ")
                Me.Cursor = Cursors.Default
            Else
                ' Manual mode was handled above, so only the four generated sources are checked
                ' here; if none of them is selected, nothing is generated.
                If rad26Q.Checked Then
                    GenerateFrom26QNew()
                ElseIf rad27Q.Checked Then
                    GenerateFrom27QNew()
                ElseIf radCorporate.Checked Then
                    GenerateFromNonSalaryTDSComputation()
                ElseIf radCorporateNonResidance.Checked Then
                    GenerateFromNonResidentTDSComputation()
                End If
                Me.Cursor = Cursors.Default
            End If
        End If
    End Sub

End Class
