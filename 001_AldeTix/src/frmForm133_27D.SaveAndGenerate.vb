' Saves a certificate header and three detail grids for one assessee, assessment year and quarter,
' and starts certificate generation. Saving first writes the header row in TDS_Form27D. It picks a
' new CertificateID when the certificate label is blank. It then replaces each child table's rows
' for the same key with the grid rows that have a positive amount. Every query uses the same key,
' so the header and child tables stay linked: assessee number, AY text, "Quarter-" plus the last
' character of the quarter box, and CertificateID. Generation either clears the form for manual
' entry, which makes the next save a new certificate, or calls one of two generators once a
' receipt number is given.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Dim blnNew As Boolean
        Dim lngCertificateID As Long
        Dim strSql As String
        Dim strMainSql As String
        Dim drForm27D As DataRow
        Dim dtForm27D As DataTable
        Dim drAnnexureI As DataRow
        Dim dtAnnexureI As DataTable
        Dim drAnnexureII As DataRow
        Dim dtAnnexureII As DataTable
        Dim dtPaymentSummary As DataTable
        Dim drPaymentSummary As DataRow
        Dim i As Integer
        Dim sdrSql As SqlDataReader
        Dim MyReader As MySqlDataReader
        ' Any error jumps to L1, shows the message and leaves the method. Steps already finished,
        ' such as the saved header or a child delete, are not undone.
        On Error GoTo L1

        ' A blank label means a new certificate. Otherwise Val reads the ID from the label text.
        If lblCertificateID.Text = "" Then
            blnNew = True
            lngCertificateID = 0
        Else
            blnNew = False
            lngCertificateID = Val(lblCertificateID.Text)
        End If

        ' For a new certificate the filter uses CertificateID 0, and the table only supplies the
        ' columns for a new row. The quarter box "Q3", for example, gives "Quarter-3".
        strSql = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        ' The select is kept because strSql is reused below, and UpdateDataSet later writes
        ' dtForm27D back with the same query that loaded it.
        strMainSql = strSql

        dtForm27D = New DataTable
        DataGateway.CheckDatabaseConnection()
        dtForm27D = Connect.GetTable(strSql)

        'Update the CertificateID of main form
        If blnNew Then
            ' The next ID is the highest ID for this assessee and AY plus one, counted across all
            ' quarters. A highest ID of 4 gives 5. With no rows, the maximum is null, read as 0,
            ' so the ID is 1.
            strSql = "Select Max(CertificateID)as MaxID From TDS_Form27D  Where AssesseeNo =" & lblAssesseeNo.Text & " And AY = '" & SqlText(txtAY.Text) & "'"
            ' blnIsMySql picks the reader type. Both branches compute the ID the same way, and
            ' each reader is closed before the next query.
            If blnIsMySql = False Then
                sdrSql = Connect.GetReader(strSql)
                If sdrSql.Read Then
                    lngCertificateID = Val(IIf(IsDBNull(sdrSql("MaxID")), 0, sdrSql("MaxID"))) + 1
                Else
                    lngCertificateID = 0
                End If
                sdrSql.Close()
            Else
                MyReader = Connect.GetReaderMysql(strSql)
                If MyReader.Read Then
                    lngCertificateID = Val(IIf(IsDBNull(MyReader("MaxID")), 0, MyReader("MaxID"))) + 1
                Else
                    lngCertificateID = 0
                End If
                MyReader.Close()
            End If


            drForm27D = dtForm27D.NewRow
        Else
            ' An existing certificate is edited in place as the first row found, so it is not
            ' added again below.
            drForm27D = dtForm27D.Rows(0)
        End If


        drForm27D("AssesseeNo") = Val(lblAssesseeNo.Text)
        drForm27D("AY") = txtAY.Text
        drForm27D("CertificateID") = lngCertificateID
        drForm27D("AutoCertificateNumber") = txtAutoNumber.Text
        drForm27D("CertificateNumber") = txtCertificateNo.Text
        drForm27D("CertificateStatus") = cboCertificateStatus.Text
        ' If none of the three options is checked, CertificateGeneratedFrom keeps its earlier
        ' value, or stays unset on a new row.
        If rad27EQ.Checked Then
            drForm27D("CertificateGeneratedFrom") = "27EQ"
        Else
            If radManual.Checked Then
                drForm27D("CertificateGeneratedFrom") = "Others"
            Else
                If radCorporate.Checked Then
                    drForm27D("CertificateGeneratedFrom") = "TCSComputation"
                End If
            End If
        End If
        ' These four fields get fixed values on every save, whatever the form shows.
        drForm27D("GenerationType") = "Bulk"
        drForm27D("MonthlyCertificate") = 0
        drForm27D("AsPerName") = 0
        drForm27D("AsPerPAN") = 0
        drForm27D("DeducteeName") = txtDeducteeName.Text
        drForm27D("DeducteeAddress") = txtDeducteeAddress.Text
        drForm27D("DeducteePAN") = txtDeducteePAN.Text
        drForm27D("PeriodFrom") = mskPeriodFrom.Text
        drForm27D("PeriodTo") = mskPeriodTo.Text
        drForm27D("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
        drForm27D("ReceiptNumber") = txtReceiptNumber.Text
        drForm27D("TotalTaxDeducted") = Val(txtTotalTaxDeducted.Text)
        drForm27D("TotalTaxDeposited") = Val(txtTotalTaxDeposited.Text)
        ' The words are built from the deducted total, not the deposited one.
        drForm27D("AmtToWord") = AmtToWords(Val(txtTotalTaxDeducted.Text))
        drForm27D("FormPlace") = txtPlace.Text
        drForm27D("FormDate") = mskDate.Text
        ' The two placeholder entries and an empty box leave Branch unchanged.
        If cboBranch.Text <> "(All)" And cboBranch.Text <> "(Blank)" And cboBranch.Text <> "" Then
            drForm27D("Branch") = cboBranch.Text
        End If

        If blnNew Then
            dtForm27D.Rows.Add(drForm27D)
        End If

        'Update Main form
        UpdateDataSet(strMainSql, dtForm27D)

        'Now Loop for each Annexure 
        'Annexure-I
        dtAnnexureI = New DataTable
        ' Old child rows are deleted first, so the select below returns an empty table. The save
        ' then writes only the grid's current rows rather than adding them beside the old ones. A
        ' new certificate uses its new ID here.
        strSql = "Delete From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        RunSql(strSql)

        strSql = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        dtAnnexureI = Connect.GetTable(strSql)

        ' Only grid rows with a positive amount in column 0 are saved, and blank or zero rows are
        ' skipped. An empty grid leaves no child rows for this certificate.
        For i = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            If Val(sprAnnexureI_Sheet1.Cells(i, 0).Value) > 0 Then
                drAnnexureI = dtAnnexureI.NewRow
                drAnnexureI("AssesseeNo") = lblAssesseeNo.Text
                drAnnexureI("AY") = txtAY.Text
                drAnnexureI("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                drAnnexureI("CertificateID") = lngCertificateID
                drAnnexureI("TotalTaxDeposited") = Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
                drAnnexureI("ReceiptNoOf24G") = sprAnnexureI_Sheet1.Cells(i, 1).Text
                drAnnexureI("DDOSequenceNo") = sprAnnexureI_Sheet1.Cells(i, 2).Text
                drAnnexureI("DateOfDeposit") = sprAnnexureI_Sheet1.Cells(i, 3).Text
                dtAnnexureI.Rows.Add(drAnnexureI)
            End If

        Next

        UpdateDataSet(strSql, dtAnnexureI)

        ''Annexure-II
        dtAnnexureII = New DataTable
        ' Annexure II follows the same delete, reselect and refill order, with bank branch code,
        ' deposit date and challan serial number taken from columns 1 to 3.
        strSql = "Delete From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        RunSql(strSql)

        strSql = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        dtAnnexureII = Connect.GetTable(strSql)

        For i = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            If Val(sprAnnexureII_Sheet1.Cells(i, 0).Value) > 0 Then
                drAnnexureII = dtAnnexureII.NewRow
                drAnnexureII("AssesseeNo") = Val(lblAssesseeNo.Text)
                drAnnexureII("AY") = txtAY.Text
                drAnnexureII("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                drAnnexureII("CertificateID") = lngCertificateID
                drAnnexureII("TotalTaxDeposited") = Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
                drAnnexureII("BankBranchCode") = sprAnnexureII_Sheet1.Cells(i, 1).Text
                drAnnexureII("DateOfDeposit") = sprAnnexureII_Sheet1.Cells(i, 2).Text
                drAnnexureII("ChallanSerialNo") = sprAnnexureII_Sheet1.Cells(i, 3).Text
                dtAnnexureII.Rows.Add(drAnnexureII)
            End If
        Next
        UpdateDataSet(strSql, dtAnnexureII)
        dtPaymentSummary = New DataTable ' Payment Summary
        ' The payment summary repeats the pattern, with column 0 holding the amount paid.
        strSql = "Delete From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        RunSql(strSql)

        strSql = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & SqlText(txtAY.Text) & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lngCertificateID
        dtPaymentSummary = Connect.GetTable(strSql)

        For i = 0 To sprPaymentSummary_Sheet1.NonEmptyRowCount - 1
            If Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value) > 0 Then
                drPaymentSummary = dtPaymentSummary.NewRow
                drPaymentSummary("AssesseeNo") = Val(lblAssesseeNo.Text)
                drPaymentSummary("AY") = txtAY.Text
                drPaymentSummary("Quarter") = "Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1)
                drPaymentSummary("CertificateID") = lngCertificateID
                drPaymentSummary("AmountPaid") = Val(sprPaymentSummary_Sheet1.Cells(i, 0).Value)
                drPaymentSummary("NatureOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 1).Text
                drPaymentSummary("DateOfPayment") = sprPaymentSummary_Sheet1.Cells(i, 2).Text
                drPaymentSummary("SectionCode") = sprPaymentSummary_Sheet1.Cells(i, 3).Text
                dtPaymentSummary.Rows.Add(drPaymentSummary)
            End If
        Next
        UpdateDataSet(strSql, dtPaymentSummary)
        ' The saved list is reloaded only after a new certificate is created.
        If blnNew Then
            LoadSavedList()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm133_27D : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnGenerateCertificate_Click(sender As System.Object, e As System.EventArgs) Handles btnGenerateCertificate.Click
        ' Dashes in the FY text from the index form become underscores, so "2024-25" becomes
        ' "2024_25". This is stored before any branch runs.
        strTaxYear = frmAssesseeIndex.cboFY.Text.Replace("-", "_")
        ' Manual mode generates nothing. Clearing the form and the ID label makes the next save
        ' create a new certificate.
        If radManual.Checked Then
            ClearForm27D()
            lblCertificateID.Text = ""
            Exit Sub
        End If

        Me.Cursor = Cursors.WaitCursor

        ' A blank receipt number stops generation, and the cursor is restored before leaving.
        If txtReceiptNumber.Text = "" Then
            MsgBox("Receipt Number of original return not given. Mandatory to Quote the Receipt number in TDS Certificate." & vbCrLf &
                   "Please give the Receipt Number before generating the certificate ")
            Me.Cursor = Cursors.Default
            Exit Sub
        End If


        ' With neither option checked, nothing is generated and only the cursor is reset.
        If rad27EQ.Checked Then
            GenerateFrom27EQNew()
        ElseIf radCorporate.Checked Then
            GenerateFromCompotation()
        End If

        Me.Cursor = Cursors.Default

    End Sub

End Class
