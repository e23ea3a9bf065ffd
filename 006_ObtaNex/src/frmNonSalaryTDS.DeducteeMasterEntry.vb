' Carries out several commands on the non-salary TDS form. It clears challan links on selected
' transactions, opens the Form 16A window, prints and exports the two grids, and fills in the
' challan-download page in an external browser window. It also adds a deductee to the master and
' imports transactions from an Excel template. Most handlers use On Error jumps that show the
' error text and resume at an exit label. The deductee panel is opened by picMaster_Click, filled
' field by field through the Return-key handlers, and saved by btnSaveDeductee_Click. Database
' writes are followed by reloads such as LoadAllTransaction or LoadDeducteeMaster so the grids
' match the stored rows.
Imports System.Data.OleDb
Imports FarPoint.Excel
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.Model

Partial Public Class frmNonSalaryTDS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a comma-separated list of IDs from the selected rows of the transaction grid. It then
    ''' sets TagedChallanID to 0 and ChallanStatus to NotPrepared for those rows in the per-year
    ''' table, whose name is built from lblFY. Column 0 holds the row ID and column 1 the revision
    ''' action. For a Revised return only rows marked Add are included.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        On Error GoTo L1
        ' Without a quarter and a return type the command stops before any prompt or update.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSql As String
        ' GetIntersectedFilteredInRows gives the indices of rows that pass the grid's row filter.
        ' When it returns Nothing, the first loop below scans every non-empty row instead.
        Dim objFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        Dim arrRows() As Integer = objFilter.GetIntersectedFilteredInRows()
        ' Answering No leaves both the database and the grid untouched.
        If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            If cboReturnType.Text = "Revised" Then
                MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
            End If
            Dim strIDs As String = ""
            ' With no selection at all, nothing is updated, the grid is not reloaded and no
            ' message is shown.
            If sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If arrRows Is Nothing Then
                    ' Unfiltered case: row indices 0 to NonEmptyRowCount - 1 are checked directly.
                    For intRow As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(intRow) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(intRow, 1).Text = "Add" Then
                                    If strIDs = "" Then
                                        ' Val turns the cell text into a number, so a blank ID
                                        ' cell adds 0 to the list. For example, selected rows with
                                        ' IDs 12 and 15 produce "12, 15" for the IN clause.
                                        strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(intRow, 0).Text))
                                    Else
                                        strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(intRow, 0).Text))
                                    End If
                                End If
                            Else
                                If strIDs = "" Then
                                    strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(intRow, 0).Text))
                                Else
                                    strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(intRow, 0).Text))
                                End If
                            End If
                        End If
                    Next
                Else
                    ' Filtered case: only rows returned by the filter are checked, so a selected
                    ' row outside that set is skipped.
                    For intIndex As Integer = 0 To arrRows.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(arrRows(intIndex)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(arrRows(intIndex), 1).Text = "Add" Then
                                    If strIDs = "" Then
                                        strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(arrRows(intIndex), 0).Text))
                                    Else
                                        strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(arrRows(intIndex), 0).Text))
                                    End If
                                End If
                            Else
                                If strIDs = "" Then
                                    strIDs = CStr(Val(sprTransDetails_Sheet1.Cells(arrRows(intIndex), 0).Text))
                                Else
                                    strIDs = strIDs & ", " & CStr(Val(sprTransDetails_Sheet1.Cells(arrRows(intIndex), 0).Text))
                                End If
                            End If
                        End If
                    Next
                End If
                If strIDs <> "" Then
                    If strIDs <> "" Then
                        ' The two statements differ only in how the table name is quoted: square
                        ' brackets normally, backticks when blnIsMySql is set.
                        If Not TaxPro_TDS.blnIsMySql Then
                            strSql = "Update [TDS_NonSalaryTDSTransaction_" & lblFY.Text & "] Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strIDs & ")"
                            Connect.RunSql(strSql)
                        Else
                            strSql = "Update `TDS_NonSalaryTDSTransaction_" & lblFY.Text & "` Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" & strIDs & ")"
                            Connect.RunSql(strSql)
                        End If
                    End If
                End If
                ' The reload runs whenever a selection existed, even when no row qualified and no
                ' update was sent.
                LoadAllTransaction(False)
                MsgBox("Challan Status Updated for the selected records.", MsgBoxStyle.OkOnly)
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : ClearChallanStatusForSelectedTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Opens Form 16A as a child of this form's MDI parent and passes the current assessee number.
    ''' The new form's controls are set after Show, so radCorporate and cboQuarter change after it
    ''' has loaded. The quarter is copied only when a specific quarter is chosen, not a blank one or
    ''' All.
    ''' </summary>
    Private Sub btnF11_Click(sender As Object, e As EventArgs) Handles btnF11.Click
        On Error GoTo L1
        Dim frm As New frmForm16A()
        frm.MdiParent = MdiParent
        frm.lblAssesseeNo.Text = CStr(TaxPro_TDS.lnAssesseeNo)
        frm.Show()
        frm.BringToFront()
        frm.radCorporate.Checked = True
        If cboQuarter.Text <> "" And cboQuarter.Text <> "All" Then
            frm.cboQuarter.Text = cboQuarter.Text
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : btnF11_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' When the user advances forward past the end of the challan grid, one row is appended so
    ''' entry can continue.
    ''' </summary>
    Private Sub sprChallan_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        If e.AdvanceNext Then sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
    End Sub

    ''' <summary>
    ''' The title joins deductor, financial year, quarter and return type so printouts can be told
    ''' apart. The next handler does the same for the challan grid.
    ''' </summary>
    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        TaxPro_TDS.PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")
    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        TaxPro_TDS.PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "TaxPro e-TDS")
    End Sub

    ''' <summary>
    ''' Both export handlers pass the whole spreadsheet control to the shared exporter.
    ''' </summary>
    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        TaxPro_TDS.ExportSpreadsheetToExcel(sprTransDetails)
    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        TaxPro_TDS.ExportSpreadsheetToExcel(sprChallan)
    End Sub

    Private Sub txtPRMobileNo_TextChanged(sender As Object, e As EventArgs) Handles txtPRMobileNo.TextChanged
    End Sub

    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DownloadChallanFileExternallyWithIEToolStripMenuItem.Click
        DownLoadCINFileIE()
    End Sub

    ''' <summary>
    ''' Opens a visible browser window the size of this form and loads the challan-status portal. It
    ''' clicks through to the TAN query page, then fills in the TAN and a date range taken from the
    ''' challan grid. The wait loops run until the page reports ReadyState 4, which means complete.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        ' A failing step, such as a missing page element, stops the download and reports the
        ' error.
        On Error GoTo L1
        WebBrowser1 = New SHDocVw.InternetExplorerClass()
        WebBrowser1.Left = 0
        WebBrowser1.Top = 0
        Dim strURL As String = "https://tin.tin.nsdl.com/oltas/index.html"
        WebBrowser1.Visible = True
        WebBrowser1.AddressBar = False
        WebBrowser1.Width = Me.Width
        WebBrowser1.Height = Me.Height
        WebBrowser1.Visible = True
        ' Flags, target frame and post data are left empty; only a form-encoded content-type
        ' header is sent.
        Dim lnFlags As Long = 0
        Dim strTargetFrame As String = ""
        Dim strHeaders As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        Dim intRow As Integer
        Dim dtFrom, dtTo, dtChallan As Date
        Dim intCount As Integer
        Dim strFromDate, strToDate As String
        WebBrowser1.Navigate(strURL, lnFlags, strTargetFrame, "", strHeaders)
        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop
        Do While WebBrowser1.ReadyState <> 4
            Application.DoEvents()
        Loop
        ' The first page's form4 is submitted by clicking its submit element, which leads to the
        ' page holding the TAN and date fields.
        WebBrowser1.Document.Forms("form4").elements("submit").click()
        Do While WebBrowser1.Busy
            Application.DoEvents()
        Loop
        Do While WebBrowser1.ReadyState <> 4
        Loop
        ' The TAN is read from the default instance of the assessee index form, so that form's
        ' text box must already hold it.
        WebBrowser1.Document.getElementById("TAN_NO").value = My.Forms.frmAssesseeIndex.txtTAN.Text.ToString()
        ' The default start is 1 April of the year in the first four characters of lblFY. For
        ' example, a year label starting with 2023 gives 1 April 2023.
        dtFrom = CDate("01/04/" & Strings.Left(lblFY.Text, 4))
        dtTo = Date.Today
        intCount = 1
        ' Finds the earliest and latest challan dates in column 14. While intCount is 1 no date
        ' has been seen yet, so the first valid date sets both ends of the range. For Revised
        ' returns only rows with text in column 2 are counted. For example, dates of 10 May, 7
        ' July and 15 June give a range from 10 May to 7 July, and intCount ends at 4.
        For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(intRow, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) Then
                        dtChallan = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                        If intCount = 1 Then
                            dtTo = dtChallan
                            dtFrom = dtChallan
                        End If
                        If dtChallan > dtTo Then
                            dtTo = dtChallan
                        End If
                        If dtFrom > dtChallan Then
                            dtFrom = dtChallan
                        End If
                        intCount = intCount + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) Then
                    dtChallan = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
                    If intCount = 1 Then
                        dtTo = dtChallan
                        dtFrom = dtChallan
                    End If
                    If dtChallan > dtTo Then
                        dtTo = dtChallan
                    End If
                    If dtFrom > dtChallan Then
                        dtFrom = dtChallan
                    End If
                    intCount = intCount + 1
                End If
            End If
        Next
        ' The portal range runs from the earliest to the latest challan date. With no dated
        ' challan, the range is the year ending today.
        strFromDate = If(intCount = 1, dtTo.AddYears(-1), dtFrom).ToString("dd/MM/yyyy")
        ' Both dates use the dd/MM/yyyy pattern, so each can be split by position: characters 1-2
        ' are the day, 4-5 the month and the last four the year. Each part goes into its own field
        ' on the page.
        strToDate = dtTo.ToString("dd/MM/yyyy")
        WebBrowser1.Document.getElementById("TAN_FROM_DT_DD").Value = Strings.Left(strFromDate, 2)
        WebBrowser1.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(strFromDate, 4, 2)
        WebBrowser1.Document.getElementById("TAN_FROM_DT_YY").Value = Strings.Right(strFromDate, 4)
        WebBrowser1.Document.getElementById("TAN_TO_DT_DD").Value = Strings.Left(strToDate, 2)
        WebBrowser1.Document.getElementById("TAN_TO_DT_MM").Value = Mid(strToDate, 4, 2)
        WebBrowser1.Document.getElementById("TAN_TO_DT_YY").Value = Strings.Right(strToDate, 4)
        ' The download button is only enabled, not clicked; the user completes the download in the
        ' opened window.
        WebBrowser1.Document.getElementById("DOWLOADFILE").disabled = False
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description, MsgBoxStyle.OkOnly)
        Resume L0
    End Sub

    Private Sub sprTransDetails_KeyDown(sender As Object, e As KeyEventArgs) Handles sprTransDetails.KeyDown
    End Sub

    ''' <summary>
    ''' The Return-key handlers move focus through the deductee panel in entry order: name, PAN,
    ''' three address lines, PIN, status, branch, residential status, then the save button.
    ''' </summary>
    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Return Then txtDeducteePAN.Focus()
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged
    End Sub

    Private Sub txtDeducteePAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteePAN.KeyDown
        If e.KeyCode = Keys.Return Then txtAddress1.Focus()
    End Sub

    Private Sub txtAddress1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = Keys.Return Then txtAddress2.Focus()
    End Sub

    Private Sub txtAddress2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = Keys.Return Then txtAddress3.Focus()
    End Sub

    Private Sub txtAddress3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = Keys.Return Then txtDeducteePIN.Focus()
    End Sub

    Private Sub txtDeducteePIN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteePIN.KeyDown
        If e.KeyCode = Keys.Return Then cboDeducteeStatus.Focus()
    End Sub

    Private Sub cboDeducteeStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDeducteeStatus.KeyDown
        If e.KeyCode = Keys.Return Then txtDeducteeBranch.Focus()
    End Sub

    Private Sub txtDeducteeBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteeBranch.KeyDown
        If e.KeyCode = Keys.Return Then cboResStatus.Focus()
    End Sub

    Private Sub cboResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Return Then btnSaveDeductee.Focus()
    End Sub

    ''' <summary>
    ''' Cancel only hides the panel; typed values stay until ClearDeducteeMaster runs on the next
    ''' open.
    ''' </summary>
    Private Sub btnCancelDeductee_Click(sender As Object, e As EventArgs) Handles btnCancelDeductee.Click
        grpAddDeductee.Visible = False
    End Sub

    ''' <summary>
    ''' Prepares the panel for a new deductee. Text fields are emptied, no status is selected, the
    ''' branch is copied from cboBranch, the first residential status is chosen and the PAN is
    ''' marked not verified.
    ''' </summary>
    Private Sub ClearDeducteeMaster()
        On Error GoTo L1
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
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : ClearDeducteeMaster " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads this assessee's 26Q deductee rows, rejects a PAN that is already present, then appends
    ''' one new row. The table and the same select text are handed to Connect.UpdateDataSet to store
    ''' the row.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(sender As Object, e As EventArgs) Handles btnSaveDeductee.Click
        On Error GoTo L1
        Dim dtDeductee As New DataTable()
        DataGateway.CheckDatabaseConnection()
        Dim drNew As DataRow
        Dim strSql As String
        strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='26Q'"
        dtDeductee = Connect.GetTable(strSql)
        ' The duplicate check runs only when CheckPan accepts the PAN, so a PAN it rejects is
        ' never compared against the master. The comparison ignores case and trailing spaces, so
        ' "abcde1234f " matches "ABCDE1234F".
        If TaxPro_TDS.CheckPan(txtDeducteePAN.Text) Then
            For Each drExisting As DataRow In dtDeductee.Rows
                If String.Equals(Convert.ToString(drExisting("PAN")).TrimEnd(), txtDeducteePAN.Text.TrimEnd(), StringComparison.OrdinalIgnoreCase) Then
                    MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN", MsgBoxStyle.OkOnly)
                    Exit Sub
                End If
            Next
        End If
        ' DeducteeID, DOB, Sex, Designation, JoiningDate and LeavingDate are stored as empty
        ' strings for these entries.
        drNew = dtDeductee.NewRow()
        drNew("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' PANVerified is stored as 1 or 0 from the Yes/No radio pair.
        If radYes.Checked Then
            drNew("PANVerified") = 1
        Else
            drNew("PANVerified") = 0
        End If
        drNew("Branch") = txtDeducteeBranch.Text
        drNew("DeducteeID") = ""
        drNew("DeducteeName") = txtName.Text
        drNew("PAN") = txtDeducteePAN.Text
        drNew("Status") = cboDeducteeStatus.Text
        drNew("Address1") = txtAddress1.Text
        drNew("Address2") = txtAddress2.Text
        drNew("Address3") = txtAddress3.Text
        drNew("Pin") = txtDeducteePIN.Text
        drNew("DOB") = ""
        drNew("Sex") = ""
        drNew("Designation") = ""
        drNew("JoiningDate") = ""
        drNew("LeavingDate") = ""
        drNew("ResStatus") = cboResStatus.Text
        drNew("FormNo") = "26Q"
        dtDeductee.Rows.Add(drNew)
        Connect.UpdateDataSet(strSql, dtDeductee)
        grpAddDeductee.Visible = False
        ' After the save the master list is reloaded and the entry grid's active cell moves to row
        ' 2, column 1.
        LoadDeducteeMaster()
        sprEntry_Sheet1.SetActiveCell(2, 1)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : btnSaveDeductee_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub txtDeducteePAN_LostFocus(sender As Object, e As EventArgs) Handles txtDeducteePAN.LostFocus
    End Sub

    ''' <summary>
    ''' Places the add-deductee panel at a fixed position and size, brings it in front of other
    ''' controls and clears its fields. The Add New Deductee menu item calls this same handler.
    ''' </summary>
    Private Sub picMaster_Click(sender As Object, e As EventArgs) Handles picMaster.Click
        On Error GoTo L1
        grpAddDeductee.Visible = True
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48
        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 290
        grpAddDeductee.BringToFront()
        ClearDeducteeMaster()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : picMaster_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub AddNewDeducteeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
        On Error GoTo L1
        picMaster_Click(sender, e)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTDS : AddNewDeducteeToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' A quarter must be chosen first, and cancelling the file dialog does nothing. The .xls file
    ''' is opened into sprImport as data only. Then SaveImportedTransaction, GetUnknownDeductee and
    ''' LoadDeducteeMaster run in that order. The transaction grid is not reloaded here, which is
    ''' why the message asks for F6.
    ''' </summary>
    Private Sub btnImportExcel_Click(sender As Object, e As EventArgs) Handles btnImportExcel.Click
        On Error GoTo L1
        If cboQuarter.Text = "" Then
            MsgBox("Please select the Quarter in which you want to Import the data", MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If
        Dim strFileName As String
        Dim dlgOpen As New OpenFileDialog()
        dlgOpen.Filter = "Corporate TDS Template Excel Files (*.xls)| *.xls"
        dlgOpen.FilterIndex = 1
        If dlgOpen.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        strFileName = dlgOpen.FileName
        ' When OpenExcel returns False, none of the save or reload steps run and only the failure
        ' message is shown.
        If sprImport.OpenExcel(strFileName, ExcelOpenFlags.DataOnly) Then
            SaveImportedTransaction()
            GetUnknownDeductee()
            LoadDeducteeMaster()
            MsgBox("Imported Successfully. Press F6 to refresh the Transactions", MsgBoxStyle.OkOnly, "Result")
        Else
            MsgBox("Import did not succeed.", MsgBoxStyle.OkOnly)
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmNonSalaryTDS - btnImportExcel" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
