' Loads one saved certificate into this form when the user picks it from the certificate list,
' reading from SQL Server or MySQL according to blnIsMySql. It first fills the header controls
' from TDS_Form16A. It then refills three spreadsheet grids, Annexure I, Annexure II and the
' payment summary, from their tables. Every query filters on the same four keys: assessee number,
' assessment year, the quarter taken from cboQuarter, and the certificate id that this handler
' writes into lblCertificateID before building any SQL. Each reader is closed before the next
' query opens, and the error path closes whichever reader is still open.
Imports System.Data.SqlClient
Imports FarPoint.Excel
Imports FarPoint
Imports MySql.Data.MySqlClient
Imports MySqlX.XDevAPI

Partial Public Class frmForm131_16A
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Runs on every selection change, including changes made while the list is being bound. The
    ''' guards below therefore return quietly until a real row with a usable id is selected.
    ''' </summary>
    Private Sub cboCertificateList_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles cboCertificateList.SelectedIndexChanged

        ''****** 16A and 24 Q are same as of now , there is no Annexure-III

        On Error GoTo ErrHandler
        ' An index of -1 means nothing is selected, for example after the list is cleared, so
        ' there is no row to read an id from.
        If cboCertificateList.SelectedIndex = -1 Then
            Exit Sub
        End If

        ' When the combo holds DataRowView items and its display member is not yet in effect, the
        ' shown text is the type name. Stopping here avoids loading with a half-bound row.
        If cboCertificateList.Text = "System.Data.DataRowView" Then
            Exit Sub
        End If

        If cboCertificateList.Text <> "" Then
            ' Takes column 0 of the selected item's row as the certificate id. The queries place
            ' it without quotes, so it must be numeric text for the SQL to parse.
            lblCertificateID.Text = cboCertificateList.Items(cboCertificateList.SelectedIndex)(0).ToString
        Else
            Exit Sub
        End If

        ' Both readers start as Nothing. The error handler relies on this, because a failure can
        ' happen before either one is opened.
        Dim rsTmp As SqlDataReader
        Dim rsTmpMysql As MySqlDataReader
        Dim strSQLTmp As String
        Dim lCounter As Long

        ''**************** Form 16A Main
        strSQLTmp = "Select * From TDS_Form16A Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text
        ' Called before either branch opens a reader, so both engines pass through the same
        ' connection check.
        DataGateway.CheckDatabaseConnection()
        ' The SQL Server and MySQL branches set the same controls from the same columns. Only the
        ' reader type differs, so a change to one branch must be copied to the other.
        If blnIsMySql = False Then
            rsTmp = GetReader(strSQLTmp)
            ' Only the first matching row is used. If no row matches, the header controls keep
            ' whatever the previous certificate left in them, because nothing here clears them.
            If rsTmp.Read() Then
                ' IIf evaluates both arms and returns Object, so a DBNull is swapped for an empty
                ' string before it reaches Text. Numeric columns become their string form.
                txtAutoNumber.Text = IIf(IsDBNull(rsTmp.Item("AutoCertificateNumber")) = True, "", rsTmp.Item("AutoCertificateNumber"))
                txtCertificateNo.Text = IIf(IsDBNull(rsTmp.Item("CertificateNumber")) = True, "", rsTmp.Item("CertificateNumber"))
                cboCertificateStatus.Text = IIf(IsDBNull(rsTmp.Item("CertificateStatus")) = True, "", rsTmp.Item("CertificateStatus"))
                txtDeducteeName.Text = IIf(IsDBNull(rsTmp.Item("DeducteeName")) = True, "", rsTmp.Item("DeducteeName"))
                txtDeducteeAddress.Text = IIf(IsDBNull(rsTmp.Item("DeducteeAddress")) = True, "", rsTmp.Item("DeducteeAddress"))
                txtDeducteePAN.Text = IIf(IsDBNull(rsTmp.Item("DeducteePAN")) = True, "", rsTmp.Item("DeducteePAN"))
                ' A null date becomes the mask's own placeholder pattern, so the masked box shows
                ' as empty instead of holding a partial value.
                mskPeriodFrom.Text = IIf(IsDBNull(rsTmp.Item("PeriodFrom")) = True, "__-__-____", rsTmp.Item("PeriodFrom"))
                mskPeriodTo.Text = IIf(IsDBNull(rsTmp.Item("PeriodTo")) = True, "__-__-____", rsTmp.Item("PeriodTo"))
                txtReceiptNumber.Text = IIf(IsDBNull(rsTmp.Item("ReceiptNumber")) = True, "", rsTmp.Item("ReceiptNumber"))
                txtTotalTaxDeducted.Text = IIf(IsDBNull(rsTmp.Item("TotalTaxDeducted")) = True, "", rsTmp.Item("TotalTaxDeducted"))
                txtTotalTaxDeposited.Text = IIf(IsDBNull(rsTmp.Item("TotalTaxDeposited")) = True, "", rsTmp.Item("TotalTaxDeposited"))
                txtPlace.Text = IIf(IsDBNull(rsTmp.Item("FormPlace")) = True, "", rsTmp.Item("FormPlace"))
                mskDate.Text = IIf(IsDBNull(rsTmp.Item("FormDate")) = True, "__-__-____", rsTmp.Item("FormDate"))

                ' The branch combo changes only when the stored branch is non-empty. A null or
                ' blank branch leaves the user's current branch selection as it was.
                If IIf(IsDBNull(rsTmp.Item("Branch")) = True, "", rsTmp.Item("Branch")) <> "" Then
                    cboBranch.Text = IIf(IsDBNull(rsTmp.Item("Branch")) = True, "", rsTmp.Item("Branch"))
                End If
            End If
            rsTmp.Close()
        Else
            rsTmpMysql = GetReaderMysql(strSQLTmp)
            If rsTmpMysql.Read() Then
                txtAutoNumber.Text = IIf(IsDBNull(rsTmpMysql.Item("AutoCertificateNumber")) = True, "", rsTmpMysql.Item("AutoCertificateNumber"))
                txtCertificateNo.Text = IIf(IsDBNull(rsTmpMysql.Item("CertificateNumber")) = True, "", rsTmpMysql.Item("CertificateNumber"))
                cboCertificateStatus.Text = IIf(IsDBNull(rsTmpMysql.Item("CertificateStatus")) = True, "", rsTmpMysql.Item("CertificateStatus"))
                txtDeducteeName.Text = IIf(IsDBNull(rsTmpMysql.Item("DeducteeName")) = True, "", rsTmpMysql.Item("DeducteeName"))
                txtDeducteeAddress.Text = IIf(IsDBNull(rsTmpMysql.Item("DeducteeAddress")) = True, "", rsTmpMysql.Item("DeducteeAddress"))
                txtDeducteePAN.Text = IIf(IsDBNull(rsTmpMysql.Item("DeducteePAN")) = True, "", rsTmpMysql.Item("DeducteePAN"))
                mskPeriodFrom.Text = IIf(IsDBNull(rsTmpMysql.Item("PeriodFrom")) = True, "__-__-____", rsTmpMysql.Item("PeriodFrom"))
                mskPeriodTo.Text = IIf(IsDBNull(rsTmpMysql.Item("PeriodTo")) = True, "__-__-____", rsTmpMysql.Item("PeriodTo"))
                txtReceiptNumber.Text = IIf(IsDBNull(rsTmpMysql.Item("ReceiptNumber")) = True, "", rsTmpMysql.Item("ReceiptNumber"))
                txtTotalTaxDeducted.Text = IIf(IsDBNull(rsTmpMysql.Item("TotalTaxDeducted")) = True, "", rsTmpMysql.Item("TotalTaxDeducted"))
                txtTotalTaxDeposited.Text = IIf(IsDBNull(rsTmpMysql.Item("TotalTaxDeposited")) = True, "", rsTmpMysql.Item("TotalTaxDeposited"))
                txtPlace.Text = IIf(IsDBNull(rsTmpMysql.Item("FormPlace")) = True, "", rsTmpMysql.Item("FormPlace"))
                mskDate.Text = IIf(IsDBNull(rsTmpMysql.Item("FormDate")) = True, "__-__-____", rsTmpMysql.Item("FormDate"))

                If IIf(IsDBNull(rsTmpMysql.Item("Branch")) = True, "", rsTmpMysql.Item("Branch")) <> "" Then
                    cboBranch.Text = IIf(IsDBNull(rsTmpMysql.Item("Branch")) = True, "", rsTmpMysql.Item("Branch"))
                End If
            End If
            rsTmpMysql.Close()
        End If

        ''*************** Form 16A Ann-I
        sprAnnexureI_Sheet1.RowCount = 0
        ' Setting the count to 0 first throws away every row from the previous certificate. Ten
        ' blank rows are then rebuilt, so stale cells never survive a reload.
        sprAnnexureI_Sheet1.RowCount = 10

        If blnIsMySql = False Then
            ' Rows with a null deposit date are left out. Style 103 reads the stored text as
            ' day/month/year, so rows sort by real date. For example, 05/02/2023 comes before
            ' 20/01/2024, though a plain text sort would put 05/02 first only by chance.
            strSQLTmp = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS Not NULL Order By Convert(smalldatetime,DateOfDeposit,103)"
            rsTmp = GetReader(strSQLTmp)
            lCounter = 0
            Do While rsTmp.Read()
                ' Grows the grid once the counter reaches the last row, so a blank row always
                ' remains below the data. With 10 rows, writing the tenth record (counter 9) first
                ' raises the count to 11, leaving row 10 empty.
                If lCounter >= sprAnnexureI_Sheet1.RowCount - 1 Then
                    sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
                End If
                ' Column 0 is stored as a number through Value, while the other columns are stored
                ' as Text. Val turns null into 0 and reads only the leading numeric part of any
                ' text.
                sprAnnexureI_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmp.Item("TotalTaxDeposited")) = True, 0, rsTmp.Item("TotalTaxDeposited")))
                sprAnnexureI_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmp.Item("ReceiptNoOf24G")) = True, "", rsTmp.Item("ReceiptNoOf24G"))
                sprAnnexureI_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmp.Item("DDOSequenceNo")) = True, "", rsTmp.Item("DDOSequenceNo"))
                sprAnnexureI_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmp.Item("DateOfDeposit")) = True, "", rsTmp.Item("DateOfDeposit"))
                lCounter = lCounter + 1
            Loop
            rsTmp.Close()
        Else
            ' Same query as the SQL Server branch, with str_to_date using the '%d/%m/%Y' pattern
            ' in place of style 103, so MySQL produces the same chronological order.
            strSQLTmp = "Select * From TDS_Form16A_AnnexureI Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS Not NULL Order By str_to_date(DateOfDeposit,'%d/%m/%Y')"
            rsTmpMysql = GetReaderMysql(strSQLTmp)
            lCounter = 0
            Do While rsTmpMysql.Read()
                If lCounter >= sprAnnexureI_Sheet1.RowCount - 1 Then
                    sprAnnexureI_Sheet1.RowCount = sprAnnexureI_Sheet1.RowCount + 1
                End If
                ' Mirrors the SQL Server loop cell for cell, including the one-spare-row growth
                ' rule above.
                sprAnnexureI_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmpMysql.Item("TotalTaxDeposited")) = True, 0, rsTmpMysql.Item("TotalTaxDeposited")))
                sprAnnexureI_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmpMysql.Item("ReceiptNoOf24G")) = True, "", rsTmpMysql.Item("ReceiptNoOf24G"))
                sprAnnexureI_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmpMysql.Item("DDOSequenceNo")) = True, "", rsTmpMysql.Item("DDOSequenceNo"))
                sprAnnexureI_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmpMysql.Item("DateOfDeposit")) = True, "", rsTmpMysql.Item("DateOfDeposit"))
                lCounter = lCounter + 1
            Loop
            rsTmpMysql.Close()
        End If

        ''*************** Form 16A Ann-II
        sprAnnexureII_Sheet1.RowCount = 0
        ' Cleared and reset to ten rows for the same reason as Annexure I.
        sprAnnexureII_Sheet1.RowCount = 10
        ' This query has no Order By, so both engines share one string. Annexure II rows appear in
        ' whatever order the database returns them.
        strSQLTmp = "Select * From TDS_Form16A_AnnexureII Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text & " And DateOfDeposit IS NOT NULL"

        If blnIsMySql = False Then
            rsTmp = GetReader(strSQLTmp)
            lCounter = 0
            Do While rsTmp.Read()
                If lCounter >= sprAnnexureII_Sheet1.RowCount - 1 Then
                    sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
                End If
                ' Column order here differs from Annexure I: amount, bank branch code, deposit
                ' date, then challan serial number.
                sprAnnexureII_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmp.Item("TotalTaxDeposited")) = True, 0, rsTmp.Item("TotalTaxDeposited")))
                sprAnnexureII_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmp.Item("BankBranchCode")) = True, "", rsTmp.Item("BankBranchCode"))
                sprAnnexureII_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmp.Item("DateOfDeposit")) = True, "", rsTmp.Item("DateOfDeposit"))
                sprAnnexureII_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmp.Item("ChallanSerialNo")) = True, "", rsTmp.Item("ChallanSerialNo"))
                lCounter = lCounter + 1
            Loop
            rsTmp.Close()
        Else
            rsTmpMysql = GetReaderMysql(strSQLTmp)
            lCounter = 0
            Do While rsTmpMysql.Read()
                If lCounter >= sprAnnexureII_Sheet1.RowCount - 1 Then
                    sprAnnexureII_Sheet1.RowCount = sprAnnexureII_Sheet1.RowCount + 1
                End If
                sprAnnexureII_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmpMysql.Item("TotalTaxDeposited")) = True, 0, rsTmpMysql.Item("TotalTaxDeposited")))
                sprAnnexureII_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmpMysql.Item("BankBranchCode")) = True, "", rsTmpMysql.Item("BankBranchCode"))
                sprAnnexureII_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmpMysql.Item("DateOfDeposit")) = True, "", rsTmpMysql.Item("DateOfDeposit"))
                sprAnnexureII_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmpMysql.Item("ChallanSerialNo")) = True, "", rsTmpMysql.Item("ChallanSerialNo"))
                lCounter = lCounter + 1
            Loop
            rsTmpMysql.Close()
        End If

        ''*************** Form 16A - Paymnent Summary
        sprPaymentSummary_Sheet1.RowCount = 0
        ' Same reset as the two annexure grids, so a certificate with no payments shows ten empty
        ' rows.
        sprPaymentSummary_Sheet1.RowCount = 10
        If blnIsMySql = False Then
            ' Payments with a null payment date are skipped, and the rest are ordered by the
            ' day/month/year date, as in Annexure I.
            strSQLTmp = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text & " And DateOfPayment IS Not NULL Order By Convert(smalldatetime,DateOfPayment,103)"
            rsTmp = GetReader(strSQLTmp)
            lCounter = 0
            Do While rsTmp.Read()
                If lCounter >= sprPaymentSummary_Sheet1.RowCount - 1 Then
                    sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
                End If
                ' Amount paid is stored as a number in column 0. Nature of payment, date and
                ' section code follow as text.
                sprPaymentSummary_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmp.Item("AmountPaid")) = True, 0, rsTmp.Item("AmountPaid")))
                sprPaymentSummary_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmp.Item("NatureOfPayment")) = True, "", rsTmp.Item("NatureOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmp.Item("DateOfPayment")) = True, "", rsTmp.Item("DateOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmp.Item("SectionCode")) = True, "", rsTmp.Item("SectionCode"))
                lCounter = lCounter + 1
            Loop
            rsTmp.Close()
        Else
            ' The MySQL form of the payment query, using the same str_to_date pattern for
            ' ordering.
            strSQLTmp = "Select * From TDS_Form16A_PaymentSummary Where AssesseeNo =" & lblAssesseeNo.Text & " And AY ='" & txtAY.Text & "' And Quarter = 'Quarter-" & Microsoft.VisualBasic.Right(cboQuarter.Text, 1) & "' And CertificateID =" & lblCertificateID.Text & " And DateOfPayment IS Not NULL Order By str_to_date(DateOfPayment,'%d/%m/%Y')"
            rsTmpMysql = GetReaderMysql(strSQLTmp)
            lCounter = 0
            Do While rsTmpMysql.Read()
                If lCounter >= sprPaymentSummary_Sheet1.RowCount - 1 Then
                    sprPaymentSummary_Sheet1.RowCount = sprPaymentSummary_Sheet1.RowCount + 1
                End If
                sprPaymentSummary_Sheet1.Cells(lCounter, 0).Value = Val(IIf(IsDBNull(rsTmpMysql.Item("AmountPaid")) = True, 0, rsTmpMysql.Item("AmountPaid")))
                sprPaymentSummary_Sheet1.Cells(lCounter, 1).Text = IIf(IsDBNull(rsTmpMysql.Item("NatureOfPayment")) = True, "", rsTmpMysql.Item("NatureOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lCounter, 2).Text = IIf(IsDBNull(rsTmpMysql.Item("DateOfPayment")) = True, "", rsTmpMysql.Item("DateOfPayment"))
                sprPaymentSummary_Sheet1.Cells(lCounter, 3).Text = IIf(IsDBNull(rsTmpMysql.Item("SectionCode")) = True, "", rsTmpMysql.Item("SectionCode"))
                lCounter = lCounter + 1
            Loop
            rsTmpMysql.Close()
        End If

' The normal path also ends here, so ErrHandler runs only through On Error.
ExitHandler:
        Exit Sub
ErrHandler:
        ' Each check guards against a reader that was never opened or was already closed. That way
        ' the cleanup itself cannot raise a second error.
        If rsTmp IsNot Nothing AndAlso Not rsTmp.IsClosed Then rsTmp.Close()
        If rsTmpMysql IsNot Nothing AndAlso Not rsTmpMysql.IsClosed Then rsTmpMysql.Close()
        ' The message names this form and handler along with the error text. Controls filled
        ' before the failure keep their new values.
        MsgBox("Error at frmForm131_16A  : cboCertificateList_SelectedIndexChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state and leaves through the single exit label.
        Resume ExitHandler

    End Sub

End Class
