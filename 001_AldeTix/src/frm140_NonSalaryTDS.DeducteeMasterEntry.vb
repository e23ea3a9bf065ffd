' Handles three jobs on the non-salary TDS form: driving Internet Explorer to open an online
' challan page and fill its TAN and date-range fields from the challan grid, a pop-up panel for
' adding a 26Q deductee to the master table, and importing an Excel template of transactions. The
' add panel opens from a picture and from a menu item, and both clear its fields first. Enter
' moves focus through the fields to the Save button. An import saves the sheet's transactions
' first, then lists transaction deductees missing from the master in a panel, then reloads the
' master.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model
Imports System.Data.SqlClient
Imports Microsoft.Web.WebView2.Core
Imports Microsoft.Web.WebView2.WinForms

Partial Public Class frm140_NonSalaryTDS
    Inherits System.Windows.Forms.Form

#Region "Download Form using IE"
    ''' <summary>
    ''' Drives an Internet Explorer COM instance sized to the form. It opens the page and submits
    ''' its first form, then writes the TAN and a date range into the next page and enables its
    ''' download control, so the user still has to start the download.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        ' A missing page element or a failed navigation stops the method, and the error is
        ' shown to the user through MyErrorHandler.
        On Error GoTo MyErrorHandler
        WebBrowser1 = New SHDocVw.InternetExplorer

        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        Dim strURL As String
        strURL = "https://tin.tin.nsdl.com/oltas/index.html"
        WebBrowser1.Visible = True
        WebBrowser1.AddressBar = False
        WebBrowser1.Width = Me.Width
        WebBrowser1.Height = Me.Height
        WebBrowser1.Visible = True
        Dim lngFlags As Long = 0
        Dim strTargetFrame As String = ""
        Dim strHeaders As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        WebBrowser1.Navigate(strURL, lngFlags, strTargetFrame, "", strHeaders)

        ' Each navigation is waited on twice: first until Busy clears, then until ReadyState
        ' reaches 4 (complete), so the page's elements exist before they are read; DoEvents keeps
        ' the form responsive meanwhile.
        While WebBrowser1.Busy
            Application.DoEvents()
        End While
        While WebBrowser1.ReadyState <> 4
            Application.DoEvents()
        End While
        ' Submitting this form leads to the page that holds the TAN and date fields filled below;
        ' the element names must match the live page or the error handler is reached.
        WebBrowser1.Document.Forms("form4").elements("submit").click()
        While WebBrowser1.Busy
            Application.DoEvents()
        End While
        While WebBrowser1.ReadyState <> 4
        End While
        ' The TAN is read from the assessee index form, so that form must still be loaded when
        ' this runs.
        WebBrowser1.Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString
        Dim iRow As Integer
        Dim mEarliestDt As Date, mLatestDt As Date, mChallanDate As Date
        Dim iNotValidDateCount As Integer
        mEarliestDt = "01/04/" & Strings.Left(lblFY.Text, 4)
        mLatestDt = Date.Today
        ' iNotValidDateCount starts at 1 and rises with each dated challan, so a value of 1 means
        ' no date has been seen yet. The first valid date seeds both bounds, which keeps the
        ' starting values out of the range.
        iNotValidDateCount = 1
        For iRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For a revised return only rows with something in column 2 are counted; otherwise
            ' every row with a parseable date in column 14 counts. Example: dates 15/05, 02/07 and
            ' 10/06 give an earliest of 15/05 and a latest of 02/07.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(iRow, 2).Text = "" Then
                Else
                    If IsDate(sprChallan_Sheet1.Cells(iRow, 14).Text) Then
                        mChallanDate = CDate(sprChallan_Sheet1.Cells(iRow, 14).Text)
                        If iNotValidDateCount = 1 Then
                            mLatestDt = mChallanDate
                            mEarliestDt = mChallanDate
                        End If
                        If mChallanDate > mLatestDt Then
                            mLatestDt = mChallanDate
                        End If
                        If mEarliestDt > mChallanDate Then
                            mEarliestDt = mChallanDate
                        End If
                        iNotValidDateCount = iNotValidDateCount + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(iRow, 14).Text) Then
                    mChallanDate = CDate(sprChallan_Sheet1.Cells(iRow, 14).Text)
                    If iNotValidDateCount = 1 Then
                        mLatestDt = mChallanDate
                        mEarliestDt = mChallanDate
                    End If
                    If mChallanDate > mLatestDt Then
                        mLatestDt = mChallanDate
                    End If
                    If mEarliestDt > mChallanDate Then
                        mEarliestDt = mChallanDate
                    End If
                    iNotValidDateCount = iNotValidDateCount + 1
                End If
            End If
        Next

        Dim mFromDat As String, mToDate As String
        ' The site's range runs from the earliest challan date to the latest (twelve months back
        ' from today when no challan is dated). Both strings are dd/MM/yyyy, so characters 1-2 are
        ' the day, 4-5 the month and the last four the year.
        mFromDat = If(iNotValidDateCount = 1, mLatestDt.AddYears(-1), mEarliestDt).ToString("dd/MM/yyyy")
        ' Example: a latest date of 5 March 2024 formats as "05/03/2024", which splits into "05",
        ' "03" and "2024" for the three To fields.
        mToDate = mLatestDt.ToString("dd/MM/yyyy")
        WebBrowser1.Document.getElementById("TAN_FROM_DT_DD").Value = Strings.Left(mFromDat, 2)
        WebBrowser1.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(mFromDat, 4, 2)
        WebBrowser1.Document.getElementById("TAN_FROM_DT_YY").Value = Strings.Right(mFromDat, 4)
        WebBrowser1.Document.getElementById("TAN_TO_DT_DD").Value = Strings.Left(mToDate, 2)
        WebBrowser1.Document.getElementById("TAN_TO_DT_MM").Value = Mid(mToDate, 4, 2)
        WebBrowser1.Document.getElementById("TAN_TO_DT_YY").Value = Strings.Right(mToDate, 4)
        WebBrowser1.Document.getElementById("DOWLOADFILE").disabled = False
ExitProc:
        Exit Sub
' Shows the method name with the error text, then leaves through ExitProc so nothing after the
' failing step runs.
MyErrorHandler:
        MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description)
        Resume ExitProc
    End Sub
#End Region

#Region "Transaction Entry"
    Private Sub sprTransDetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprTransDetails.KeyDown
    End Sub
#End Region

#Region "Deductee Master Entry : Add New Deductee"

    ''' <summary>
    ''' Enter moves focus in the order name, PAN, three address lines, PIN, status, branch,
    ''' residential status and finally the Save button, so a full entry needs no mouse.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteePAN.Focus()
        End If
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub
    Private Sub txtDeducteePAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAddress1.Focus()
        End If
    End Sub

    Private Sub txtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAddress2.Focus()
        End If
    End Sub

    Private Sub txtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAddress3.Focus()
        End If
    End Sub

    Private Sub txtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteePIN.Focus()
        End If
    End Sub

    Private Sub txtDeducteePIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePIN.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboDeducteeStatus.Focus()
        End If
    End Sub

    Private Sub cboDeducteeStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDeducteeStatus.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteeBranch.Focus()
        End If
    End Sub

    Private Sub txtDeducteeBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteeBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboResStatus.Focus()
        End If
    End Sub

    Private Sub cboResStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Enter Then
            btnSaveDeductee.Focus()
        End If
    End Sub
    Private Sub btnCancelDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.Click
        grpAddDeductee.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the add panel. The branch defaults to the branch selected on the main form, the
    ''' residential status to its first item, and PAN verified to No.
    ''' </summary>
    Private Sub ClearDeducteeMaster()
        txtName.Text = ""
        txtDeducteePAN.Text = ""
        txtAddress1.Text = ""
        txtAddress2.Text = ""
        txtAddress3.Text = ""
        txtDeducteePIN.Text = ""
        cboDeducteeStatus.SelectedIndex = -1
        txtDeducteeBranch.Text = cboBranch.Text
        cboResStatus.SelectedIndex = 0
        radYes.Checked = False
        radNo.Checked = True
    End Sub
    Private Sub btnSaveDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
        Dim rstDeductee As New DataTable
        Dim recDeductee As DataRow
        Dim strSql As String
        DataGateway.CheckDatabaseConnection()
        ' When CheckPan accepts the PAN, the query looks for that PAN among the assessee's 26Q
        ' deductees and the save is refused if any row exists. Otherwise no duplicate test is made
        ' and all of the assessee's 26Q rows are loaded.
        If CheckPan(txtDeducteePAN.Text) = True Then
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FormNo='26Q' And PAN='" & txtDeducteePAN.Text.Replace("'", "''") & "'"
        Else
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FormNo='26Q'"
        End If
        rstDeductee = GetTable(strSql)
        If CheckPan(txtDeducteePAN.Text) = True Then
            If rstDeductee.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN")
                Exit Sub
            End If
        End If

        ' The new row is appended to the table the query returned, and the same SQL is passed with
        ' that table to UpdateDataSet to write it back.
        recDeductee = rstDeductee.NewRow
        recDeductee("AssesseeNo") = Val(lblAssesseeNo.Text)
        If radYes.Checked = True Then
            recDeductee("PANVerified") = 1
        Else
            recDeductee("PANVerified") = 0
        End If
        recDeductee("Branch") = txtDeducteeBranch.Text
        recDeductee("DeducteeID") = ""
        recDeductee("DeducteeName") = txtName.Text
        recDeductee("PAN") = txtDeducteePAN.Text
        recDeductee("Status") = cboDeducteeStatus.Text
        recDeductee("Address1") = txtAddress1.Text
        recDeductee("Address2") = txtAddress2.Text
        recDeductee("Address3") = txtAddress3.Text
        recDeductee("Pin") = txtDeducteePIN.Text
        ' Fields that have no value in a non-salary entry are stored as empty strings.
        recDeductee("DOB") = ""
        recDeductee("Sex") = ""
        recDeductee("Designation") = ""
        recDeductee("JoiningDate") = ""
        recDeductee("LeavingDate") = ""
        recDeductee("ResStatus") = cboResStatus.Text
        ' FormNo 26Q places the deductee in the non-salary master that the duplicate query above
        ' and the missing-deductee check both read.
        recDeductee("FormNo") = "26Q"
        rstDeductee.Rows.Add(recDeductee)
        Connect.UpdateDataSet(strSql, rstDeductee)
        ' After saving, the panel hides, the master reloads, and focus in the entry grid goes to
        ' row 2, column 1.
        grpAddDeductee.Visible = False
        LoadDeducteeMaster()
        sprEntry_Sheet1.SetActiveCell(2, 1)
    End Sub

    Private Sub txtDeducteePAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.LostFocus

    End Sub
    ''' <summary>
    ''' The panel gets a fixed position and size each time and is brought in front of the grids. It
    ''' is then cleared so no earlier entry remains.
    ''' </summary>
    Private Sub picMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaster.Click
        grpAddDeductee.Visible = True
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48
        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 290
        grpAddDeductee.BringToFront()
        ClearDeducteeMaster()
    End Sub

    Private Sub AddNewDeducteeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
        ' The menu item reuses the picture's handler, so both routes show and clear the panel the
        ' same way.
        Call picMaster_Click(sender, e)
    End Sub

#End Region

#Region "Import"
    Private Sub btnImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExcel.Click
        Dim strFileName As String
        Dim objOpenFileDialog As New OpenFileDialog
        ' A quarter is required first because the missing-deductee check after the import filters
        ' transactions by the selected quarter.
        If cboQuarter.Text = "" Then
            MsgBox("Please select the Quarter in which you want to Import the data", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        objOpenFileDialog.Filter = "Corporate TDS Template Excel Files (*.xls)| *.xls"
        objOpenFileDialog.FilterIndex = 1
        Dim blnReturn As DialogResult
        blnReturn = objOpenFileDialog.ShowDialog()
        If blnReturn = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If
        strFileName = objOpenFileDialog.FileName
        ' DataOnly loads cell values without formatting. A false return ends the import before
        ' anything is saved.
        Dim flg As Boolean = sprImport.OpenExcel(strFileName, FarPoint.Excel.ExcelOpenFlags.DataOnly)
        If flg = True Then
            ' Order matters: transactions are saved before the missing-deductee check queries
            ' them, and the master reloads last.
            Call SaveImportedTransaction()
            Call GetUnknownDeductee()
            Call LoadDeducteeMaster()
            MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")
        Else
            MsgBox("Import did not succeed.")
            Exit Sub
        End If
    End Sub
    ''' <summary>
    ''' Lists distinct deductees from the saved transactions of the selected quarter and return type
    ''' that are not yet in the assessee's 26Q master, and shows them in the add-to-master panel.
    ''' </summary>
    Private Sub GetUnknownDeductee()
        Dim i As Long
        Dim rsData1 As New DataTable
        Dim recData1 As DataRow
        Dim strData(3) As String
        Dim strSQL As String
        Dim strTableName As String
        DataGateway.CheckDatabaseConnection()

        ' Called before the select so the tax-year transaction table can be checked before it is
        ' queried.
        Call CheckTDSNonSalaryTDSTransactionTable("")

        ' The table name carries the tax year. Brackets quote it for the non-MySQL database and
        ' backticks for MySQL.
        If TaxPro_TDS.blnIsMySql = False Then
            strTableName = "[TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
        Else
            strTableName = "`TDSForm140_NonSalaryTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
        End If
        DataGateway.CheckDatabaseConnection()
        ' A row is listed only when both its upper-cased name and its upper-cased PAN are missing
        ' from the master; a deductee that matches on either one counts as known.
        strSql = "Select Distinct Branch, DeducteeName, PAN, DeducteeStatus From " & strTableName & " " & _
            " Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " " & _
            " And Quarter='" & cboQuarter.Text.Replace("'", "''") & "' " & _
            " And ReturnType='" & cboReturnType.Text.Replace("'", "''") & "' " & _
            " And Upper(DeducteeName) Not IN ( " & _
            "Select Upper(DeducteeName) From TDS_DeducteeDetails " & _
            " Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='26Q') " & _
            " And Upper(PAN) Not IN( Select Upper(PAN) From TDS_DeducteeDetails Where AssesseeNo =" & Val(lblAssesseeNo.Text) & " And FormNo ='26Q')"
        rsData1 = GetTable(strSql)
        sprMissingDeductee_Sheet1.RowCount = 0
        sprMissingDeductee_Sheet1.RowCount = rsData1.Rows.Count
        For i = 0 To rsData1.Rows.Count - 1
            recData1 = rsData1.Rows(i)
            ' When the loop reaches the last row the grid grows by one, which leaves a spare empty
            ' row after the loaded ones; for example, three rows give a row count of four.
            If i >= sprMissingDeductee_Sheet1.RowCount - 1 Then sprMissingDeductee_Sheet1.RowCount = sprMissingDeductee_Sheet1.RowCount + 1
            ' Column 0 is a check box preset to True, so each listed deductee starts out selected.
            sprMissingDeductee_Sheet1.Cells(i, 0).Value = True
            sprMissingDeductee_Sheet1.Cells(i, 1).Text = IIf(IsDBNull(recData1("Branch")), "", recData1("Branch"))
            sprMissingDeductee_Sheet1.Cells(i, 2).Text = IIf(IsDBNull(recData1("DeducteeName")), "", recData1("DeducteeName"))
            sprMissingDeductee_Sheet1.Cells(i, 3).Text = IIf(IsDBNull(recData1("PAN")), "", recData1("PAN"))
            sprMissingDeductee_Sheet1.Cells(i, 4).Text = IIf(IsDBNull(recData1("DeducteeStatus")), "", recData1("DeducteeStatus"))
        Next i
        ' The panel is shown only when at least one deductee was loaded; with none, its visibility
        ' is left unchanged.
        If sprMissingDeductee_Sheet1.NonEmptyRowCount > 0 Then
            grpAddToMaster.Visible = True
            grpAddToMaster.BringToFront()
            grpAddToMaster.Left = 203
            grpAddToMaster.Top = 35
            grpAddToMaster.Width = 759
            grpAddToMaster.Height = 412
        End If
    End Sub
#End Region
End Class
