' Keeps the salary TDS form's transaction grid, challan grid and single-entry sheet in step with
' each other, and starts challan downloads. Clicking or moving the selection in sprTransDetails
' reads the record ID from column 0. A positive ID goes to ShowTransaction, which reads that
' record from SQL Server or MySQL, depending on blnIsMySql, into sprEntry. Otherwise
' ClearTransaction resets sprEntry for a new entry. Totals are held as text in the total boxes and
' rebuilt with Val, across all rows or only the rows that pass the grid filter. A challan row's
' column 10 is kept equal to the sum of its columns 4 to 9.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports System.Resources
Imports TPITTDSTools
Imports System.IO
Imports MySql.Data.MySqlClient
Imports TaxProUpdate
Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the three totals from scratch and recolours every non-empty transaction row as it
    ''' goes. Amount paid comes from column 9 and TDS from column 14. Each total starts blank, and
    ''' Val("") is 0, so the first addition works: column 9 values 1000 and 2500 leave "3500" in
    ''' txtAmtPaidTotal.
    ''' </summary>
    Private Sub CalculateTDSAndChallanTotal()
        Dim intCnt As Integer

        txtAmtPaidTotal.Text = ""
        txtTDSTotal.Text = ""
        txtChallanTotal.Text = ""

        For intCnt = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            Dim txtCellValue As String = sprTransDetails_Sheet1.Cells(intCnt, 18).Text
            ' Rows whose column 18 is blank or "0" are white; any other value turns the whole row
            ' pale green.
            If txtCellValue = "0" Or txtCellValue = "" Then
                sprTransDetails_Sheet1.Rows(intCnt).BackColor = Color.White
            Else
                sprTransDetails_Sheet1.Rows(intCnt).BackColor = Color.PaleGreen
            End If

            Dim strMatched As String = sprTransDetails_Sheet1.Cells(intCnt, 5).Text
            ' The match flag in column 5 colours only the column 4 cell, using the same colours as
            ' the match legend labels. Any flag other than "N", "Y" or blank leaves that cell's
            ' colour as it was.
            Select Case strMatched
                Case "N"
                    sprTransDetails_Sheet1.Cells(intCnt, 4).BackColor = lblPartialMAtch.BackColor
                Case "Y"
                    sprTransDetails_Sheet1.Cells(intCnt, 4).BackColor = lblMatch.BackColor
                Case ""
                    sprTransDetails_Sheet1.Cells(intCnt, 4).BackColor = Color.Transparent
            End Select

            txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intCnt, 9).Value)
            txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(intCnt, 14).Value)
        Next

        ' With no challan chosen, a blank entry, "All", or the second combo entry, every challan
        ' row's column 10 is summed. Otherwise the combo index minus 2 picks one sheet row, so
        ' SelectedIndex 3 reads challan row 1. This means the first two combo entries have no
        ' matching sheet row.
        If cboChallanID.SelectedIndex = -1 Or cboChallanID.Text = "" Or cboChallanID.Text = "All" Or cboChallanID.SelectedIndex = 1 Then
            For intCnt = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
                txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(intCnt, 10).Value)
            Next
        Else
            txtChallanTotal.Text = Val(txtChallanTotal.Text) + Val(sprChallan_Sheet1.Cells(cboChallanID.SelectedIndex - 2, 10).Value)
        End If
    End Sub

    ''' <summary>
    ''' Only works when the grid has rows. The ID in column 0 is compared late-bound, so a blank
    ''' cell counts as 0 and clears the entry sheet.
    ''' </summary>
    Private Sub sprTransDetails_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprTransDetails.CellClick
        If sprTransDetails_Sheet1.NonEmptyRowCount > 0 Then
            If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
                blnShowTransaction = True
                ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
                blnShowTransaction = False
            Else
                ClearTransaction()
            End If
        Else
            ClearTransaction()
        End If
    End Sub
    ''' <summary>
    ''' Same as the click handler, except there is no check for an empty grid before the active
    ''' row's column 0 is read.
    ''' </summary>
    Private Sub sprTransDetails_SelectionChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SelectionChangedEventArgs) Handles sprTransDetails.SelectionChanged
        If sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value > 0 Then
            blnShowTransaction = True
            ShowTransaction(Val(sprTransDetails_Sheet1.Cells(sprTransDetails_Sheet1.ActiveRowIndex, 0).Value))
            blnShowTransaction = False
        Else
            ClearTransaction()
        End If
    End Sub
    ''' <summary>
    ''' After a column filter is applied, the amount and TDS totals are recomputed over only the
    ''' rows the filter lets through. The challan total and row colours are left unchanged. If
    ''' GetIntersectedFilteredInRows returns Nothing, the full recompute runs instead.
    ''' </summary>
    Private Sub sprTransDetails_AutoFilteredColumn(sender As Object, e As AutoFilteredColumnEventArgs) Handles sprTransDetails.AutoFilteredColumn

        ' Both casts expect the sheet's row filter to be a HideRowFilter; any other filter type
        ' makes CType throw InvalidCastException.
        Dim rowFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        Dim visRows As Integer() = CType(rowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()
        If visRows Is Nothing Then
            CalculateTDSAndChallanTotal()
        Else
            Dim intCnt As Integer
            txtAmtPaidTotal.Text = ""
            txtTDSTotal.Text = ""
            For intCnt = 0 To visRows.Length - 1
                txtAmtPaidTotal.Text = Val(txtAmtPaidTotal.Text) + Val(sprTransDetails_Sheet1.Cells(visRows(intCnt), 9).Value)
                txtTDSTotal.Text = Val(txtTDSTotal.Text) + Val(sprTransDetails_Sheet1.Cells(visRows(intCnt), 14).Value)
            Next
        End If

    End Sub

    ''' <summary>
    ''' Keeps column 10 as the row total of columns 4 to 9. For example, 1000, 100 and 40 with the
    ''' rest blank gives 1140. Writing column 10 raises this event again, but column 10 is outside
    ''' the watched range, so it does not loop.
    ''' </summary>
    Private Sub sprChallan_Sheet1_CellChanged(sender As Object, e As SheetViewEventArgs) Handles sprChallan_Sheet1.CellChanged
        ' A row or column of -1 means the change is not tied to a single cell, and it is ignored.
        If e.Column = -1 Or e.Row = -1 Then
            Exit Sub
        End If
        ' Totals are not recomputed while lblAssesseeNo does not hold a number.
        If IsNumeric(lblAssesseeNo.Text) = False Then Exit Sub
        If e.Column = 4 Or e.Column = 5 Or e.Column = 6 Or e.Column = 7 Or e.Column = 8 Or e.Column = 9 Then
            Dim dblTotal As Double = Val(sprChallan_Sheet1.Cells(e.Row, 4).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 5).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 6).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 7).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 8).Value) + Val(sprChallan_Sheet1.Cells(e.Row, 9).Value)
            sprChallan_Sheet1.Cells(e.Row, 10).Value = dblTotal
        End If
    End Sub
    ''' <summary>
    ''' Moving forward past the edge of the challan sheet adds one row, so the user can keep typing
    ''' new challans.
    ''' </summary>
    Private Sub sprChallan_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        If e.AdvanceNext Then
            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
        End If
    End Sub
    ''' <summary>
    ''' Resets sprEntry for a new entry. Payment and deduction dates that are already filled are
    ''' kept; blank ones get today's date as dd/MM/yyyy. The TDSSection cell (4,1) and cell (6,3)
    ''' are not touched.
    ''' </summary>
    Private Sub ClearTransaction()
        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then sprEntry_Sheet1.Cells(0, 1).Text = DateTime.Today.ToString("dd/MM/yyyy")

        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then sprEntry_Sheet1.Cells(1, 1).Text = DateTime.Today.ToString("dd/MM/yyyy")
        sprEntry_Sheet1.Cells(2, 1).Text = ""
        sprEntry_Sheet1.Cells(3, 1).Text = ""
        sprEntry_Sheet1.Cells(5, 1).Text = ""

        ' The surcharge flag goes back to "No" and the tax amount cells to "0", rather than blank.
        sprEntry_Sheet1.Cells(0, 3).Text = "No"
        sprEntry_Sheet1.Cells(1, 3).Text = ""
        sprEntry_Sheet1.Cells(2, 3).Text = "0"
        sprEntry_Sheet1.Cells(3, 3).Text = "0"
        sprEntry_Sheet1.Cells(4, 3).Text = "0"

        sprEntry_Sheet1.Cells(0, 5).Text = ""
        sprEntry_Sheet1.Cells(1, 5).Text = ""
        sprEntry_Sheet1.Cells(2, 5).Text = ""
        sprEntry_Sheet1.Cells(3, 5).Text = ""

        ' The branch defaults to the branch chosen in cboBranch, unless that is "All".
        If cboBranch.Text = "All" Then
            sprEntry_Sheet1.Cells(4, 5).Text = ""
        Else
            sprEntry_Sheet1.Cells(4, 5).Text = cboBranch.Text
        End If

        sprEntry_Sheet1.Cells(5, 5).Text = ""
        ' Column 7 holds the record ID and link fields, which ShowTransaction fills. Blanking
        ' (0,7) leaves the sheet with no record ID.
        sprEntry_Sheet1.Cells(0, 7).Text = ""
        sprEntry_Sheet1.Cells(1, 7).Text = ""
        sprEntry_Sheet1.Cells(2, 7).Text = ""
        sprEntry_Sheet1.Cells(3, 7).Text = ""
        sprEntry_Sheet1.Cells(4, 7).Text = ""
        sprEntry_Sheet1.Cells(5, 7).Text = ""

    End Sub
    ''' <summary>
    ''' When TaxProToolEnabled is 1, the download needs both the TAN and the efiling password on
    ''' frmAssesseeIndex and goes through DownloadCISFileV2. Otherwise the cbobrowser choice
    ''' decides: "IncomeTaxPortal" logs in through clsITD, and any other non-blank text uses the
    ''' Chrome download.
    ''' </summary>
    Private Sub btnDownloadChallan_Click(sender As Object, e As EventArgs) Handles btnDownloadChallan.Click

        If TaxProToolEnabled = 1 Then
            If frmAssesseeIndex.txtTAN.Text.Trim = "" Or frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text.Trim = "" Then
                ShowErrorMessage("Please check TAN no.and efiling password in login details.")
            Else
                DownloadCISFileV2()
            End If
        Else
            If cbobrowser.Text = "" Then
                ShowErrorMessage("Select IncomeTax/NSDL from list to Download file.")
            Else
                If cbobrowser.Text = "IncomeTaxPortal" Then

                    Dim objITD As New clsITD
                    Dim strDate() As String
                    ' The dates for the portal login are taken from the rows of the challan sheet
                    ' and passed on to loginITD as an array.
                    strDate = objITD.GetDateFromChallan(sprChallan_Sheet1, cboReturnType.Text, lblFY.Text, "NonSalCorp")
                    objITD.loginITD("24QChallan", frmAssesseeIndex.txtTAN.Text, frmAssesseeIndex.txtDeductorEfilingOtherFormPassword.Text, lblFY.Text, strDate)


                Else
                    DownLoadCINFileFromChrome()

                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' The deductor details are saved before the panel is hidden, so the panel closes only after
    ''' SaveDeductorInfo returns.
    ''' </summary>
    Private Sub btnOkDeductor_Click(sender As Object, e As EventArgs) Handles btnOkDeductor.Click
        SaveDeductorInfo()
        grpDeductorInfo.Visible = False
    End Sub


    Private Sub btnCancelDeductor_Click(sender As Object, e As EventArgs) Handles btnCancelDeductor.Click
        grpDeductorInfo.Visible = False
    End Sub

    Private Sub btnF11_Click(sender As Object, e As EventArgs) Handles btnF11.Click
    End Sub

    ''' <summary>
    ''' Reads one transaction row by ID into the fixed cells of sprEntry. If no row has that ID, the
    ''' sheet keeps its current contents. The table name carries strTaxYear as a suffix and is
    ''' quoted with brackets for SQL Server or backticks for MySQL. The ID is a Long, so it goes
    ''' into the query text as a plain number.
    ''' </summary>
    Private Sub ShowTransaction(ByVal lnID As Long)


        Dim strQuery As String
        Dim strTransactionTable As String

        Dim strflds As String

        DataGateway.CheckDatabaseConnection()

        CheckTDSSalaryTDSComputationTable("")

        strflds = "ID,UpdationMode,PaymentDate,DeductionDate,EmployeeName,EmpRefNo,TDSSection,AmountPaid" &
            ",SurchargeApplicable,TotalTaxDeducted,TDS,Surcharge,EduCess,TotalTDS,ReasonForDeduction" &
            ",CertNo,PAN,PANFlag,Branch,AmtAfterTDS,DeducteeRecNo,TagedChallanID,Sex,DOB,Pancounter,TDSYesNo"

        If blnIsMySql = False Then
            strTransactionTable = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
        Else
            strTransactionTable = "`TDSForm138_SalaryTDSTransaction_" & strTaxYear & "`"
        End If

        strQuery = "Select " & strflds & " From " & strTransactionTable & " Where ID =" & lnID
        If blnIsMySql = False Then
            Dim ds As SqlDataReader
            ds = Connect.GetReader(strQuery)
            If ds.Read Then
                ' The updation mode is copied into its combo only for revised returns.
                If cboReturnType.Text = "Revised" Then cboUpdationMode.Text = GetSafeValue(ds, "UpdationMode", "")
                Dim intSurchargeApp As Integer = 0
                ' Blank or non-numeric SurchargeApplicable parses to 0. This branch stores the
                ' flag as a 0 or 1 value, while the MySQL branch writes "Yes" or "No" text.
                Integer.TryParse(Convert.ToString(GetSafeValue(ds, "SurchargeApplicable", "")), intSurchargeApp)
                If intSurchargeApp = 0 Then
                    sprEntry_Sheet1.Cells(0, 3).Value = 0
                Else
                    sprEntry_Sheet1.Cells(0, 3).Value = 1
                End If
                sprEntry_Sheet1.Cells(0, 1).Text = GetSafeValue(ds, "PaymentDate", "")
                sprEntry_Sheet1.Cells(1, 1).Text = GetSafeValue(ds, "DeductionDate", "")
                sprEntry_Sheet1.Cells(2, 1).Text = GetSafeValue(ds, "EmployeeName", "")
                sprEntry_Sheet1.Cells(3, 1).Text = GetSafeValue(ds, "EmpRefNo", "")
                sprEntry_Sheet1.Cells(4, 1).Value = GetSafeValue(ds, "TDSSection", "")
                sprEntry_Sheet1.Cells(5, 1).Value = GetSafeValue(ds, "AmountPaid", 0)
                sprEntry_Sheet1.Cells(1, 3).Value = GetSafeValue(ds, "TotalTaxDeducted", 0)
                sprEntry_Sheet1.Cells(2, 3).Value = GetSafeValue(ds, "TDS", 0)
                sprEntry_Sheet1.Cells(3, 3).Value = GetSafeValue(ds, "Surcharge", 0)
                sprEntry_Sheet1.Cells(4, 3).Value = GetSafeValue(ds, "EduCess", 0)
                sprEntry_Sheet1.Cells(5, 3).Value = GetSafeValue(ds, "TotalTDS", 0)
                sprEntry_Sheet1.Cells(6, 3).Text = GetSafeValue(ds, "TDSYesNo", "")
                ' Only reason codes "A" and "C" get display text; any other code leaves the reason
                ' cell blank.
                Select Case GetSafeValue(ds, "ReasonForDeduction", "")
                    Case "A"
                        sprEntry_Sheet1.Cells(0, 5).Text = "A-In case of lower deduction on account of certificate under section 395(1)"
                    Case "C"
                        sprEntry_Sheet1.Cells(0, 5).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case Else
                        sprEntry_Sheet1.Cells(0, 5).Text = ""
                End Select
                sprEntry_Sheet1.Cells(1, 5).Text = GetSafeValue(ds, "CertNo", "")
                sprEntry_Sheet1.Cells(2, 5).Text = GetSafeValue(ds, "PAN", "")
                sprEntry_Sheet1.Cells(3, 5).Text = GetSafeValue(ds, "PANFlag", "")
                ' The PAN cell is coloured from PANFlag with the same legend as grid column 4. The
                ' MySQL branch does not colour it.
                If sprEntry_Sheet1.Cells(3, 5).Text = "N" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblPartialMAtch.BackColor
                ElseIf sprEntry_Sheet1.Cells(3, 5).Text = "Y" Then
                    sprEntry_Sheet1.Cells(2, 5).BackColor = lblMatch.BackColor
                Else
                    sprEntry_Sheet1.Cells(2, 5).BackColor = Color.Transparent
                End If
                sprEntry_Sheet1.Cells(4, 5).Text = GetSafeValue(ds, "Branch", "")
                sprEntry_Sheet1.Cells(5, 5).Value = GetSafeValue(ds, "AmtAfterTDS", 0)
                sprEntry_Sheet1.Cells(0, 7).Text = GetSafeValue(ds, "ID", "")
                sprEntry_Sheet1.Cells(1, 7).Text = GetSafeValue(ds, "DeducteeRecNo", "")
                sprEntry_Sheet1.Cells(2, 7).Text = GetSafeValue(ds, "TagedChallanID", "")
                sprEntry_Sheet1.Cells(3, 7).Text = GetSafeValue(ds, "Sex", "")
                sprEntry_Sheet1.Cells(4, 7).Text = GetSafeValue(ds, "DOB", "")
                sprEntry_Sheet1.Cells(5, 7).Text = GetSafeValue(ds, "Pancounter", "")
            End If
            ' The SQL Server reader is closed only when the reads above finish; the MySQL branch
            ' closes its reader in a Finally block.
            ds.Close()
        Else
            Dim ds As MySqlDataReader
            ds = Connect.GetReaderMysql(strQuery)
            Try
            If ds.Read Then
                If cboReturnType.Text = "Revised" Then cboUpdationMode.Text = GetSafeValue(ds, "UpdationMode", "")

                ' Val turns "1" into 1, which shows "Yes". Blank or any other value shows "No",
                ' the same default that ClearTransaction sets.
                Select Case Val(Convert.ToString(GetSafeValue(ds, "SurchargeApplicable", "")))
                    Case 1
                        sprEntry_Sheet1.Cells(0, 3).Text = "Yes"
                    Case Else
                        sprEntry_Sheet1.Cells(0, 3).Text = "No"
                End Select
                sprEntry_Sheet1.Cells(0, 1).Text = GetSafeValue(ds, "PaymentDate", "")
                sprEntry_Sheet1.Cells(1, 1).Text = GetSafeValue(ds, "DeductionDate", "")
                sprEntry_Sheet1.Cells(2, 1).Text = GetSafeValue(ds, "EmployeeName", "")
                sprEntry_Sheet1.Cells(3, 1).Text = GetSafeValue(ds, "EmpRefNo", "")
                sprEntry_Sheet1.Cells(4, 1).Text = GetSafeValue(ds, "TDSSection", "")
                sprEntry_Sheet1.Cells(5, 1).Value = GetSafeValue(ds, "AmountPaid", 0)
                sprEntry_Sheet1.Cells(1, 3).Value = GetSafeValue(ds, "TotalTaxDeducted", 0)
                sprEntry_Sheet1.Cells(2, 3).Value = GetSafeValue(ds, "TDS", 0)
                sprEntry_Sheet1.Cells(3, 3).Value = GetSafeValue(ds, "Surcharge", 0)
                sprEntry_Sheet1.Cells(4, 3).Value = GetSafeValue(ds, "EduCess", 0)
                sprEntry_Sheet1.Cells(5, 3).Value = GetSafeValue(ds, "TotalTDS", 0)
                sprEntry_Sheet1.Cells(6, 3).Text = GetSafeValue(ds, "TDSYesNo", "")
                Select Case GetSafeValue(ds, "ReasonForDeduction", "")
                    Case "A"
                        ' The text shown for reason "A" here is worded differently from the SQL
                        ' Server branch.
                        sprEntry_Sheet1.Cells(0, 5).Text = "A-In case of lower deduction or no deduction on account of certificate under section 395(1)"
                    Case "C"
                        sprEntry_Sheet1.Cells(0, 5).Text = "C-In case of deduction of tax at higher rate due to non-availability of PAN"
                    Case Else
                        sprEntry_Sheet1.Cells(0, 5).Text = ""
                End Select
                sprEntry_Sheet1.Cells(1, 5).Text = GetSafeValue(ds, "CertNo", "")
                sprEntry_Sheet1.Cells(2, 5).Text = GetSafeValue(ds, "PAN", "")
                sprEntry_Sheet1.Cells(3, 5).Text = GetSafeValue(ds, "PANFlag", "")
                sprEntry_Sheet1.Cells(4, 5).Text = GetSafeValue(ds, "Branch", "")
                sprEntry_Sheet1.Cells(5, 5).Value = GetSafeValue(ds, "AmtAfterTDS", 0)
                sprEntry_Sheet1.Cells(0, 7).Text = GetSafeValue(ds, "ID", "")
                sprEntry_Sheet1.Cells(1, 7).Text = GetSafeValue(ds, "DeducteeRecNo", "")
                sprEntry_Sheet1.Cells(2, 7).Text = GetSafeValue(ds, "TagedChallanID", "")
                sprEntry_Sheet1.Cells(3, 7).Text = GetSafeValue(ds, "Sex", "")
                sprEntry_Sheet1.Cells(4, 7).Text = GetSafeValue(ds, "DOB", "")
                sprEntry_Sheet1.Cells(5, 7).Text = GetSafeValue(ds, "Pancounter", "")
            End If
            Finally
                ' Closing in Finally releases the MySQL reader even when a field read throws.
                ds.Close()
            End Try
        End If

    End Sub


End Class
