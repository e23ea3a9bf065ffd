' Handles the deductee-master and PAN work of the non-resident non-salary form. It adds deductees
' to the master table, copies PAN and status from that master into transaction rows, fills the
' challan grid's bank dropdown, and drives a browser window that fills a web form with the TAN and
' a date range. picMaster_Click opens the add-deductee panel and clears it, the Enter key walks
' its fields, and btnSaveDeductee_Click saves and reloads the master list. The two PAN-update
' handlers gather transaction IDs from sprTransDetails and run one joined UPDATE, then reload the
' grid. FillBankCombo fills dtBank and raises blnFillBankCombo while it rebuilds column 29, so
' sprChallan_ComboSelChange ignores combo events during the rebuild and otherwise copies the
' chosen bank's BSR code.
Option Strict Off
Option Explicit On

Imports System.Data.OleDb.OleDbConnection
Imports System.Data.OleDb
Imports SHDocVw.InternetExplorer
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports FarPoint.Win
Imports System.Text.RegularExpressions
Imports ICSharpCode
Partial Public Class frmNonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a visible browser window sized like this form and waits for the page to load. It then
    ''' clicks the submit element of form4, waits again, fills TAN_NO and the six from/to date
    ''' fields, and enables the DOWLOADFILE element without clicking it. Because On Error Resume
    ''' Next is in force, a failing DOM call is skipped. Each wait loop leaves the method as soon as
    ''' polling the browser raises an error.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        On Error Resume Next

        Dim Url As String
        Dim Flags As Long
        Dim PostData As String
        Dim Header As String
        Dim ie As New SHDocVw.InternetExplorer

        ie.Left = 0
        ie.Top = 0

        Url = "https://tin.tin.nsdl.com/oltas/index.html"
        ie.Visible = True
        ie.AddressBar = False
        ie.Width = Me.Width
        ie.Height = Me.Height
        ie.Visible = True

        Flags = 0
        PostData = ""
        ' PostData is empty, so this header goes with a plain navigation and no form body is sent.
        Header = "Content-Type: application/x-www-form-urlencoded" & vbCrLf
        ie.Navigate(Url, Flags, PostData, "", Header)

        ' Clearing Err here means errors from setting the window properties are ignored, and only
        ' errors raised while polling end the method.
        Err.Clear()
        Do While ie.Busy
            If Err.Number <> 0 Then Exit Sub
            Application.DoEvents()
        Loop

        ' Busy can turn false before the document is complete, so a second loop waits for
        ' READYSTATE_COMPLETE before the DOM is touched.
        Do While ie.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            If Err.Number <> 0 Then Exit Sub
            Application.DoEvents()
        Loop

        ' This runs only after the first page is complete, since form4 must exist for the click to
        ' reach the next page.
        ie.Document.Forms("form4").elements("submit").click()

        Err.Clear()
        Do While ie.Busy
            If Err.Number <> 0 Then Exit Sub
            Application.DoEvents()
        Loop

        ' Waits for the page reached by the submit, which holds the TAN and date fields filled
        ' below.
        Do While ie.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            If Err.Number <> 0 Then Exit Sub
        Loop

        'Enter TAN No
        With ie.Document.getElementById("TAN_NO")
            ' The TAN is read straight from the default instance of frmAssesseeIndex.
            .value = frmAssesseeIndex.txtTAN.Text.ToString()
        End With

        'Setting From and To Period 
        Dim D As DateTime = CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))
        Dim DDate As DateTime = Date.Today
        Dim DFRMTdate As String
        Dim DToDate As String
        Dim i As Integer
        ' j is one more than the number of dated challans counted so far, so j = 1 means none has
        ' been found.
        Dim j As Integer = 1
        ' The end date is the later of today and the latest valid date in column 14, and the start
        ' date is the earlier of one year before today and the oldest valid date (one year before
        ' the end when no challan is dated). If every challan is older, the period ends today.
        For i = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            ' For revised returns, a dated row counts only if column 2 has text. For other return
            ' types, any row with a valid date in column 14 counts.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(i, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                        Dim DL As DateTime = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                        ' On the first dated row, D is reset to one year before today. The
                        ' formatted string is converted back to a date implicitly under Option
                        ' Strict Off.
                        If j = 1 Then D = DDate.AddYears(-1).ToString("dd/MM/yyyy")
                        If DL > DDate Then DDate = DL
                        If D > DL Then D = DL
                        j += 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells(i, 14).Text) Then
                    Dim DL As DateTime = CDate(sprChallan_Sheet1.Cells(i, 14).Text)
                    If j = 1 Then D = DDate.AddYears(-1).ToString("dd/MM/yyyy")
                    If DL > DDate Then DDate = DL
                    If D > DL Then D = DL
                    j += 1
                End If
            End If
        Next
        ' Example with today 15/06/2024 and challans dated 10/05/2023 and 20/07/2024. The first
        ' row sets D to 15/06/2023 and then lowers it to 10/05/2023. The second row raises DDate
        ' to 20/07/2024. The range is therefore 10/05/2023 to 20/07/2024.
        DFRMTdate = If(j = 1, DDate.AddYears(-1), D).ToString("dd/MM/yyyy")
        DToDate = DDate.ToString("dd/MM/yyyy")

        'Default Select Period Time
        With ie.Document.getElementById("TAN_FROM_DT_DD")
            ' The day, month and year parts are cut by position from the dd/MM/yyyy text:
            ' characters 1–2, 4–5 and the last four.
            .Value = Microsoft.VisualBasic.Left(DFRMTdate, 2)
        End With
        With ie.Document.getElementById("TAN_FROM_DT_MM")
            .Value = Microsoft.VisualBasic.Mid(DFRMTdate, 4, 2)
        End With
        With ie.Document.getElementById("TAN_FROM_DT_YY")
            .Value = Microsoft.VisualBasic.Right(DFRMTdate, 4)
        End With
        With ie.Document.getElementById("TAN_TO_DT_DD")
            .Value = Microsoft.VisualBasic.Left(DToDate, 2)
        End With
        With ie.Document.getElementById("TAN_TO_DT_MM")
            .Value = Microsoft.VisualBasic.Mid(DToDate, 4, 2)
        End With
        With ie.Document.getElementById("TAN_TO_DT_YY")
            .Value = Microsoft.VisualBasic.Right(DToDate, 4)
        End With

        ' Enabling the control only after every field is set leaves the download for the user to
        ' start.
        With ie.Document.getElementById("DOWLOADFILE")
            .disabled = False
        End With
Exit_Here:
    Exit Sub
Err_Handler:
    MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description)
    Resume Exit_Here
End Sub


    ''' <summary>
    ''' Pressing Enter moves focus through the panel in this order: name, PAN, three address lines,
    ''' PIN, status, branch, residential status, then the Save button.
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

    ''' <summary>
    ''' Hides the panel without saving. The fields are reset the next time picMaster_Click opens it.
    ''' </summary>
    Private Sub btnCancelDeductee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.Click
        grpAddDeductee.Visible = False
    End Sub
    ''' <summary>
    ''' Resets the add-deductee panel. Branch defaults to the form's cboBranch text, residential
    ''' status to its first item, and PAN verified to No.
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
    ''' <summary>
    ''' Adds one deductee under FormNo 27Q for the current assessee. A duplicate check runs only
    ''' when CheckPan accepts the PAN, so rows with a rejected or blank PAN can be saved repeatedly.
    ''' On success it hides the panel, reloads the master list and moves the entry grid's active
    ''' cell.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
        ' Save the record
        Dim dtB As New DataTable
        Dim rowB As DataRow
        Dim strSql As String
        ' Ensures the connection is available before Connect.GetTable runs.
        CheckDatabaseConnection()
        If CheckPan(txtDeducteePAN.Text) Then
            ' Single quotes in the PAN are doubled so that they stay inside the SQL literal.
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FormNo='27Q' And PAN='" & Replace(txtDeducteePAN.Text, "'", "''") & "'"
        Else
            ' Without an accepted PAN no duplicate test applies, so the query loads every 27Q row
            ' for the assessee. The new row is added alongside those rows.
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FormNo='27Q'"
        End If
        dtB = Connect.GetTable(strSql)
        If CheckPan(txtDeducteePAN.Text) Then
            ' Any existing row for this assessee, form and PAN refuses the save and leaves the
            ' panel open for correction.
            If dtB.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN", MsgBoxStyle.OkOnly)
                Exit Sub
            End If
        End If

        ' NewRow takes its columns from the SELECT * result, so every column set below must exist
        ' in TDS_DeducteeDetails.
        rowB = dtB.NewRow
        rowB.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        If radYes.Checked = True Then
            ' The Yes/No radio pair is stored as 1 or 0.
            rowB.Item("PANVerified") = 1
        Else
            rowB.Item("PANVerified") = 0
        End If
        rowB.Item("Branch") = txtDeducteeBranch.Text
        ' Fields that the panel does not collect are stored as empty strings. FormNo is fixed at
        ' 27Q, which matches the queries above and the join in the PAN-update handlers.
        rowB.Item("DeducteeID") = ""
        rowB.Item("DeducteeName") = txtName.Text
        rowB.Item("PAN") = txtDeducteePAN.Text
        rowB.Item("Status") = cboDeducteeStatus.Text
        rowB.Item("Address1") = txtAddress1.Text
        rowB.Item("Address2") = txtAddress2.Text
        rowB.Item("Address3") = txtAddress3.Text
        rowB.Item("Pin") = txtDeducteePIN.Text
        rowB.Item("DOB") = ""
        rowB.Item("Sex") = ""
        rowB.Item("Designation") = ""
        rowB.Item("JoiningDate") = ""
        rowB.Item("LeavingDate") = ""
        rowB.Item("ResStatus") = cboResStatus.Text
        rowB.Item("FormNo") = "27Q"
        dtB.Rows.Add(rowB)
        ' dtB is passed to Connect.UpdateDataSet with the same SELECT text that produced it. The
        ' panel is hidden only after that call returns.
        Connect.UpdateDataSet(strSql, dtB)
        grpAddDeductee.Visible = False

        ' Reloading the master list makes the new deductee visible, and then the entry sheet's
        ' active cell is set to row 2, column 1.
        LoadDeducteeMaster()
        sprEntry_Sheet1.SetActiveCell(2, 1)
    End Sub
    Private Sub txtDeducteePAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.LostFocus
    End Sub

    ''' <summary>
    ''' Shows the panel at a fixed position and size, brings it above the grids, and clears its
    ''' fields.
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
    ''' <summary>
    ''' The menu item opens the same panel as the picture box.
    ''' </summary>
    Private Sub AddNewDeducteeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
        picMaster_Click(sender, e)
    End Sub
    ''' <summary>
    ''' Hover and leave swap the button image between frmAssesseeIndex.btnImage's Image and its
    ''' BackgroundImage. The Save button below uses the same pair.
    ''' </summary>
    Private Sub btnCancelDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseHover
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductee_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseLeave
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
    End Sub
    Private Sub btnSaveDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseHover
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveDeductee_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseLeave
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage()
    End Sub

    ''' <summary>
    ''' Hands a fixed web address to explorer through Shell. On Error Resume Next hides any failure
    ''' to start it.
    ''' </summary>
    Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        On Error Resume Next
        Shell("explorer https://products.vendor.example/Temp/TDS%20Corporate%20Excel%20Template%20-%20Non%20Salary.xls", vbMaximizedFocus)

    End Sub


    ''' <summary>
    ''' Copies PAN and status from the deductee master into the selected transactions. Rows are
    ''' matched by exact DeducteeName and assessee number against 27Q master rows. A quarter and a
    ''' return type must be chosen first. IDs come from column 0 of each selected row, and for
    ''' revised returns only rows marked "Add" in column 1 are used.
    ''' </summary>
    Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSQL As String
        '*********** ASK IF USER WANTS TO UPDATE PAN AND STATUS FROM DEDUCTEE MASTER ************'
        Dim RowFilter As HideRowFilter
        Dim ActualRowFilter As Integer()
        RowFilter = sprTransDetails_Sheet1.RowFilter
        ' The code treats a Nothing result as "no filter active" and then walks every non-empty
        ' row. Otherwise it walks only the rows that pass the filter.
        ActualRowFilter = CType(RowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
            Dim tableName As String
            Dim strRecord As String = ""
            ' With nothing selected, no update runs and no message is shown.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If ActualRowFilter Is Nothing Then
                    For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                            If cboReturnType.Text = "Revised" Then
                                ' Example for a revised return: selected rows with IDs 12 (Add)
                                ' and 15 (another marker) give strRecord "12".
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If strRecord = "" Then
                                        strRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strRecord &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If strRecord = "" Then
                                    strRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    strRecord &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If
                        End If
                    Next
                Else
                    For i As Integer = 0 To ActualRowFilter.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(ActualRowFilter(i)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 1).Text = "Add" Then
                                    If strRecord = "" Then
                                        strRecord = sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                                    Else
                                        strRecord &= ", " & sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                                    End If
                                End If
                            Else
                                If strRecord = "" Then
                                    strRecord = sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                                Else
                                    strRecord &= ", " & sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                                End If
                            End If
                        End If
                    Next
                End If
                If strRecord <> "" Then
                    ' The list must hold only digits, commas and spaces. Any other character skips
                    ' the UPDATE, yet the grid still reloads and the success message still
                    ' appears.
                    If Regex.IsMatch(strRecord, "^[0-9, ]+$") Then
                        If Not blnIsMySql Then
                            ' The transaction table name carries the financial-year label. It is
                            ' quoted with brackets, or with backticks when blnIsMySql is set.
                            tableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                        Else
                            tableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                        End If

                        Dim Deductee As String = "TDS_DeducteeDetails"
                        ' MySQL gets a multi-table "UPDATE t, TDS_DeducteeDetails SET … WHERE"
                        ' form. The other database gets "UPDATE t SET … FROM TDS_DeducteeDetails
                        ' WHERE". For IDs 12 and 15 the statement ends with "ID IN(12, 15)".
                        strSQL = "Update " & tableName & If(blnIsMySql, ", " & Deductee, "") & " Set " & tableName & ".PAN =" & Deductee & ".PAN ," & tableName & ".DeducteeStatus=" & Deductee & ".Status  " _
                                   & If(blnIsMySql, "", "From " & Deductee) & " Where " & tableName & ".DeducteeName = " & Deductee & ".DeducteeName   and " & tableName & ".AssesseeNo = " & Deductee & ".AssesseeNo   And " & Deductee & ".FormNo ='27Q'   And " & tableName & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And " & tableName & ".ID IN(" & strRecord & ")"

                        Connect.RunSql(strSQL)
                    End If
                End If
                LoadAllTransaction(False)
                MsgBox("PAN and Status Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does the same PAN and status copy as the selected-rows handler, but takes every row in the
    ''' grid regardless of selection. When a filter is active, it takes only the rows that pass the
    ''' filter.
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForToolStripMenuItem.Click
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim strSQL As String
        '*********** ASK IF USER WANTS TO UPDATE PAN AND STATUS FROM DEDUCTEE MASTER ************'
        Dim RowFilter As HideRowFilter
        Dim ActualRowFilter As Integer()
        RowFilter = sprTransDetails_Sheet1.RowFilter
        ActualRowFilter = CType(RowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
            Dim tableName As String
            Dim strRecord As String = ""
            ' With no active filter, all non-empty rows are scanned. For revised returns, rows not
            ' marked "Add" are still skipped.
            If ActualRowFilter Is Nothing Then
                For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If strRecord = "" Then
                                strRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strRecord &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If strRecord = "" Then
                            strRecord = sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strRecord &= ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If
                    End If
                Next
            Else
                For i As Integer = 0 To ActualRowFilter.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 1).Text = "Add" Then
                            If strRecord = "" Then
                                strRecord = sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                            Else
                                strRecord &= ", " & sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                            End If
                        End If
                    Else
                        If strRecord = "" Then
                            strRecord = sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                        Else
                            strRecord &= ", " & sprTransDetails_Sheet1.Cells(ActualRowFilter(i), 0).Text
                        End If
                    End If
                Next
            End If
            If strRecord <> "" Then
                ' The same digits, commas and spaces guard applies here. A failed match skips only
                ' the UPDATE, not the reload or the message.
                If Regex.IsMatch(strRecord, "^[0-9, ]+$") Then
                    If Not blnIsMySql Then
                        tableName = "[TDS_NonResidentTDSTransaction_" & lblFY.Text & "]"
                    Else
                        tableName = "`TDS_NonResidentTDSTransaction_" & lblFY.Text & "`"
                    End If

                    Dim Deductee As String = "TDS_DeducteeDetails"
                    strSQL = "Update " & tableName & If(blnIsMySql, ", " & Deductee, "") & " Set " & tableName & ".PAN =" & Deductee & ".PAN ," & tableName & ".DeducteeStatus=" & Deductee & ".Status  " _
                               & If(blnIsMySql, "", "From " & Deductee) & " Where " & tableName & ".DeducteeName = " & Deductee & ".DeducteeName   and " & tableName & ".AssesseeNo = " & Deductee & ".AssesseeNo   And " & Deductee & ".FormNo ='27Q'   And " & tableName & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And " & tableName & ".ID IN(" & strRecord & ")"
                    Connect.RunSql(strSQL)
                End If
            End If
            LoadAllTransaction(False)
            MsgBox("PAN and Status Updated Successfully from Deductee Master.", MsgBoxStyle.OkOnly)
        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the column 29 dropdown from TDS_ChallanBankMaster. Each item shows a bank branch
    ''' name, and the cell stores that bank's ID. blnFillBankCombo is True during the rebuild so
    ''' that combo events raised meanwhile are ignored.
    ''' </summary>
    Private Sub FillBankCombo()
        Dim strSql As String = ""
        blnFillBankCombo = True
        strSql = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"

        dtBank = Connect.GetTable(strSql)
        If dtBank.Rows.Count = 0 Then Exit Sub

        Dim Groups(dtBank.Rows.Count - 1) As String
        Dim intddl As Integer = 0

        Dim ct As ComboBoxCellType = New ComboBoxCellType()
        ct.Editable = True
        ct.AutoSearch = AutoSearch.MultipleCharacter
        ct.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        ct.AutoCompleteSource = AutoCompleteSource.ListItems
        ct.ListWidth = 600
        ct.MaxDrop = 25

        ' Column 29 : Bank Name and Branch
        Dim a(dtBank.Rows.Count - 1) As String
        Dim b(dtBank.Rows.Count - 1) As String
        For intddl = 0 To dtBank.Rows.Count - 1
            ' The two arrays run in parallel by index: the display name and the ID of the same
            ' bank row. A DBNull becomes an empty string.
            a(intddl) = IIf(IsDBNull(dtBank.Rows(intddl).Item("BankBranchName")), "", dtBank.Rows(intddl).Item("BankBranchName"))
            b(intddl) = IIf(IsDBNull(dtBank.Rows(intddl).Item("ID")), "", dtBank.Rows(intddl).Item("ID")).ToString
        Next intddl
        ct.Items = a
        ct.ItemData = b
        ' Setting EditorValue to ItemData makes the cell value the bank ID, not the name.
        ' sprChallan_ComboSelChange looks that ID up in dtBank.
        ct.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        sprChallan_Sheet1.Columns(29).CellType = ct
        blnFillBankCombo = False
    End Sub

    ''' <summary>
    ''' When a bank is picked in column 29, the handler reads the editor's ID and finds that row in
    ''' dtBank. It then writes the row's BSRCODE into column 12 of the same row. Example: choosing
    ''' the item whose ID is 7 runs dtBank.Select("ID=7") and copies its BSR code. Under Resume
    ''' Next, any failing step is skipped.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        On Error Resume Next
        If e.Column = 29 Then 'Bank
            If blnFillBankCombo = True Then
                Exit Sub
            End If
            ' Without a loaded bank table there is nothing to look up, so the handler returns
            ' early.
            If dtBank Is Nothing Then Exit Sub
            If dtBank.Rows.Count = 0 Then Exit Sub
            Dim myValue As String = CStr(sprChallan_Sheet1.Columns(29).Editor.GetEditorValue())
            If myValue = "" Or myValue Is Nothing Then Exit Sub

            If dtBank.Select("ID=" & myValue).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & myValue)(0).Item("BSRCODE")), "", dtBank.Select("ID=" & myValue)(0).Item("BSRCODE"))
            End If
        End If
    End Sub
    ''' <summary>
    ''' Reloads the dropdown from the database, for example after banks are edited in the bank
    ''' master form.
    ''' </summary>
    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        FillBankCombo()
    End Sub

    ''' <summary>
    ''' Opens the bank master form's default instance. The challan dropdown is not refreshed until
    ''' the refresh menu item is used.
    ''' </summary>
    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()

    End Sub
End Class
