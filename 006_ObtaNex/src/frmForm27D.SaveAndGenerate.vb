' Saves a Form 27D certificate from the form's fields and grids, and starts certificate
' generation. On save, an empty certificate-ID label means a new record, whose ID becomes one more
' than the highest stored for the assessee and AY. The header row is then written through
' UpdateDataSet. Each of the three child tables has its rows for that assessee, AY, quarter and
' certificate deleted, then refilled from the matching grid. Generation checks for a receipt
' number and then branches on the same source radio buttons that save records.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm27D
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        ' Any error jumps to L1, which shows the message and exits through L0, so the remaining
        ' steps are skipped and nothing here undoes writes already made.
        On Error GoTo L1
        Dim blnIsNewRecord As Boolean
        Dim lngCertificateID As Long

        'Checking for is Certificate Already Generated for quarter
        If lblCertificateID.Text = "" Then
            ' Zero only marks the record as new until the max-plus-one lookup below replaces it.
            blnIsNewRecord = True
            lngCertificateID = 0
        Else
            blnIsNewRecord = False
            ' Val gives 0 for non-numeric label text.
            lngCertificateID = Val(lblCertificateID.Text)
        End If

        Dim strSqlSelect As String
        Dim rstForm27D As New DataTable
        Dim strAY As String = Replace(txtAY.Text, "'", "''")
        ' Only the last character of the quarter combo is used, so "Quarter 3" gives "3" and the
        ' filter becomes 'Quarter-3'.
        Dim strQuarter As String = Replace(Strings.Right(cboQuarter.Text, 1), "'", "''")

        ' For a new record this filters on CertificateID 0. The table is still loaded so that its
        ' columns can be used for the new row.
        strSqlSelect = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        CheckDatabaseConnection()

        rstForm27D = GetTable(strSqlSelect)
        ' Keeps this select apart because strSqlSelect is reused for the max query, and
        ' UpdateDataSet must get the select that produced rstForm27D.
        Dim strSqlForm27D As String = strSqlSelect

        Dim rowform27D As DataRow

        If (blnIsNewRecord) Then
            ' The filter has no quarter, so IDs keep counting across quarters of one AY. With
            ' stored IDs 1 to 4 the new ID is 5. With none, Max returns NULL, which becomes 0,
            ' giving 1.
            strSqlSelect = "Select Max(CertificateID)as MaxID From TDS_Form27D  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & strAY & "'"

            ' blnIsMySql only chooses the reader helper; both branches compute the ID the same
            ' way.
            If blnIsMySql = False Then
                Dim rstTemp = GetReader(strSqlSelect)
                If rstTemp.Read() Then
                    lngCertificateID = Val(IIf(IsDBNull(rstTemp("MaxID")), 0, rstTemp("MaxID"))) + 1
                Else
                    lngCertificateID = 0
                End If
                rstTemp.Close()
            Else
                Dim rstTemp = GetReaderMysql(strSqlSelect)
                If rstTemp.Read() Then
                    lngCertificateID = Val(IIf(IsDBNull(rstTemp("MaxID")), 0, rstTemp("MaxID"))) + 1
                Else
                    lngCertificateID = 0
                End If
                rstTemp.Close()
            End If

            ' The new row takes the loaded table's columns but is not added until all fields are
            ' filled.
            rowform27D = rstForm27D.NewRow
        Else
            ' For an existing record the select must return a row; if it does not, Rows(0) raises
            ' an error that goes to the handler.
            rowform27D = rstForm27D.Rows(0)
        End If


        rowform27D("AssesseeNo") = Val(lblAssesseeNo.Text)
        rowform27D("AY") = txtAY.Text
        rowform27D("CertificateID") = lngCertificateID

        rowform27D("AutoCertificateNumber") = txtAutoNumber.Text

        rowform27D("CertificateNumber") = txtCertificateNo.Text
        rowform27D("CertificateStatus") = cboCertificateStatus.Text

        ' If none of the three options is checked, the column is left untouched.
        If rad27EQ.Checked Then
            rowform27D("CertificateGeneratedFrom") = "27EQ"
        ElseIf radManual.Checked Then
            rowform27D("CertificateGeneratedFrom") = "Others"
        ElseIf radCorporate.Checked Then
            rowform27D("CertificateGeneratedFrom") = "TCSComputation"
        End If

        ' These four columns always get fixed values, whatever the form shows.
        rowform27D("GenerationType") = "Bulk"

        rowform27D("MonthlyCertificate") = 0
        rowform27D("AsPerName") = 0
        rowform27D("AsPerPAN") = 0

        rowform27D("DeducteeName") = txtDeducteeName.Text
        rowform27D("DeducteeAddress") = txtDeducteeAddress.Text
        rowform27D("DeducteePAN") = txtDeducteePAN.Text


        rowform27D("PeriodFrom") = mskPeriodFrom.Text


        rowform27D("PeriodTo") = mskPeriodTo.Text

        rowform27D("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)

        rowform27D("ReceiptNumber") = txtReceiptNumber.Text


        rowform27D("TotalTaxDeducted") = Val(txtTotalTaxDeducted.Text)

        rowform27D("TotalTaxDeposited") = Val(txtTotalTaxDeposited.Text)

        ' The amount in words comes from the tax deducted, not the tax deposited.
        rowform27D("AmtToWord") = AmtToWords(Val(txtTotalTaxDeducted.Text))

        rowform27D("FormPlace") = txtPlace.Text
        rowform27D("FormDate") = mskDate.Text

        ' Placeholder entries and an empty branch are not stored; the Branch column then keeps its
        ' existing value.
        If cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "" Then
            rowform27D("Branch") = cboBranch.Text
        End If

        If blnIsNewRecord Then
            rstForm27D.Rows.Add(rowform27D)
        End If
        ' Writes the header row first, so the child rows below use the same final CertificateID.
        UpdateDataSet(strSqlForm27D, rstForm27D)

        Dim rstAnnexureI As New DataTable
        ' Child rows are replaced wholesale: old rows for this key are deleted and the grid
        ' contents are inserted again.
        strSqlSelect = "Delete From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        RunSql(strSqlSelect)
        strSqlSelect = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        ' Run after the delete, this select returns an empty table with the right columns, ready
        ' for new rows.
        rstAnnexureI = GetTable(strSqlSelect)
        Dim Row As DataRow
        ' NonEmptyRowCount bounds the loop. A row is saved only when its first-column amount is
        ' above zero, so blank or non-numeric amounts are dropped.
        For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1

            If Val(sprAnnexureI_Sheet1.Cells(i, 0).Value) > 0 Then
                Row = rstAnnexureI.NewRow
                Row("AssesseeNo") = lblAssesseeNo.Text
                Row("AY") = txtAY.Text
                Row("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                Row("CertificateID") = lngCertificateID

                Row("TotalTaxDeposited") = Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
                Row("ReceiptNoOf24G") = sprAnnexureI_Sheet1.Cells(i, 1).Text
                Row("DDOSequenceNo") = sprAnnexureI_Sheet1.Cells(i, 2).Text
                Row("DateOfDeposit") = sprAnnexureI_Sheet1.Cells(i, 3).Text
                rstAnnexureI.Rows.Add(Row)
            End If
        Next
        UpdateDataSet(strSqlSelect, rstAnnexureI)



        Dim rstAnnexureII As New DataTable
        ' Same delete-and-reinsert pattern for Annexure II.
        strSqlSelect = "Delete From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        RunSql(strSqlSelect)
        strSqlSelect = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        rstAnnexureII = GetTable(strSqlSelect)
        Dim RowII As DataRow
        For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1

            If Val(sprAnnexureII_Sheet1.Cells(i, 0).Value) > 0 Then
                RowII = rstAnnexureII.NewRow
                RowII("AssesseeNo") = Val(lblAssesseeNo.Text)
                RowII("AY") = txtAY.Text
                RowII("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                RowII("CertificateID") = lngCertificateID

                RowII("TotalTaxDeposited") = Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
                RowII("BankBranchCode") = sprAnnexureII_Sheet1.Cells(i, 1).Text
                RowII("DateOfDeposit") = sprAnnexureII_Sheet1.Cells(i, 2).Text
                RowII("ChallanSerialNo") = sprAnnexureII_Sheet1.Cells(i, 3).Text
                rstAnnexureII.Rows.Add(RowII)
            End If
        Next
        UpdateDataSet(strSqlSelect, rstAnnexureII)


        Dim rstPaymentSummary As New DataTable
        ' Same pattern for the payment summary, where column 0 holds the amount paid.
        strSqlSelect = "Delete From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        RunSql(strSqlSelect)
        strSqlSelect = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & strAY & "' And Quarter = 'Quarter-" & strQuarter & "' And CertificateID =" & lngCertificateID

        rstPaymentSummary = GetTable(strSqlSelect)
        Dim RowPay As DataRow
        For i = 0 To sprPaymentSummary_Sheet1.NonEmptyRowCount - 1

            If Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value) > 0 Then
                RowPay = rstPaymentSummary.NewRow
                RowPay("AssesseeNo") = Val(lblAssesseeNo.Text)
                RowPay("AY") = txtAY.Text
                RowPay("Quarter") = "Quarter-" & Strings.Right(cboQuarter.Text, 1)
                RowPay("CertificateID") = lngCertificateID

                RowPay("AmountPaid") = Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value)
                RowPay("NatureOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 1).Text
                RowPay("DateOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 2).Text
                RowPay("SectionCode") = sprPaymentSummary_Sheet1.Cells(i, 3).Text
                rstPaymentSummary.Rows.Add(RowPay)
            End If
        Next
        UpdateDataSet(strSqlSelect, rstPaymentSummary)
        ' Only a new certificate needs the saved list refreshed; an existing one is already
        ' listed.
        If blnIsNewRecord Then
            LoadSavedList()
        End If
L0:
        Exit Sub
L1:
        ' Reports the failure and returns through L0.
        MsgBox("Error at frmForm27D : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnGenerateCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGenerateCertificate.Click
        ' Manual mode generates nothing. Clearing the ID label makes the next save create a new
        ' certificate.
        If radManual.Checked Then
            ClearForm27D()
            lblCertificateID.Text = ""
        Else
            Me.Cursor = Cursors.WaitCursor


            ' Automatic generation stops here, and the cursor is restored, when no receipt number
            ' is given.
            If txtReceiptNumber.Text = "" Then
                MsgBox("Receipt Number of original return not given. Mandatory to Quote the Receipt number in TDS Certificate." & vbCrLf & "Please give the Receipt Number before generating the certificate ")
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Only the 27EQ and computation sources have generators. If neither is checked,
            ' nothing is generated and the cursor is simply reset.
            If rad27EQ.Checked Then
                GenerateFrom27EQNew()
            ElseIf radCorporate.Checked Then
                GenerateFromCompotation()
            End If
            Me.Cursor = Cursors.Default
        End If
    End Sub
End Class
