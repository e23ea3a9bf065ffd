' Saves Form 26QB payment rows for the current assessee, financial year, month and
' transferee/transferor PAN pair, and resets the form's inputs. Saving replaces the stored rows
' rather than merging them: matching rows are deleted, the same filter is re-queried to get a
' table with the right columns, and each non-empty grid row is appended before the table goes back
' through Connect.UpdateDataSet. Every value placed in the SQL text passes through
' EscapeForm26QBSqlValue, which follows TaxPro_TDS.blnIsMySql, the same flag that picks the
' table-name quoting.
Imports System.Data.OleDb

Imports ICSharpCode.SharpZipLib
Imports ICSharpCode.SharpZipLib.Zip
Imports System.Data.SqlClient
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports FarPoint.Win.Spread

Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Doubles single quotes so the value stays inside a quoted literal, for example O'Neil becomes
  ''' O''Neil; MySQL also reads a backslash as an escape, so it is doubled there too.
  ''' </summary>
  Private Function EscapeForm26QBSqlValue(ByVal sValue As String) As String
    sValue = Replace(sValue, "'", "''")
    If TaxPro_TDS.blnIsMySql Then sValue = Replace(sValue, "\", "\\")
    Return sValue
  End Function

  Private Sub SaveForm26QBDetails()
    ' Any failure shows a message box and leaves the sub through L0 without rethrowing, so the
    ' caller cannot tell whether the save happened.
    On Error GoTo L1
    Dim sSql As String
    Dim dt As New DataTable
    Dim dr As DataRow
    Dim i As Integer
    Dim blnCopyReceipts As Boolean = False

    ' The table name contains a space, so it needs bracket quoting for the non-MySQL database and
    ' backticks for MySQL.
    If TaxPro_TDS.blnIsMySql = False Then
      sSql = "Delete From [Form 26QB Details] Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & _
       " And FY ='" & EscapeForm26QBSqlValue(lblFY.Text) & "' And ForMonth='" & EscapeForm26QBSqlValue(cboMonth.Text) & "' " & _
       " And TransfereePAN='" & EscapeForm26QBSqlValue(txtTransfereePAN.Text) & "' And TransferorPAN='" & EscapeForm26QBSqlValue(txtTransferorPAN.Text) & "'"
      Connect.RunSql(sSql)
      ' Run right after the delete with the same filter, this select returns no rows but carries
      ' the table's columns, so every row added below is new.
      sSql = "Select * From [Form 26QB Details] Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & _
             " And FY ='" & EscapeForm26QBSqlValue(lblFY.Text) & "' And ForMonth='" & EscapeForm26QBSqlValue(cboMonth.Text) & "' " & _
             " And TransfereePAN='" & EscapeForm26QBSqlValue(txtTransfereePAN.Text) & "' And TransferorPAN='" & EscapeForm26QBSqlValue(txtTransferorPAN.Text) & "'"
    Else
      sSql = "Delete From `Form 26QB Details` Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & _
       " And FY ='" & EscapeForm26QBSqlValue(lblFY.Text) & "' And ForMonth='" & EscapeForm26QBSqlValue(cboMonth.Text) & "' " & _
       " And TransfereePAN='" & EscapeForm26QBSqlValue(txtTransfereePAN.Text) & "' And TransferorPAN='" & EscapeForm26QBSqlValue(txtTransferorPAN.Text) & "'"
      Connect.RunSql(sSql)
      sSql = "Select * From `Form 26QB Details` Where AssesseeNo = " & TaxPro_TDS.lnAssesseeNo.ToString & _
             " And FY ='" & EscapeForm26QBSqlValue(lblFY.Text) & "' And ForMonth='" & EscapeForm26QBSqlValue(cboMonth.Text) & "'" & _
             " And TransfereePAN='" & EscapeForm26QBSqlValue(txtTransfereePAN.Text) & "' And TransferorPAN='" & EscapeForm26QBSqlValue(txtTransferorPAN.Text) & "'"
    End If
   
    dt = Connect.GetTable(sSql)

    ' NonEmptyRowCount limits the loop to rows up to the last row holding data; columns 0 to 4 are
    ' amount, payment date, rate, tax deducted and deduction date.
    For i = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
      dr = dt.NewRow
      dr("AssesseeNo") = TaxPro_TDS.lnAssesseeNo.ToString
      dr("FY") = lblFY.Text
      dr("ForMonth") = cboMonth.Text
      ' Val turns text that is not numeric into 0, and reads only the leading number from mixed
      ' text, so "12abc" stores 12.
      dr("AmtPaid") = Val(sprPaymentDetails_Sheet1.Cells(i, 0).Value)
      ' Dates are stored as the cell's display text, not parsed.
      dr("DateOfPayment") = sprPaymentDetails_Sheet1.Cells(i, 1).Text
      dr("Rate") = Val(sprPaymentDetails_Sheet1.Cells(i, 2).Value)
      dr("AmountOfTaxDeducted") = Val(sprPaymentDetails_Sheet1.Cells(i, 3).Value)
      dr("DateOfDeduction") = sprPaymentDetails_Sheet1.Cells(i, 4).Text
      dr("TransfereePAN") = txtTransfereePAN.Text
      dr("TransferorPAN") = txtTransferorPAN.Text
      dt.Rows.Add(dr)
    Next

    ' The same query text goes in with the filled table so the rows are written back to the table
    ' it selected from.
    Connect.UpdateDataSet(sSql, dt)

L0:
    Exit Sub
L1:
    MsgBox("Error at frmForm141 : SaveForm26QBDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume L0
  End Sub

  ''' <summary>
  ''' Resets every input for a new entry; PAN and agreement date boxes get underscore placeholder
  ''' patterns instead of empty text, and SelectedIndex -1 leaves each combo box with no selection.
  ''' </summary>
  Private Sub ClearForm()

        txtTransfereePAN.Text = "__________"
        txtTransferorPAN.Text = "__________"
        cboTransfereePANCategory.SelectedIndex = -1
        cboTransferorPANCategory.SelectedIndex = -1
        txtTransfereeFullName.Text = ""
        txtTransferorFullName.Text = ""

        txtTransfereePremises.Text = ""
        txtTransferorPremises.Text = ""
        txtTransfereeFlat.Text = ""
        txtTransferorFlat.Text = ""
        txtTransfereeRoad.Text = ""
        txtTransferorRoad.Text = ""
        txtTransfereeCity.Text = ""
        txtTransferorCity.Text = ""
        cboTransfereeState.SelectedIndex = -1
        cboTransferorState.SelectedIndex = -1
        txtTransfereePIN.Text = ""
        txtTransferorPIN.Text = ""
        txtTransfereeEmail.Text = ""
        txtTransferorEmail.Text = ""
        txtTransfereeMobileNo.Text = ""
        txtTransferorMobileNo.Text = ""
        cboTransferee.SelectedIndex = -1
        cboTransferor.SelectedIndex = -1

        cboPropertype.SelectedIndex = -1
        txtPropertyPremises.Text = ""
        txtPropertyFlat.Text = ""
        txtPropertyRoad.Text = ""
        txtPropertyCity.Text = ""
        cboPropertyState.SelectedIndex = -1
        txtPropertyPIN.Text = ""
        txtAgreementDate.Text = "__/__/____"
        txtTotalConsideration.Text = ""
        cboPayementType.SelectedIndex = -1

        ' The deposit date defaults to today as day/month/four-digit year instead of being
        ' blanked.
        txtDepositDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtTotalAmtPaid.Text = ""
        txtTDS.Text = ""
        txtInterest.Text = ""
        txtFee.Text = ""
        txtTotalPayment.Text = ""
        txtAmtInWords.Text = ""
        txtAckNo.Text = ""

    End Sub

End Class
