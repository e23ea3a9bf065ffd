' Provides the deductee-master entry panel, bulk PAN and status updates for non-resident TDS
' transactions, a browser helper that pre-fills a challan download page, and the receiving-bank
' dropdown for the challan grid. The add-deductee panel is opened and cleared by picMaster_Click,
' walked through field by field with the Enter key, and saved by btnSaveDeductee_Click into
' TDS_DeducteeDetails before the master list is reloaded. The two update menu items gather
' transaction IDs from sprTransDetails, filter them through ToNumericIDList and run one UPDATE
' that copies PAN and Status from master rows with the same DeducteeName and AssesseeNo.
' FillBankCombo and sprChallan_ComboSelChange share dtBank and the blnFillBankCombo flag, so
' choosing a bank in column 29 writes its BSRCODE into column 12.
Option Strict Off
Option Explicit On
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread

Partial Public Class frm144_NonSalaryNonResidence
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens a new visible Internet Explorer window the size of this form, submits the first page's
    ''' form, then fills the TAN and a From/To date range worked out from the challan grid. Any
    ''' runtime error shows its description and leaves through L0.
    ''' </summary>
    Private Sub DownLoadCINFileIE()
        On Error GoTo err_Renamed
        Dim objIE As SHDocVw.InternetExplorer
        Dim strURL As String
        Dim vntFlags As Long
        Dim vntTargetFrameName As String
        Dim vntHeaders As String

        objIE = New SHDocVw.InternetExplorer
        objIE.Left = 0
        objIE.Top = 0

        strURL = "https://tin.tin.nsdl.com/oltas/index.html"

        objIE.Visible = True
        objIE.AddressBar = False

        objIE.Width = Me.Width
        objIE.Height = Me.Height
        objIE.Visible = True

        vntFlags = CLng(0)
        vntTargetFrameName = ""
        vntHeaders = "Content-Type: application/x-www-form-urlencoded" & vbCrLf

        ' Navigates with flags 0, no target frame, empty post data and a form-urlencoded
        ' Content-Type header.
        objIE.Navigate(strURL, vntFlags, vntTargetFrameName, "", vntHeaders)

        ' Both waits are needed: Busy can clear before ReadyState reaches complete, and the
        ' Document is not ready to be read until then. DoEvents keeps this form responsive while
        ' it waits.
        While objIE.Busy
            System.Windows.Forms.Application.DoEvents()
        End While
        While Not objIE.ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Submitting form4 loads a second page, and the waits that follow must finish before the
        ' TAN_NO field can be found on it.
        objIE.Document.Forms("form4").elements("submit").click()


        While objIE.Busy
            System.Windows.Forms.Application.DoEvents()
        End While
        While Not objIE.ReadyState = SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
        End While

        ' The TAN is taken from the text box on frmAssesseeIndex, not from this form.
        objIE.Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString

        'To Select first and last challan date 
        Dim dtFromDate As Date = CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4))
        Dim dtFirstChallanDate As Date
        Dim dtLastChallanDate As Date
        Dim I As Integer
        ' n starts at 1 and rises by one for each challan row with a valid date, so n = 1 after
        ' the loop means no dated rows were found.
        Dim n As Integer = 1

        ' The end date starts at today and can only move later, when a challan date falls after
        ' today.
        dtLastChallanDate = Date.Today

        ' For Revised returns, only rows with text in column 2 count; otherwise every row with a
        ' parseable date in column 14 counts. The first dated row sets the start to one year
        ' before today, and any earlier challan date pulls it back. For example, with today
        ' 15/07/2024 and challans dated 10/05/2024 and 20/08/2024, the range is 15/07/2023 to
        ' 20/08/2024.
        For I = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells.Get(I, 2).Text <> "" Then
                    If IsDate(sprChallan_Sheet1.Cells.Get(I, 14).Text) = True Then
                        Dim dtChallanDate As Date = CType(sprChallan_Sheet1.Cells.Get(I, 14).Text, Date)
                        If n = 1 Then
                            dtFirstChallanDate = dtLastChallanDate.AddYears(-1)
                        End If

                        If dtChallanDate > dtLastChallanDate Then
                            dtLastChallanDate = dtChallanDate
                        End If
                        If dtFirstChallanDate > dtChallanDate Then
                            dtFirstChallanDate = dtChallanDate
                        End If
                        n = n + 1
                    End If
                End If
            Else
                If IsDate(sprChallan_Sheet1.Cells.Get(I, 14).Text) = True Then
                    Dim dtChallanDate As Date = CType(sprChallan_Sheet1.Cells.Get(I, 14).Text, Date)
                    If n = 1 Then
                        dtFirstChallanDate = dtLastChallanDate.AddYears(-1)
                    End If

                    If dtChallanDate > dtLastChallanDate Then
                        dtLastChallanDate = dtChallanDate
                    End If
                    If dtFirstChallanDate > dtChallanDate Then
                        dtFirstChallanDate = dtChallanDate
                    End If
                    n = n + 1
                End If
            End If
        Next
        ' With no dated rows, the start falls back to one year before today. Both dates use the
        ' dd/MM/yyyy pattern so the fields below can be cut out by position.
        Dim StartDate As String = If(n = 1, dtLastChallanDate.AddYears(-1), dtFirstChallanDate).ToString("dd/MM/yyyy")
        Dim EndDate As String = dtLastChallanDate.ToString("dd/MM/yyyy")


        ' Splits each date by position: characters 1-2 give the day, 4-5 the month and the last
        ' four the year, so "15/07/2023" gives "15", "07" and "2023".
        objIE.Document.getElementById("TAN_FROM_DT_DD").Value = Microsoft.VisualBasic.Left(StartDate, 2)
        objIE.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(StartDate, 4, 2)
        objIE.Document.getElementById("TAN_FROM_DT_YY").Value = Microsoft.VisualBasic.Right(StartDate, 4)
        objIE.Document.getElementById("TAN_TO_DT_DD").Value = Microsoft.VisualBasic.Left(EndDate, 2)
        objIE.Document.getElementById("TAN_TO_DT_MM").Value = Mid(EndDate, 4, 2)
        objIE.Document.getElementById("TAN_TO_DT_YY").Value = Microsoft.VisualBasic.Right(EndDate, 4)
        ' Turns on the page's DOWLOADFILE element only after all six date fields have been filled.
        objIE.Document.getElementById("DOWLOADFILE").disabled = False
L0:
        Exit Sub

' Shows the error text and resumes at L0, so the routine ends normally instead of passing the
' error up.
err_Renamed:
        MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description)
        Resume L0
    End Sub

    ''' <summary>
    ''' The Enter key moves focus in a fixed order: Name, PAN, Address1-3, PIN, status, branch,
    ''' residential status and finally the Save button.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteePAN.Focus()
        End If
    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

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


    ''' <summary>
    ''' Enter on the status combo moves on instead of confirming a dropdown choice.
    ''' </summary>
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
    ''' Only hides the panel; the typed values stay until ClearDeducteeMaster runs the next time the
    ''' panel is opened.
    ''' </summary>
    Private Sub btnCancelDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.Click
        grpAddDeductee.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the panel for a new entry. Branch defaults to the current cboBranch text, residential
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
    ''' Inserts one deductee for this assessee under FormNo 27Q. The table read into dtCheck does
    ''' two jobs: it is the duplicate check and it supplies the column layout for NewRow. The same
    ''' SQL text and the table holding the new row are then passed to Connect.UpdateDataSet, after
    ''' which the panel closes and the master list reloads.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
        Dim dtCheck As New DataTable
        Dim drNew As DataRow
        Dim strSql As String
        Call DataGateway.CheckDatabaseConnection()

        ' When CheckPan accepts the PAN, the select is narrowed to that PAN, so any returned row
        ' means a duplicate. When CheckPan rejects it, the wider select still provides the table
        ' shape, and no duplicate check is made.
        If TaxPro_TDS.CheckPan(txtDeducteePAN.Text) = True Then
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27Q' And PAN='" & txtDeducteePAN.Text & "'"
            dtCheck = Connect.GetTable(strSql)
        Else
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27Q'"
            dtCheck = Connect.GetTable(strSql)
        End If
        If TaxPro_TDS.CheckPan(txtDeducteePAN.Text) = True Then
            If dtCheck.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN")
                Exit Sub
            End If
        End If


        ' Fields used only for other deductee types, such as DOB, Sex and dates, are stored as
        ' empty strings.
        drNew = dtCheck.NewRow
        ' Val turns label text that is not numeric into 0.
        drNew("AssesseeNo") = Val(lblAssesseeNo.Text)
        If radYes.Checked = True Then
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
        drNew("FormNo") = "27Q"
        dtCheck.Rows.Add(drNew)
        ' Passes the select used to fill dtCheck together with the table that now holds the added
        ' row.
        Connect.UpdateDataSet(strSql, dtCheck)
        grpAddDeductee.Visible = False
        LoadDeducteeMaster()
        sprEntry_Sheet1.SetActiveCell(2, 1) ' No deductee code when Saved from Non-salary Master then sprEntry DataView not worked

    End Sub

    Private Sub txtDeducteePAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.LostFocus

    End Sub

    ''' <summary>
    ''' Places the panel at a fixed position and size over the grids and clears it, so each opening
    ''' starts blank.
    ''' </summary>
    Private Sub picMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picMaster.Click
        grpAddDeductee.Visible = True
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48
        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 290
        grpAddDeductee.BringToFront()
        ClearDeducteeMaster()
    End Sub

    ''' <summary>
    ''' Reuses the picture-box handler, so the menu and the picture open the panel in exactly the
    ''' same way.
    ''' </summary>
    Private Sub AddNewDeducteeToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
        picMaster_Click(sender, e)
    End Sub

    ''' <summary>
    ''' Hover and leave swap between the Image and BackgroundImage of frmAssesseeIndex.btnImage,
    ''' giving both buttons the same highlight look.
    ''' </summary>
    Private Sub btnCancelDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseHover
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCancelDeductee_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseLeave
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSaveDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseHover
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSaveDeductee_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.MouseLeave
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs)

        ' If the shell launch fails, the error is ignored and nothing is shown to the user.
        On Error Resume Next
        Shell("explorer https://products.example/Temp/TDS%20Corporate%20Excel%20Template%20-%20Non%20Salary.xls", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Updates PAN and DeducteeStatus only for the selected transaction rows, taking values from
    ''' master rows whose name and assessee match. When a row filter is active, only rows visible
    ''' under the filter are checked for selection.
    ''' </summary>
    Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click
        Dim strID As String
        Dim strSqlUnSalaryUpdate As String


        ' Both a quarter and a return type must be chosen before anything runs.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim fv As HideRowFilter
        ' The code treats a Nothing result as no active filter and then scans every non-empty row;
        ' otherwise it walks only the row indexes the filter lets through.
        fv = sprTransDetails_Sheet1.RowFilter
        Dim IsRowFilter() As Integer = fv.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question + vbYesNo) = vbNo Then Exit Sub


        Dim Row As Integer
        strID = ""
        ' With no selection at all, nothing happens: no update, no grid reload and no message.
        If (sprTransDetails_Sheet1.IsBlockSelected Or sprTransDetails_Sheet1.SelectionCount > 0) Then
            If IsRowFilter Is Nothing Then
                For Row = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(Row) Then
                        ' For Revised returns, only rows marked "Add" in column 1 are collected.
                        ' Column 0 holds the transaction ID, and IDs are joined like "12, 15, 20".
                        If cboReturnType.Text = "Revised" Then
                            If sprTransDetails_Sheet1.Cells(Row, 1).Text = "Add" Then
                                If strID = "" Then
                                    strID = sprTransDetails_Sheet1.Cells(Row, 0).Text
                                Else
                                    strID = strID & ", " & sprTransDetails_Sheet1.Cells(Row, 0).Text
                                End If
                            End If
                        Else
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(Row, 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(Row, 0).Text
                            End If
                        End If
                    End If
                Next Row
            Else
                For Row = 0 To IsRowFilter.Length - 1
                    If sprTransDetails_Sheet1.IsAnyCellInRowSelected(IsRowFilter(Row)) Then
                        If cboReturnType.Text = "Revised" Then
                            If sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 1).Text = "Add" Then
                                If strID = "" Then
                                    strID = sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                                Else
                                    strID = strID & ", " & sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                                End If
                            End If
                        Else
                            If strID = "" Then
                                strID = sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                            Else
                                strID = strID & ", " & sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                            End If
                        End If
                    End If
                Next Row
            End If
            If strID <> "" Then
                ' Non-integer entries are dropped here. If none remain, the UPDATE is skipped and
                ' no success message appears, though the grid still reloads.
                strID = ToNumericIDList(strID)
                If strID <> "" Then

                    Dim strTransTable As String
                    ' The transaction table is per tax year and quoted in each dialect's style:
                    ' brackets when not MySQL, backticks for MySQL.
                    If TaxPro_TDS.blnIsMySql = False Then
                        strTransTable = "[TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
                    Else
                        strTransTable = "`TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
                    End If
                    Dim strDeducteeMaster As String = "TDS_DeducteeDetails"

                    ' Builds one of two UPDATE forms. MySQL lists both tables after UPDATE; the
                    ' other dialect uses UPDATE ... SET ... FROM the master. Both join on
                    ' DeducteeName and AssesseeNo, restrict the master to 27Q, and restrict
                    ' transactions to this assessee and the collected IDs.
                    strSqlUnSalaryUpdate = "Update " & strTransTable & If(TaxPro_TDS.blnIsMySql, ", " & strDeducteeMaster, "") & " Set " & strTransTable & ".PAN =" & strDeducteeMaster & ".PAN ,"
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & strTransTable & ".DeducteeStatus=" & strDeducteeMaster & ".Status  "
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & If(TaxPro_TDS.blnIsMySql, "", "From " & strDeducteeMaster)
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & " Where " & strTransTable & ".DeducteeName = " & strDeducteeMaster & ".DeducteeName   and "
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & strTransTable & ".AssesseeNo = " & strDeducteeMaster & ".AssesseeNo   "
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & "And " & strDeducteeMaster & ".FormNo ='27Q'   And " & strTransTable & ".AssesseeNo =" & lblAssesseeNo.Text
                    strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & " And " & strTransTable & ".ID IN(" & strID & ")"

                    Connect.RunSql(strSqlUnSalaryUpdate)
                End If
            End If
            ' Reloads the transactions so the new PAN and status values appear in the grid.
            LoadAllTransaction(False)
            If strID <> "" Then MsgBox("PAN and Status Updated for the selected records from Deductee Master")
        End If
    End Sub

    ''' <summary>
    ''' Same update as the selected-rows version, but it ignores the selection. It takes every
    ''' non-empty row, or every row the active filter lets through, again limited to "Add" rows for
    ''' Revised returns.
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles UpdatePANForToolStripMenuItem.Click
        Dim strID As String
        Dim strSqlUnSalaryUpdate As String


        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim fv As HideRowFilter
        fv = sprTransDetails_Sheet1.RowFilter
        Dim IsRowFilter() As Integer = fv.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", MsgBoxStyle.Question + vbYesNo) = vbNo Then Exit Sub


        Dim Row As Integer
        strID = ""
        ' No block-selection check here, so with rows present the update always targets the whole
        ' current set.
        If IsRowFilter Is Nothing Then
            For Row = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                If cboReturnType.Text = "Revised" Then
                    If sprTransDetails_Sheet1.Cells(Row, 1).Text = "Add" Then
                        If strID = "" Then
                            strID = sprTransDetails_Sheet1.Cells(Row, 0).Text
                        Else
                            strID = strID & ", " & sprTransDetails_Sheet1.Cells(Row, 0).Text
                        End If
                    End If
                Else
                    If strID = "" Then
                        strID = sprTransDetails_Sheet1.Cells(Row, 0).Text
                    Else
                        strID = strID & ", " & sprTransDetails_Sheet1.Cells(Row, 0).Text
                    End If
                End If
            Next Row
        Else
            For Row = 0 To IsRowFilter.Length - 1
                If cboReturnType.Text = "Revised" Then
                    If sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 1).Text = "Add" Then
                        If strID = "" Then
                            strID = sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                        Else
                            strID = strID & ", " & sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                        End If
                    End If
                Else
                    If strID = "" Then
                        strID = sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                    Else
                        strID = strID & ", " & sprTransDetails_Sheet1.Cells(IsRowFilter(Row), 0).Text
                    End If
                End If
            Next Row
        End If

        If strID <> "" Then
            strID = ToNumericIDList(strID)
            If strID <> "" Then

                Dim strTransTable As String
                If TaxPro_TDS.blnIsMySql = False Then
                    strTransTable = "[TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "]"
                Else
                    strTransTable = "`TDSForm144_NonResidentTDSTransaction_" & TaxPro_TDS.strTaxYear & "`"
                End If
                Dim strDeducteeMaster As String = "TDS_DeducteeDetails"

                strSqlUnSalaryUpdate = "Update " & strTransTable & If(TaxPro_TDS.blnIsMySql, ", " & strDeducteeMaster, "") & " Set " & strTransTable & ".PAN =" & strDeducteeMaster & ".PAN ,"
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & strTransTable & ".DeducteeStatus=" & strDeducteeMaster & ".Status  "
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & If(TaxPro_TDS.blnIsMySql, "", "From " & strDeducteeMaster)
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & " Where " & strTransTable & ".DeducteeName = " & strDeducteeMaster & ".DeducteeName   and "
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & strTransTable & ".AssesseeNo = " & strDeducteeMaster & ".AssesseeNo   "
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & "And " & strDeducteeMaster & ".FormNo ='27Q'   And " & strTransTable & ".AssesseeNo =" & lblAssesseeNo.Text
                strSqlUnSalaryUpdate = strSqlUnSalaryUpdate & " And " & strTransTable & ".ID IN(" & strID & ")"

                Connect.RunSql(strSqlUnSalaryUpdate)
            End If
        End If
        ' Reloads even when no IDs were collected, but the message appears only when an ID list
        ' remained.
        LoadAllTransaction(False)
        If strID <> "" Then MsgBox("PAN and Status Updated Successfully from Deductee Master.")
    End Sub

    ''' <summary>
    ''' Splits on commas, trims each part, and keeps only parts that parse as Long, rewritten in
    ''' invariant form and rejoined with ", ". For example, "12, abc, 0015" becomes "12, 15", and
    ''' empty input gives "".
    ''' </summary>
    Private Function ToNumericIDList(ByVal strID As String) As String
        Dim lstID As New System.Collections.Generic.List(Of String)
        Dim lngID As Long
        For Each strPart As String In strID.Split(","c)
            If Long.TryParse(strPart.Trim(), lngID) Then
                lstID.Add(lngID.ToString(System.Globalization.CultureInfo.InvariantCulture))
            End If
        Next
        Return String.Join(", ", lstID)
    End Function

    ''' <summary>
    ''' Loads all receiving banks into dtBank and makes column 29 of the challan sheet a searchable
    ''' combo whose stored value is the bank ID. blnFillBankCombo is raised while the cell type is
    ''' swapped so sprChallan_ComboSelChange ignores events fired during the rebuild.
    ''' </summary>
    Private Sub FillBankCombo()
        Dim strSql As String = ""
        blnFillBankCombo = True
        strSql = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"
        dtBank = Connect.GetTable(strSql)
        If dtBank.Rows.Count = 0 Then Exit Sub
        Dim arrBank(dtBank.Rows.Count - 1) As String
        Dim i As Integer = 0
        ' Editable with multi-character search and suggest-append over the list items, shown 600
        ' wide and 25 rows deep.
        Dim cboCellType As New ComboBoxCellType
        cboCellType.Editable = True
        cboCellType.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cboCellType.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        cboCellType.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        cboCellType.ListWidth = 600
        cboCellType.MaxDrop = 25
        Dim n As Integer = dtBank.Rows.Count - 1
        Dim strBank(n) As String
        Dim strID(n) As String
        For i = 0 To dtBank.Rows.Count - 1
            ' Names and IDs go into parallel arrays, so item i's text and item data come from the
            ' same bank row. DBNull values become empty strings.
            strBank(i) = If(IsDBNull(dtBank.Rows(i).Item("BankBranchName")), "", dtBank.Rows(i).Item("BankBranchName"))
            strID(i) = If(IsDBNull(dtBank.Rows(i).Item("ID")), "", dtBank.Rows(i).Item("ID")).ToString
        Next i
        cboCellType.Items = strBank
        cboCellType.ItemData = strID
        ' Making ItemData the editor value means the cell yields the bank ID rather than the
        ' display name, which is what ComboSelChange looks up.
        cboCellType.EditorValue = EditorValue.ItemData


        With sprChallan_Sheet1

            .Columns.Get(29).CellType = cboCellType
        End With
        blnFillBankCombo = False

    End Sub

    ''' <summary>
    ''' Reacts only to the bank column. It reads the chosen bank ID from the editor, finds that ID
    ''' in dtBank and writes the bank's BSRCODE, or an empty string for DBNull, into column 12 of
    ''' the same row.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        ' Any runtime error is ignored and execution continues at the next statement.
        On Error Resume Next
        Dim SelectedValue As String
        If e.Column = 29 Then     'bank
            ' Skips events raised while FillBankCombo is rebuilding the column, and skips them
            ' when no bank list has been loaded.
            If blnFillBankCombo = True Then Exit Sub
            If dtBank Is Nothing Then Exit Sub
            If dtBank.Rows.Count = 0 Then Exit Sub

            SelectedValue = sprChallan_Sheet1.Columns.Get(29).Editor.GetEditorValue
            If (SelectedValue = "") Or (SelectedValue Is Nothing) Then Exit Sub
            ' The ID is placed straight into a DataTable.Select filter expression, so it must be a
            ' value that the expression accepts as a number.
            If dtBank.Select("ID=" & SelectedValue).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = If(IsDBNull(dtBank.Select("ID=" & SelectedValue)(0).Item("BSRCODE")), "", dtBank.Select("ID=" & SelectedValue)(0).Item("BSRCODE"))
            End If

        End If

    End Sub

    ''' <summary>
    ''' The dropdown is rebuilt only when FillBankCombo runs, so banks added elsewhere appear only
    ''' after this refresh.
    ''' </summary>
    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        FillBankCombo()
    End Sub

    ''' <summary>
    ''' Opens the bank master window without blocking; its changes reach the challan dropdown only
    ''' after a refresh.
    ''' </summary>
    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()
    End Sub
End Class
