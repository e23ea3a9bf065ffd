' When a certificate is chosen in the list, the form reloads that certificate's Form 27D header
' fields and three spread grids from the database. Every query is keyed on the assessee number in
' lblAssesseeNo, the assessment year in txtAY, a quarter string built as "Quarter-" plus the last
' character of cboQuarter, and the certificate ID taken from the selected item. The header row
' fills the text boxes and masked dates first. The annexure I, annexure II and payment summary
' rows are then read through GetTable and written into their sheets. Any runtime error jumps to a
' single handler that shows a message box and leaves the method.
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Partial Public Class frmForm133_27D
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Repopulates the whole certificate view from stored data each time the selection changes, so
    ''' edits not yet saved are overwritten.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboCertificateList.SelectedIndexChanged
        On Error GoTo L1
        Dim Condition As String
        Dim rsTemp As DataTable, rsAnnexure As DataTable
        Dim lngCount As Long

        ' A cleared selection reports index -1, and there is no item to read.
        If cboCertificateList.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' Skips the case where the combo shows the type name of a bound row instead of a real
        ' certificate entry.
        If cboCertificateList.Text = "System.Data.DataRowView" Then Exit Sub

        If Not cboCertificateList.Text = "" Then

            ' Each item is indexed like a row, and its first column holds the certificate ID. It
            ' is kept in the label so that all four queries below use the same ID.
            lblCertificateID.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString

            ' For a quarter text ending in "3" the filter becomes Quarter = 'Quarter-3'. The
            ' assessee number and certificate ID go in unquoted, so they must be numeric text.
            Condition = "Select * From TDS_Form27D Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                        "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text
            rsTemp = GetTable(Condition)

            ' With no matching header row, the header controls keep whatever they showed before.
            If rsTemp.Rows.Count > 0 Then
                ' A database null becomes an empty string; any other value is shown as stored.
                txtAutoNumber.Text = IIf(IsDBNull(rsTemp.Rows(0)("AutoCertificateNumber")) = True, "", rsTemp.Rows(0)("AutoCertificateNumber"))
                txtCertificateNo.Text = IIf(IsDBNull(rsTemp.Rows(0)("CertificateNumber")) = True, "", rsTemp.Rows(0)("CertificateNumber"))
                cboCertificateStatus.Text = IIf(IsDBNull(rsTemp.Rows(0)("CertificateStatus")) = True, "", rsTemp.Rows(0)("CertificateStatus"))
                txtDeducteeName.Text = IIf(IsDBNull(rsTemp.Rows(0)("DeducteeName")) = True, "", rsTemp.Rows(0)("DeducteeName"))
                txtDeducteeAddress.Text = IIf(IsDBNull(rsTemp.Rows(0)("DeducteeAddress")) = True, "", rsTemp.Rows(0)("DeducteeAddress"))
                txtDeducteePAN.Text = IIf(IsDBNull(rsTemp.Rows(0)("DeducteePAN")) = True, "", rsTemp.Rows(0)("DeducteePAN"))
                ' A null date becomes the mask placeholder text, so the masked box appears blank
                ' rather than holding stale text.
                mskPeriodFrom.Text = IIf(IsDBNull(rsTemp.Rows(0)("PeriodFrom")) = True, "__-__-____", rsTemp.Rows(0)("PeriodFrom"))
                mskPeriodTo.Text = IIf(IsDBNull(rsTemp.Rows(0)("PeriodTo")) = True, "__-__-____", rsTemp.Rows(0)("PeriodTo"))
                txtReceiptNumber.Text = IIf(IsDBNull(rsTemp.Rows(0)("ReceiptNumber")) = True, "", rsTemp.Rows(0)("ReceiptNumber"))

                txtTotalTaxDeducted.Text = IIf(IsDBNull(rsTemp.Rows(0)("TotalTaxDeducted")) = True, "", rsTemp.Rows(0)("TotalTaxDeducted"))
                txtTotalTaxDeposited.Text = IIf(IsDBNull(rsTemp.Rows(0)("TotalTaxDeposited")) = True, "", rsTemp.Rows(0)("TotalTaxDeposited"))

                txtPlace.Text = IIf(IsDBNull(rsTemp.Rows(0)("FormPlace")) = True, "", rsTemp.Rows(0)("FormPlace"))
                mskDate.Text = IIf(IsDBNull(rsTemp.Rows(0)("FormDate")) = True, "__-__-____", rsTemp.Rows(0)("FormDate"))

                ' Branch is only assigned when it is non-empty, so a blank stored branch leaves
                ' the combo's current choice unchanged.
                If IIf(IsDBNull(rsTemp.Rows(0)("Branch")) = True, "", rsTemp.Rows(0)("Branch")) <> "" Then
                    cboBranch.Text = IIf(IsDBNull(rsTemp.Rows(0)("Branch")) = True, "", rsTemp.Rows(0)("Branch"))
                End If
            End If

            ' Setting the count to 0 and then 10 discards the previous certificate's rows and
            ' leaves ten empty rows as a minimum.
            sprAnnexureI_Sheet1.RowCount = 0
            sprAnnexureI_Sheet1.RowCount = 10
            ' Deposit dates are stored as day/month/year text. Each engine gets its own date
            ' conversion so the rows sort chronologically rather than as strings.
            If blnIsMySql = False Then
                Condition = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                                "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS Not NULL Order By Convert(smalldatetime,DateOfDeposit,103)"
            Else
                Condition = "Select * From TDS_Form27D_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                                "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS Not NULL Order By str_to_date(DateOfDeposit,'%d/%m/%YYYY')"
            End If
            rsAnnexure = GetTable(Condition)
            lngCount = 0
            For i As Long = 0 To rsAnnexure.Rows.Count - 1

                ' The sheet grows whenever the next row would be its last one, so one blank row
                ' always follows the data. With 10 rows, records 0 to 8 fit; at lngCount 9 the
                ' test 9 < 9 fails, the sheet grows to 11, and row 10 stays empty.
                If Not lngCount < sprAnnexureI_Sheet1.RowCount - 1 Then
                    sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
                End If

                ' Val turns the stored amount, or 0 for null, into a number for the amount column.
                ' The other columns are written as text.
                sprAnnexureI_Sheet1.Cells(lngCount, 0).Value = Val(IIf(IsDBNull(rsAnnexure.Rows(i)("TotalTaxDeposited")) = True, 0, rsAnnexure.Rows(i)("TotalTaxDeposited")))
                sprAnnexureI_Sheet1.Cells(lngCount, 1).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("ReceiptNoOf24G")) = True, "", rsAnnexure.Rows(i)("ReceiptNoOf24G"))
                sprAnnexureI_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("DDOSequenceNo")) = True, "", rsAnnexure.Rows(i)("DDOSequenceNo"))
                sprAnnexureI_Sheet1.Cells(lngCount, 3).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("DateOfDeposit")) = True, "", rsAnnexure.Rows(i)("DateOfDeposit"))

                lngCount = lngCount + 1
            Next

            sprAnnexureII_Sheet1.RowCount = 0
            sprAnnexureII_Sheet1.RowCount = 10
            ' This query has no ORDER BY and is the same for both engines, so annexure II rows
            ' appear in whatever order the database returns them.
            Condition = "Select * From TDS_Form27D_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                                    "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS NOT NULL"
            rsAnnexure = GetTable(Condition)

            lngCount = 0
            For i As Long = 0 To rsAnnexure.Rows.Count - 1
                ' Uses the same growth rule as annexure I, keeping one trailing blank row.
                If Not lngCount < sprAnnexureII_Sheet1.RowCount - 1 Then
                    sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
                End If

                sprAnnexureII_Sheet1.Cells(lngCount, 0).Value = Val(IIf(IsDBNull(rsAnnexure.Rows(i)("TotalTaxDeposited")) = True, 0, rsAnnexure.Rows(i)("TotalTaxDeposited")))
                sprAnnexureII_Sheet1.Cells(lngCount, 1).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("BankBranchCode")) = True, "", rsAnnexure.Rows(i)("BankBranchCode"))
                sprAnnexureII_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("DateOfDeposit")) = True, "", rsAnnexure.Rows(i)("DateOfDeposit"))
                sprAnnexureII_Sheet1.Cells(lngCount, 3).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("ChallanSerialNo")) = True, "", rsAnnexure.Rows(i)("ChallanSerialNo"))

                lngCount = lngCount + 1
            Next

            ' The payment summary follows the same reset, query and fill pattern, ordered by
            ' payment date.
            sprPaymentSummary_Sheet1.RowCount = 0
            sprPaymentSummary_Sheet1.RowCount = 10
            If blnIsMySql = False Then
                Condition = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                                   "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text & " And DateOfPayment IS Not NULL Order By  Convert(smalldatetime,DateOfPayment,103)"
            Else
                Condition = "Select * From TDS_Form27D_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text.Replace("'", "''") & "' And Quarter = '" &
                     "Quarter-" & Strings.Right(cboQuarter.Text, 1).Replace("'", "''") & "' And CertificateID =" & lblCertificateID.Text & " And DateOfPayment IS Not NULL Order By str_to_date(DateOfPayment,'%d/%m/%YYYY')"
            End If
            rsAnnexure = GetTable(Condition)
            lngCount = 0
            For i As Long = 0 To rsAnnexure.Rows.Count - 1
                If Not lngCount < sprPaymentSummary_Sheet1.RowCount - 1 Then
                    sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
                End If

                ' AmountPaid goes to column 0 as a number, with null read as 0.
                sprPaymentSummary_Sheet1.Cells(lngCount, 0).Value = Val(IIf(IsDBNull(rsAnnexure.Rows(i)("AmountPaid")) = True, 0, rsAnnexure.Rows(i)("AmountPaid")))
                sprPaymentSummary_Sheet1.Cells(lngCount, 1).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("NatureOfPayment")) = True, "", rsAnnexure.Rows(i)("NatureOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lngCount, 2).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("DateOfPayment")) = True, "", rsAnnexure.Rows(i)("DateOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lngCount, 3).Text = IIf(IsDBNull(rsAnnexure.Rows(i)("SectionCode")) = True, "", rsAnnexure.Rows(i)("SectionCode"))
                lngCount = lngCount + 1
            Next

        End If
' Shared exit point for normal completion and for the error handler.
L0:
        Exit Sub
L1:
        ' Reports the error text and returns. Grids filled before the failure keep their partial
        ' contents.
        MsgBox("Error at frmForm133_27D  : cboCertificateList_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
