' Handles the deductee-entry and challan-status actions of the non-salary TCS form. These actions
' clear or refill fields on selected transaction rows, print and export the sheets, add deductees
' to the master, and fill the online challan-status page in Internet Explorer. Both bulk actions
' follow one pattern: they collect the ID column of the selected rows, honouring any row filter
' and, for Revised returns, taking only rows marked Add. They then check that the list holds only
' digits and commas, run one UPDATE on the year's transaction table, and reload the sheet with
' LoadAllTransaction. The table name is quoted with brackets or backticks according to blnIsMySql.
' The deductee panel is opened by picMaster_Click, walked through with the Enter key, and saved by
' btnSaveDeductee_Click, which reloads the master list.
Imports FarPoint.Win.Spread
Imports System.Web
Imports SHDocVw
Imports System.Runtime.InteropServices
Imports System.Text.RegularExpressions
Imports System.Security.Cryptography
Imports Newtonsoft
Imports System.Data.OleDb
Imports System.Data.SqlClient
Imports System
Imports RestSharp
Imports MySql.Data.MySqlClient
Imports System.ComponentModel

Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Resets challan tagging on the selected transaction rows so they can be put into a challan
    ''' again. It asks for confirmation first and does nothing until a quarter and return type are
    ''' chosen.
    ''' </summary>
    Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
        On Error GoTo errHandler
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strUpdateQry As String

        Dim rowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        ' When GetIntersectedFilteredInRows returns Nothing, the loop below checks every non-empty
        ' row. Otherwise it checks only the row indexes in this array.
        Dim myArray() As Integer = rowFilter.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
            If cboReturnType.Text = "Revised" Then
                MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
            End If

            Dim strSelCond As String = ""
            Dim strSelID As String = ""
            ' Nothing is collected unless some cells are selected. A row counts when any of its
            ' cells is selected, and its ID is read from column 0.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If myArray Is Nothing Then
                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                            ' For a Revised return, only rows whose column 1 reads "Add" qualify,
                            ' as the message above warns. Other rows keep their status.
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    ' IDs are joined with ", ", so selected rows with IDs 12 and
                                    ' 15 give "12, 15".
                                    If strSelID = "" Then
                                        strSelID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If strSelID = "" Then
                                    strSelID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If

                        End If
                    Next
                Else
                    ' Same collection as above, but only over the filtered-in row indexes.
                    For i = 0 To myArray.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(myArray(i)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(myArray(i), 1).Text = "Add" Then
                                    If strSelID = "" Then
                                        strSelID = sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                    Else
                                        strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                    End If
                                End If
                            Else

                                If strSelID = "" Then
                                    strSelID = sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                Else
                                    strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                End If
                            End If

                        End If
                    Next i

                End If
                If strSelID <> "" Then

                    ' The list goes straight into the IN clause, so it is used only if it is
                    ' digits separated by commas. "12, 15" passes, while "12, A3" skips the update
                    ' entirely.
                    If Regex.IsMatch(strSelID, "^\s*[0-9]+(\s*,\s*[0-9]+)*\s*$") Then
                        If GalreRen_TDS.blnIsMySql = False Then

                            ' Unlinks each row from its challan by setting TagedChallanID to 0 and
                            ' marks it NotPrepared. The table is per tax year and quoted the way
                            ' SQL Server or MySQL expects.
                            strUpdateQry = "Update [TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "] " & _
                                          "Set TagedChallanID=0 , ChallanStatus='NotPrepared' " & _
                                          "Where ID IN(" & strSelID & ")"
                        Else
                            strUpdateQry = "Update `TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "` " & _
                                        "Set TagedChallanID=0 , ChallanStatus='NotPrepared' " & _
                                        "Where ID IN(" & strSelID & ")"
                        End If
                        Connect.RunSql(strUpdateQry)
                    End If
                End If

                ' The reload shows the new status in the sheet, and this step and the message run
                ' whether or not an update was made.
                LoadAllTransaction(False)
                MsgBox("Challan Status Updated for the selected records.")
            End If
        End If

        Exit Sub
' A failure in any step above lands here and is reported with the method's name.
errHandler:
        MsgBox("Error at frm143_NonSalaryTCS : ClearChallanStatusForSelectedTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub btnF11_Click(sender As Object, e As EventArgs) Handles btnF11.Click

        On Error GoTo errHandler

        Exit Sub
errHandler:

        MsgBox("Error at frm143_NonSalaryTCS : btnF11_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub sprChallan_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
        ' Advance is raised when the cursor moves past the edge of the sheet. Moving forward adds
        ' one blank row, so challan entry can continue without a separate add step.
        If e.AdvanceNext = True Then
            sprChallan_Sheet1.RowCount = sprChallan_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprEntry_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEntry.CellClick


    End Sub


    Private Sub PreviewPrintTableToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
        ' The print title carries deductor, financial year, quarter and return type so each
        ' printout identifies its return.
        PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")

    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")

    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ExportSpreadsheetToExcel(sprTransDetails)

    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(sender As Object, e As EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(sprChallan)
    End Sub

    Private Sub txtPRMobileNo_TextChanged(sender As Object, e As EventArgs)

    End Sub

    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(sender As Object, e As EventArgs)
        On Error GoTo ErrHandle

        DownLoadCINFileIE()

        Exit Sub
ErrHandle:
        MsgBox("Error at frm143_NonSalaryTCS : DownloadChallanFileExternallyWithIEToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub DownLoadCINFileIE()
        ' A step that fails, such as a field missing from the page, stops the download and
        ' reports the error.
        On Error GoTo ErrHandle
        ' Opens a visible Internet Explorer window sized like this form and walks it through the
        ' challan-status pages. The window is left open for the user to finish.
        Dim ieApp As New InternetExplorer
        Dim strURL As String

        ieApp.Left = 0
        ieApp.Top = 0
        strURL = "https://tin.tin.nsdl.com/oltas/index.html"

        ieApp.Visible = True
        ieApp.AddressBar = False
        ieApp.Width = Me.Width
        ieApp.Height = Me.Height
        ieApp.Visible = True

        Dim vtEmpty As Long = 0
        Dim strFrom As String = ""
        ' Navigate receives an empty flags value, no target frame and no post data, plus a
        ' form-encoded content-type header.
        Dim ContentType As String = "Content-Type: application/x-www-form-urlencoded" & Chr(13) & Chr(10)

        ieApp.Navigate(strURL, vtEmpty, strFrom, String.Empty, ContentType)

        ' Waits with DoEvents so this form keeps responding. Busy is polled first, then ReadyState
        ' until the document is complete, and only then are its fields read.
        Do While ieApp.Busy
            Application.DoEvents()
        Loop
        Do While ieApp.ReadyState <> tagREADYSTATE.READYSTATE_COMPLETE
            Application.DoEvents()
        Loop

        ''**************** Form 1 TAN ************'''''
        ieApp.Document.Forms("form4").elements("submit").click()

        ' After form4 is submitted, the next page loads and the same two waits run again. Err is
        ' cleared first, so only an error recorded during this wait ends it early.
        Do While ieApp.Busy
            Application.DoEvents()
        Loop
        Err.Clear()
        Do While ieApp.ReadyState <> tagREADYSTATE.READYSTATE_COMPLETE
            If Err.Number <> 0 Then Exit Do
            Application.DoEvents()
        Loop

        ' The TAN is taken from frmAssesseeIndex, not from this form.
        ieApp.Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString

        Dim msFrom As New Date

        msFrom = "01/04/" & Strings.Left(lblFY.Text, 4)

        Dim msToday As Date
        msToday = Date.Today

        Dim Cnt As Integer
        ' m counts dated challans plus one, so m = 1 after the loop means no challan row had a
        ' date in column 14.
        Dim m As Integer = 1

        ' Scans column 14 of each challan row and widens the date range to cover every dated
        ' challan.
        For Cnt = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1

            ' For a Revised return, only rows with column 2 filled are used. The range starts one
            ' year before today and never ends before today. For example, today 15/07/2024 with
            ' challans of 20/03/2023 and 01/06/2024 gives 20/03/2023 to 15/07/2024.
            If cboReturnType.Text = "Revised" Then
                If sprChallan_Sheet1.Cells(Cnt, 2).Text <> "" Then

                    If IsDate(sprChallan_Sheet1.Cells(Cnt, 14).Text) = True Then

                        Dim myDate As Date
                        myDate = CDate(sprChallan_Sheet1.Cells(Cnt, 14).Text)
                        If m = 1 Then
                            msFrom = msToday.AddYears(-1)
                        End If

                        If myDate > msToday Then
                            msToday = myDate
                        End If
                        If msFrom > myDate Then
                            msFrom = myDate
                        End If
                        m = m + 1
                    End If
                End If
            Else
                ' Otherwise the range runs exactly from the earliest to the latest challan date.
                ' For example, 10/05/2023, 02/08/2023 and 15/06/2023 give 10/05/2023 to
                ' 02/08/2023.
                If IsDate(sprChallan_Sheet1.Cells(Cnt, 14).Text) = True Then

                    Dim myDate As Date
                    myDate = CDate(sprChallan_Sheet1.Cells(Cnt, 14).Text)
                    If m = 1 Then
                        msToday = myDate
                        msFrom = myDate
                    End If

                    If myDate > msToday Then
                        msToday = myDate
                    End If
                    If msFrom > myDate Then
                        msFrom = myDate
                    End If
                    m = m + 1
                End If
            End If


        Next Cnt

        ' The range sent to the site runs from msFrom up to msToday. With no dated challan it runs
        ' from one year before msToday, so 15/07/2024 gives 15/07/2023 to 15/07/2024.
        Dim strFD As String = If(m = 1, msToday.AddYears(-1), msFrom).ToString("dd/MM/yyyy")
        ' Both dates use the dd/MM/yyyy pattern, so day, month and year are cut at fixed positions
        ' below. For example, 05/08/2023 gives 05, 08 and 2023.
        Dim strTD As String = msToday.ToString("dd/MM/yyyy")

        ''**************** Form 2 Period ************''
        ieApp.Document.getElementById("TAN_FROM_DT_DD").Value = Strings.Left(strFD, 2)
        ieApp.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(strFD, 4, 2)
        ieApp.Document.getElementById("TAN_FROM_DT_YY").Value = Strings.Right(strFD, 4)
        ieApp.Document.getElementById("TAN_TO_DT_DD").Value = Strings.Left(strTD, 2)
        ieApp.Document.getElementById("TAN_TO_DT_MM").Value = Mid(strTD, 4, 2)
        ieApp.Document.getElementById("TAN_TO_DT_YY").Value = Strings.Right(strTD, 4)
        ' The download button is only enabled, not pressed, so the user completes the download in
        ' the open window.
        ieApp.Document.getElementById("DOWLOADFILE").disabled = False

        Exit Sub
ErrHandle:
        MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description)

    End Sub

    ''' <summary>
    ''' Enter (key code 13) moves focus along the deductee panel: name, PAN, three address lines,
    ''' PIN, status, branch, residential status, then the Save button. The handlers below continue
    ''' this chain.
    ''' </summary>
    Private Sub txtName_KeyDown(sender As Object, e As KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = 13 Then
            txtDeducteePAN.Focus()
        End If
    End Sub

    Private Sub txtName_TextChanged(sender As Object, e As EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtDeducteePAN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteePAN.KeyDown
        If e.KeyCode = 13 Then
            txtAddress1.Focus()
        End If
    End Sub

    Private Sub txtAddress1_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = 13 Then
            txtAddress2.Focus()
        End If
    End Sub

    Private Sub txtAddress2_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = 13 Then
            txtAddress3.Focus()
        End If
    End Sub

    Private Sub txtAddress3_KeyDown(sender As Object, e As KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = 13 Then
            txtDeducteePIN.Focus()
        End If
    End Sub

    Private Sub txtDeducteePIN_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteePIN.KeyDown
        If e.KeyCode = 13 Then
            cboDeducteeStatus.Focus()
        End If
    End Sub

    Private Sub cboDeducteeStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboDeducteeStatus.KeyDown
        If e.KeyCode = 13 Then
            txtDeducteeBranch.Focus()
        End If
    End Sub

    Private Sub txtDeducteeBranch_KeyDown(sender As Object, e As KeyEventArgs) Handles txtDeducteeBranch.KeyDown
        If e.KeyCode = 13 Then
            cboResStatus.Focus()
        End If
    End Sub

    Private Sub cboResStatus_KeyDown(sender As Object, e As KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = 13 Then
            btnSaveDeductee.Focus()
        End If
    End Sub

    Private Sub btnCancelDeductee_Click(sender As Object, e As EventArgs) Handles btnCancelDeductee.Click
        ' Hides the panel without saving. The fields keep their text until ClearDeducteeMaster
        ' runs when the panel is next opened.
        grpAddDeductee.Visible = False
    End Sub

    ''' <summary>
    ''' Resets the panel for a new entry. Branch defaults to the form's selected branch, residential
    ''' status to the first item, and PAN verified to No.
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
    ''' Adds one deductee for this assessee under form 27EQ and refreshes the master list.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(sender As Object, e As EventArgs) Handles btnSaveDeductee.Click
        On Error GoTo ErrHandl

        Dim dtDeducteeDtls As New DataTable
        Dim strSelQry As String

        ' The connection is checked before any query runs.
        DataGateway.CheckDatabaseConnection()

        ' A PAN that passes CheckPan narrows the query to that PAN, so an existing entry is
        ' detected and rejected below. Otherwise the query returns all of the assessee's 27EQ
        ' deductees and no duplicate check is made, so entries with a failing PAN can be added
        ' repeatedly.
        If GalreRen_TDS.CheckPan(txtDeducteePAN.Text) Then
            strSelQry = "Select * From TDS_DeducteeDetails" & _
                        " Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27EQ' And PAN='" & txtDeducteePAN.Text & "'"

        Else
            strSelQry = "Select * From TDS_DeducteeDetails" & _
                        " Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27EQ'"
        End If


        ' The table read here supplies the columns for the new row. The same query text is later
        ' handed to UpdateDataSet to write it back.
        dtDeducteeDtls = Connect.GetTable(strSelQry)

        If GalreRen_TDS.CheckPan(txtDeducteePAN.Text) Then
            If dtDeducteeDtls.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN")
                Exit Sub
            End If

        End If
        Dim dr As DataRow

        dr = dtDeducteeDtls.NewRow

        ' Val turns the assessee number label into a number, and a non-numeric label gives 0.
        dr("AssesseeNo") = Val(lblAssesseeNo.Text)

        If radYes.Checked = True Then
            dr("PANVerified") = 1
        Else
            dr("PANVerified") = 0
        End If
        dr("Branch") = txtDeducteeBranch.Text
        ' Fields this form doesn't collect are stored as empty strings.
        dr("DeducteeID") = ""
        dr("DeducteeName") = txtName.Text
        dr("PAN") = txtDeducteePAN.Text
        dr("Status") = cboDeducteeStatus.Text
        dr("Address1") = txtAddress1.Text
        dr("Address2") = txtAddress2.Text
        dr("Address3") = txtAddress3.Text
        dr("Pin") = txtDeducteePIN.Text
        dr("DOB") = ""
        dr("Sex") = ""
        dr("Designation") = ""
        dr("JoiningDate") = ""
        dr("LeavingDate") = ""
        dr("ResStatus") = cboResStatus.Text
        dr("FormNo") = "27EQ"


        dtDeducteeDtls.Rows.Add(dr)

        Connect.UpdateDataSet(strSelQry, dtDeducteeDtls)
        grpAddDeductee.Visible = False

        ' The list is reloaded so the new deductee can be chosen. The active cell is then set to
        ' row 2, column 1 of the entry sheet.
        LoadDeducteeMaster()
        sprEntry_Sheet1.SetActiveCell(2, 1)

        Exit Sub
ErrHandl:
        MsgBox("Error at frm143_NonSalaryTCS : btnSaveDeductee_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub txtDeducteePAN_LostFocus(sender As Object, e As EventArgs) Handles txtDeducteePAN.LostFocus

    End Sub

    Private Sub picMaster_Click(sender As Object, e As EventArgs) Handles picMaster.Click
        On Error GoTo errHandler
        grpAddDeductee.Visible = True
        ' Places the panel at a fixed position and size over the form, brings it above other
        ' controls, then clears its fields.
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48

        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 290
        grpAddDeductee.BringToFront()
        ClearDeducteeMaster()

        Exit Sub
errHandler:
        MsgBox("Error at frm143_NonSalaryTCS : picMaster_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

    Private Sub AddNewDeducteeToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
        ' The menu item opens the same panel as the picture button.
        picMaster_Click(sender, e)
    End Sub

    Private Sub btnCancelDeductee_MouseHover(sender As Object, e As EventArgs) Handles btnCancelDeductee.MouseHover
        ' Hovering shows frmAssesseeIndex.btnImage's Image as the background, and leaving restores
        ' its BackgroundImage. The Save button does the same below.
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnCancelDeductee_MouseLeave(sender As Object, e As EventArgs) Handles btnCancelDeductee.MouseLeave
        btnCancelDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub

    Private Sub btnSaveDeductee_MouseHover(sender As Object, e As EventArgs) Handles btnSaveDeductee.MouseHover
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub

    Private Sub btnSaveDeductee_MouseLeave(sender As Object, e As EventArgs) Handles btnSaveDeductee.MouseLeave
        btnSaveDeductee.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(sender As Object, e As EventArgs)
        ' Opens the template address through explorer, which hands it to the default browser. Any
        ' error is ignored by Resume Next.
        On Error Resume Next

        Shell("explorer https://products.example/Temp/TDS%20Corporate%20Excel%20Template%20-%20Non%20Salary.xls", AppWinStyle.MaximizedFocus)

    End Sub


    ''' <summary>
    ''' Copies PAN and deductee status from the deductee master into the selected transaction rows,
    ''' matching them by deductee name.
    ''' </summary>
    Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click
        On Error GoTo errHandler
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strUpdateQry As String

        Dim rowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim myArray() As Integer = rowFilter.GetIntersectedFilteredInRows()

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", vbQuestion + vbYesNo) = MsgBoxResult.Yes Then
            Dim strSelID As String = ""
            ' Rows are collected exactly as when clearing challan status. Only filtered-in rows
            ' are used when the filter returns them, only Add rows for a Revised return, and IDs
            ' come from column 0.
            If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
                If myArray Is Nothing Then
                    For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                    If strSelID = "" Then
                                        strSelID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If
                                End If
                            Else
                                If strSelID = "" Then
                                    strSelID = sprTransDetails_Sheet1.Cells(i, 0).Text
                                Else
                                    strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(i, 0).Text
                                End If
                            End If

                        End If
                    Next
                Else
                    For i = 0 To myArray.Length - 1
                        If sprTransDetails_Sheet1.IsAnyCellInRowSelected(myArray(i)) Then
                            If cboReturnType.Text = "Revised" Then
                                If sprTransDetails_Sheet1.Cells(myArray(i), 1).Text = "Add" Then
                                    If strSelID = "" Then
                                        strSelID = sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                    Else
                                        strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                    End If
                                End If
                            Else

                                If strSelID = "" Then
                                    strSelID = sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                Else
                                    strSelID = strSelID & ", " & sprTransDetails_Sheet1.Cells(myArray(i), 0).Text
                                End If
                            End If

                        End If
                    Next i

                End If
                If strSelID <> "" Then

                    ' Same digits-and-commas check before the list goes into the IN clause.
                    If Regex.IsMatch(strSelID, "^\s*[0-9]+(\s*,\s*[0-9]+)*\s*$") Then
                        Dim strTxnTbl As String
                        If GalreRen_TDS.blnIsMySql = False Then
                            strTxnTbl = "[TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "]"
                        Else
                            strTxnTbl = "`TDSForm143_NonSalaryTCSTransaction_" & GalreRen_TDS.strTaxYear & "`"
                        End If
                        Dim strRecTbl As String
                        strRecTbl = "TDS_DeducteeDetails"


                        ' SQL Server gets UPDATE … SET … FROM master WHERE …, while MySQL gets a
                        ' multi-table UPDATE txn, master SET … WHERE …. Both join on DeducteeName
                        ' and AssesseeNo, use only 27EQ master entries, and touch only this
                        ' assessee's selected IDs. A row with no master entry of the same name is
                        ' left unchanged. If several entries share the name, the query doesn't
                        ' choose which one supplies the values.
                        strUpdateQry = "Update " & strTxnTbl & If(GalreRen_TDS.blnIsMySql, ", " & strRecTbl, "") & " Set " & _
                              "" & strTxnTbl & ".PAN =" & strRecTbl & ".PAN ,".ToString & _
                              "" & strTxnTbl & ".DeducteeStatus=" & strRecTbl & ".Status  " & _
                              If(GalreRen_TDS.blnIsMySql, "", "From " & strRecTbl) & _
                              " Where " & _
                              "" & strTxnTbl & ".DeducteeName = " & strRecTbl & ".DeducteeName  " & _
                              " and " & strTxnTbl & ".AssesseeNo = " & strRecTbl & ".AssesseeNo  " & _
                              " And " & strRecTbl & ".FormNo ='27EQ'  " & _
                              " And " & strTxnTbl & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & strTxnTbl & ".ID IN(" & strSelID & ")"

                        Connect.RunSql(strUpdateQry)
                    End If
                End If

                LoadAllTransaction(False)
                ' The message is shown only when at least one ID was collected.
                If strSelID <> "" Then MsgBox("PAN and Status Updated for the selected records from Deductee Master")
            End If
        End If

        Exit Sub
errHandler:
        MsgBox("Error at frm143_NonSalaryTCS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    End Sub

End Class
