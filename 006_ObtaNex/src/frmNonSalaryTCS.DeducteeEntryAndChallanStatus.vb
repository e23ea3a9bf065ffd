' Handles the non-salary TCS form's transaction grid, challan grid and its panel for adding a
' deductee. The two menu actions for selected transactions work the same way. They collect the IDs
' of the selected rows, taking only rows the active filter lets through and, for a Revised return,
' only rows marked "Add". They then run one UPDATE against the per-year transaction table, quoted
' with brackets or backticks according to blnIsMySql, and reload the grid through
' LoadAllTransaction. Another action drives a browser window to the challan status site, filling
' in the TAN and a date range taken from the challan grid. Pressing Enter moves focus through the
' deductee fields in a fixed order, and saving inserts a 27EQ master row and reloads the master.
Imports System.Data.OleDb
Imports System.Data
Imports System.Math
Imports System.Net.Mail
Imports MySql.Data.MySqlClient
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Excel
Imports SHDocVw
Imports System.IO.Compression
Imports RestSharp
Imports iTextSharp.text.pdf
Imports iTextSharp.text
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports FarPoint.Win.Spread

Partial Public Class frmNonSalaryTCS
  Inherits System.Windows.Forms.Form

  ''' <summary>
  ''' Detaches the selected transactions from their challans by setting TagedChallanID to 0 and
  ''' ChallanStatus to NotPrepared. A quarter and a return type must both be selected before
  ''' anything runs.
  ''' </summary>
  Private Sub ClearChallanStatusForSelectedTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ClearChallanStatusForSelectedTransactionToolStripMenuItem.Click
    On Error GoTo ErrPart2

    Dim StrSQL As String
    If cboQuarter.SelectedIndex = -1 _
      Or cboReturnType.SelectedIndex = -1 Then
      MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
      Exit Sub
    End If

    ' When the filter gives Nothing, the loop below scans every non-empty row by index. Otherwise
    ' it scans only the rows that pass the filter, so a selected row that the filter hides is
    ' never collected.
    Dim rowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
    Dim filteredInRows() As Integer = rowFilter.GetIntersectedFilteredInRows()


    If MsgBox("Do you want to Clear the Challan Status for the Selected Records. This may create the Balance amount in the Challan to which it relates.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
      If cboReturnType.Text = "Revised" Then
        MsgBox("In case of Revised Return Challan status will be change only for the Newly Added Records only", MsgBoxStyle.Information)
      End If

      Dim SelectID As String = ""
      ' Builds a comma-separated list of the IDs in column 0 of the collected rows, for example
      ' "12, 15, 31".
      Dim str27DID As String = ""
      ' With no cell or block selected, the update, the reload and the confirmation message are
      ' all skipped.
      If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
        If filteredInRows Is Nothing Then
          For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then


              ' For a Revised return only rows whose column 1 reads "Add" are collected, matching
              ' the notice shown above. Every other return type takes every selected row.
              If cboReturnType.Text = "Revised" Then
                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                  If str27DID = "" Then
                    str27DID = sprTransDetails_Sheet1.Cells(i, 0).Text
                  Else
                    str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(i, 0).Text
                  End If
                End If
              Else
                If str27DID = "" Then
                  str27DID = sprTransDetails_Sheet1.Cells(i, 0).Text
                Else
                  str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(i, 0).Text
                End If
              End If

            End If
          Next i
        Else
          ' filteredInRows(i) is a sheet row index, not a position in the grid, so each cell is
          ' read through it.
          For i As Integer = 0 To filteredInRows.Length - 1
            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredInRows(i)) Then
              If cboReturnType.Text = "Revised" Then
                If sprTransDetails_Sheet1.Cells(filteredInRows(i), 1).Text = "Add" Then
                  If str27DID = "" Then
                    str27DID = sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                  Else
                    str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                  End If
                End If
              Else
                If str27DID = "" Then
                  str27DID = sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                Else
                  str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                End If
              End If
            End If
          Next i
        End If

        If str27DID <> "" Then

          If str27DID <> "" Then
            ' Each ID is passed through Val and CLng, so the IN list holds only whole numbers. For
            ' example, " 12" becomes 12, "abc" becomes 0 and "7.6" becomes 8.
            str27DID = String.Join(", ", Array.ConvertAll(str27DID.Split(","c), Function(strID) CStr(CLng(Val(strID)))))
            ' The table name carries the financial year from lblFY. Brackets quote it for the
            ' non-MySQL database and backticks quote it for MySQL.
            If blnIsMySql = False Then
              StrSQL = "Update [TDS_NonSalaryTCSTransaction_" + lblFY.Text + "] Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" + str27DID + ")"
            Else
              StrSQL = "Update `TDS_NonSalaryTCSTransaction_" + lblFY.Text + "` Set TagedChallanID=0 , ChallanStatus='NotPrepared' Where ID IN(" + str27DID + ")"
            End If
            RunSql(StrSQL)
          End If
        End If

        ' Reloads the grid so it shows the new status. This runs whenever a selection exists, even
        ' if no ID was collected.
        LoadAllTransaction(False)

        MsgBox("Challan Status Updated for the selected records.")
      End If
    End If


quickEnd:
    Exit Sub

' Any runtime error in the method lands here, and its description is shown. Resume then leaves
' through quickEnd.
ErrPart2:
    MsgBox("Error at frmNonSalaryTCS : ClearChallanStatusForSelectedTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub

  ''' <summary>
  ''' Opens the Form27D window as a sibling child of the same MDI parent, for the current assessee,
  ''' with the corporate option checked.
  ''' </summary>
  Private Sub btnF11_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnF11.Click
    On Error GoTo ErrPart

    Dim oForm27D As New frmForm27D
    oForm27D.MdiParent = Me.MdiParent
    oForm27D.lblAssesseeNo.Text = lnAssesseeNo
    oForm27D.radCorporate.Checked = True
    oForm27D.Show()
    oForm27D.BringToFront()

    ' Copies the quarter into the new form only when it is a real quarter. An empty quarter or
    ' "All" leaves that form's own choice unchanged.
    If cboQuarter.Text <> "" And cboQuarter.Text <> "All" Then
      oForm27D.cboQuarter.Text = cboQuarter.Text
    End If

quickEnd:
    Exit Sub
ErrPart:
    MsgBox("Error at frmNonSalaryTCS : btnF11_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub

  ''' <summary>
  ''' Moving forward past the last cell adds a row to the challan sheet, so typing can continue into
  ''' a fresh row.
  ''' </summary>
  Private Sub sprChallan_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChallan.Advance
    If e.AdvanceNext = True Then
      sprChallan_Sheet1.RowCount += 1
    End If
  End Sub

  Private Sub sprEntry_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEntry.CellClick
  End Sub

  Private Sub PreviewPrintTableToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem.Click
    ' The printed title combines the deductor name, the financial year, the quarter and the return
    ' type shown on the form.
    PrintSpreadSheet(sprTransDetails, "TDS Transaction - Deductor : " + Me.lblDeductorName.Text + " - F.Y. " + Me.lblFY.Text + " - Quarter : " + Me.cboQuarter.Text + " - " + Me.cboReturnType.Text, "TaxPro e-TDS")
  End Sub

  Private Sub PreviewPrintTableToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
    PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " + Me.lblDeductorName.Text + " - F.Y. " + Me.lblFY.Text + " - Quarter : " + Me.cboQuarter.Text + " - " + Me.cboReturnType.Text, "TaxPro e-TDS")
  End Sub

  Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
    ExportSpreadsheetToExcel(sprTransDetails)
  End Sub

  Private Sub ExportToExcelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
    ExportSpreadsheetToExcel(sprChallan)
  End Sub

  Private Sub txtPRMobileNo_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRMobileNo.TextChanged

  End Sub
  Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadChallanFileExternallyWithIEToolStripMenuItem.Click
    On Error GoTo ErrPart
    ' Errors raised while the browser steps run are reported by this handler's message.
    DownLoadCINFileIE()
quickEnd:
    Exit Sub

ErrPart:
    MsgBox("Error at frmNonSalaryTCS : DownloadChallanFileExternallyWithIEToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub


  ''' <summary>
  ''' Opens a visible browser window the size of this form and loads the challan status start page.
  ''' It submits form4 to reach the TAN query page, then fills in the TAN and a From/To date range.
  ''' It does not start the download itself: it only enables the DOWLOADFILE control and leaves the
  ''' window open for the user.
  ''' </summary>
  Private Sub DownLoadCINFileIE()
    ' A failed step, such as a page element that cannot be found, stops the download and
    ' reports the error.
    On Error GoTo ErrPart

    Dim objIE As SHDocVw.InternetExplorer = New SHDocVw.InternetExplorer
    Dim strURL As String

    objIE.Left = 0
    objIE.Top = 0
    strURL = "https://tin.tin.nsdl.com/oltas/index.html"

    objIE.Visible = True
    objIE.AddressBar = False

    objIE.Width = Me.Width
    objIE.Height = Me.Height
    objIE.Visible = True

    Dim flags As Long = 0
    Dim targetFrame As String = ""
    Dim headers As String = "Content-Type: application/x-www-form-urlencoded" & vbCrLf

    objIE.Navigate(strURL, flags, targetFrame, "", headers)

    ' The page's elements exist only after loading finishes. DoEvents keeps this form responsive
    ' while waiting for Busy to clear and ReadyState to reach complete.
    While objIE.Busy
      Application.DoEvents()
    End While

    While objIE.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
      Application.DoEvents()
    End While

    ' Moves to the TAN query page by clicking the element named submit in form4.
    objIE.Document.Forms("form4").elements("submit").click()

    While objIE.Busy
      Application.DoEvents()
    End While

    While objIE.ReadyState <> SHDocVw.tagREADYSTATE.READYSTATE_COMPLETE
    End While

    ' The TAN is read from frmAssesseeIndex's TAN field, not from a control on this form.
    objIE.Document.getElementById("TAN_NO").value = frmAssesseeIndex.txtTAN.Text.ToString

    Dim dtFromDate As Date = "01/04/" & Strings.Left(lblFY.Text, 4)
    ' The To date starts as today. Dated challans can move it later, and for a non-Revised return
    ' also earlier.
    Dim dtToDate As Date = DateTime.Today

    Dim intRow As Integer
    Dim intCount As Integer = 1

    ' Column 14 holds the challan date. For a Revised return only rows with text in column 2
    ' count: the first dated row resets From to one year before To, and later rows widen the
    ' range. For example, with today at 15/07/2024 and one challan on 10/05/2024, From stays
    ' 15/07/2023 and To stays today. For other return types the first dated row sets both ends, so
    ' challans on 10/05 and 20/06 give From 10/05 and To 20/06.
    For intRow = 0 To sprChallan_Sheet1.NonEmptyRowCount - 1
      If cboReturnType.Text = "Revised" Then
        If sprChallan_Sheet1.Cells(intRow, 2).Text <> "" Then
          If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
            ' The cell is parsed to a Date under the current culture.
            Dim dtTempDate As Date = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
            If intCount = 1 Then
              dtFromDate = dtToDate.AddYears(-1)
            End If

            If dtTempDate > dtToDate Then
              dtToDate = dtTempDate
            End If
            If dtFromDate > dtTempDate Then
              dtFromDate = dtTempDate
            End If
            intCount = intCount + 1
          End If
        End If
      Else
        If IsDate(sprChallan_Sheet1.Cells(intRow, 14).Text) = True Then
          Dim dtTempDate As Date = CDate(sprChallan_Sheet1.Cells(intRow, 14).Text)
          If intCount = 1 Then
            dtToDate = dtTempDate
            dtFromDate = dtTempDate
          End If

          If dtTempDate > dtToDate Then
            dtToDate = dtTempDate
          End If
          If dtFromDate > dtTempDate Then
            dtFromDate = dtTempDate
          End If
          intCount = intCount + 1
        End If
      End If
    Next

    ' The From date sent to the site is the one the loop found. With no dated challan it is one
    ' year before the To date: a To date of 15/07 gives 15/07 in the year before.
    Dim strDtFromDate As String = If(intCount = 1, dtToDate.AddYears(-1), dtFromDate).ToString("dd/MM/yyyy")
    ' The fixed format lets the slices below take the day, month and year at fixed positions. For
    ' example, "05/09/2024" gives 05, 09 and 2024.
    Dim strDtToDate As String = dtToDate.ToString("dd/MM/yyyy")

    objIE.Document.getElementById("TAN_FROM_DT_DD").Value = Strings.Left(strDtFromDate, 2)
    objIE.Document.getElementById("TAN_FROM_DT_MM").Value = Mid(strDtFromDate, 4, 2)
    objIE.Document.getElementById("TAN_FROM_DT_YY").Value = Strings.Right(strDtFromDate, 4)

    objIE.Document.getElementById("TAN_TO_DT_DD").Value = Strings.Left(strDtToDate, 2)
    objIE.Document.getElementById("TAN_TO_DT_MM").Value = Mid(strDtToDate, 4, 2)
    objIE.Document.getElementById("TAN_TO_DT_YY").Value = Strings.Right(strDtToDate, 4)

    ' Enabling the download control is the last step. The user finishes the request in the open
    ' window.
    objIE.Document.getElementById("DOWLOADFILE").disabled = False

quickEnd:
    Exit Sub

ErrPart:
    MsgBox("frmNonSalaryTTDS- DownLoadCINFileIE() : " & vbCrLf & Err.Description)
    Resume quickEnd
  End Sub

  ''' <summary>
  ''' Enter moves focus through the deductee panel in this order: name, PAN, three address lines,
  ''' PIN, status, branch, residential status, and then the Save button.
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
    ' Hides the panel without clearing it. The fields are reset the next time picMaster_Click
    ' opens it.
    Me.grpAddDeductee.Visible = False
  End Sub

  ''' <summary>
  ''' Empties the text fields and sets the defaults. Branch takes the branch chosen on the form,
  ''' residential status takes the first list item, and PAN verified is set to No.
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
  ''' Adds a deductee to the 27EQ master for this assessee. With a PAN that passes CheckPan, the
  ''' query fetches the assessee's 27EQ rows with that PAN, and any match stops the save with a
  ''' message. Otherwise it fetches all of the assessee's 27EQ rows, and no duplicate check takes
  ''' place.
  ''' </summary>
  Private Sub btnSaveDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
    On Error GoTo ErrPart


    Dim objADODb As New DataTable
    Dim objADOrow As DataRow
    Dim strsql As String



    ' Makes sure the database connection is ready before GetTable and UpdateDataSet use it.
    Call CheckDatabaseConnection()
    If CheckPan(txtDeducteePAN.Text) = True Then
      strsql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27EQ' And PAN='" & txtDeducteePAN.Text & "'"
    Else
      strsql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='27EQ'"
    End If

    objADODb = GetTable(strsql)

    If CheckPan(txtDeducteePAN.Text) = True Then
      If objADODb.Rows.Count > 0 Then
        MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN", MsgBoxStyle.OkOnly)
        Exit Sub
      End If
    End If


    ' The new row comes from the table the SELECT returned, so its columns match the stored table.
    ' Fields the panel does not collect are written as empty strings.
    objADOrow = objADODb.NewRow()

    objADOrow("AssesseeNo") = Val(lblAssesseeNo.Text)
    If radYes.Checked = True Then
      ' PANVerified is stored as 1 when the Yes option is checked and as 0 otherwise.
      objADOrow("PANVerified") = 1
    Else
      objADOrow("PANVerified") = 0
    End If

    objADOrow("Branch") = txtDeducteeBranch.Text
    objADOrow("DeducteeID") = ""
    objADOrow("DeducteeName") = txtName.Text
    objADOrow("PAN") = txtDeducteePAN.Text
    objADOrow("Status") = cboDeducteeStatus.Text
    objADOrow("Address1") = txtAddress1.Text
    objADOrow("Address2") = txtAddress2.Text
    objADOrow("Address3") = txtAddress3.Text
    objADOrow("Pin") = txtDeducteePIN.Text
    objADOrow("DOB") = ""
    objADOrow("Sex") = ""
    objADOrow("Designation") = ""
    objADOrow("JoiningDate") = ""
    objADOrow("LeavingDate") = ""
    objADOrow("ResStatus") = cboResStatus.Text

    objADOrow("FormNo") = "27EQ"
    objADODb.Rows.Add(objADOrow)
    ' UpdateDataSet receives the same query text that produced the table, together with the table
    ' that now holds the added row.
    Call UpdateDataSet(strsql, objADODb)

    Me.grpAddDeductee.Visible = False

    ' Reloads the master so the new deductee is available, then puts the cursor at row 2, column 1
    ' of the entry sheet.
    LoadDeducteeMaster()
    sprEntry_Sheet1.SetActiveCell(2, 1)


quickEnd:
    Exit Sub
ErrPart:
    MsgBox("Error at frmNonSalaryTCS : btnSaveDeductee_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub

  Private Sub txtDeducteePAN_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.LostFocus


  End Sub
  ''' <summary>
  ''' Shows the add-deductee panel at a fixed position and size over the form, brings it to the
  ''' front and resets its fields.
  ''' </summary>
  Private Sub picMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaster.Click
    On Error GoTo ErrPart

    Me.grpAddDeductee.Visible = True
    Me.grpAddDeductee.Left = 108
    Me.grpAddDeductee.Top = 48
    Me.grpAddDeductee.Width = 581
    Me.grpAddDeductee.Height = 290

    Me.grpAddDeductee.BringToFront()
    ClearDeducteeMaster()
quickEnd:
    Exit Sub
ErrPart:
    MsgBox("Error at frmNonSalaryTCS : picMaster_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub

  Private Sub AddNewDeducteeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewDeducteeToolStripMenuItem.Click
    ' The menu item reuses the picture's handler, so both open the same empty panel.
    picMaster_Click(sender, e)
  End Sub

  Private Sub btnCancelDeductee_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.MouseHover
    ' Hovering shows the image from frmAssesseeIndex.btnImage, and leaving restores that control's
    ' background image. The Save button below does the same.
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

  Private Sub DownloadCorporateTemplateToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    ' A failure to start the shell command is ignored, so the user sees nothing when the template
    ' does not open.
    On Error Resume Next
    Call Shell("explorer https://files.vendor.example/Temp/TDS%20Corporate%20Excel%20Template%20-%20Non%20Salary.xls", AppWinStyle.MaximizedFocus)
  End Sub

  ''' <summary>
  ''' Copies PAN and status from the deductee master onto the selected transactions. It uses the
  ''' same prerequisites, selection rules, Revised "Add" filter and ID list as clearing the challan
  ''' status.
  ''' </summary>
  Private Sub UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem.Click
    On Error GoTo ErrPart

    Dim StrSQL As String
    If cboQuarter.SelectedIndex = -1 _
      Or cboReturnType.SelectedIndex = -1 Then
      MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
      Exit Sub
    End If

    Dim rowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
    Dim filteredInRows() As Integer = rowFilter.GetIntersectedFilteredInRows()


    If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for the Selected Records.", MsgBoxStyle.Question Or MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then

      Dim str27DID As String = ""
      If sprTransDetails_Sheet1.IsBlockSelected = True Or sprTransDetails_Sheet1.SelectionCount > 0 Then
        If filteredInRows Is Nothing Then
          For i As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(i) Then


              If cboReturnType.Text = "Revised" Then
                If sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                  If str27DID = "" Then
                    str27DID = sprTransDetails_Sheet1.Cells(i, 0).Text
                  Else
                    str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(i, 0).Text
                  End If
                End If
              Else
                If str27DID = "" Then
                  str27DID = sprTransDetails_Sheet1.Cells(i, 0).Text
                Else
                  str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(i, 0).Text
                End If
              End If

            End If
          Next i
        Else
          For i As Integer = 0 To filteredInRows.Length - 1
            If sprTransDetails_Sheet1.IsAnyCellInRowSelected(filteredInRows(i)) Then
              If cboReturnType.Text = "Revised" Then
                If sprTransDetails_Sheet1.Cells(filteredInRows(i), 1).Text = "Add" Then
                  If str27DID = "" Then
                    str27DID = sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                  Else
                    str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                  End If
                End If
              Else
                If str27DID = "" Then
                  str27DID = sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                Else
                  str27DID = str27DID + ", " + sprTransDetails_Sheet1.Cells(filteredInRows(i), 0).Text
                End If
              End If
            End If
          Next i
        End If

        If str27DID <> "" Then

          If str27DID <> "" Then

            ' strTransMaster is the per-year transaction table, quoted for the database in use.
            ' strMaster is the deductee master table.
            Dim strTransMaster, strMaster As String

            If blnIsMySql = False Then
              strTransMaster = "[TDS_NonSalaryTCSTransaction_" + lblFY.Text + "]"
            Else
              strTransMaster = "`TDS_NonSalaryTCSTransaction_" + lblFY.Text + "`"
            End If

            strMaster = "TDS_DeducteeDetails"

            ' Reduces the IDs to whole numbers in the same way as clearing the challan status,
            ' before they go into the IN list.
            str27DID = String.Join(", ", Array.ConvertAll(str27DID.Split(","c), Function(strID) CStr(CLng(Val(strID)))))

            ' Copies PAN and Status from the deductee master onto the transaction by matching
            ' DeducteeName and AssesseeNo. Only 27EQ master rows, the current assessee and the
            ' selected IDs are included. If several master rows share a name, this statement
            ' does not choose between them. MySQL names the master table in the UPDATE list
            ' instead of a FROM clause, and quotes the table name with backticks.
            StrSQL = "Update " & strTransMaster & IIf(blnIsMySql, ", " & strMaster, "") & " Set " & strTransMaster & ".PAN =" & strMaster & ".PAN ," & strTransMaster & ".DeducteeStatus=" & strMaster & ".Status " & IIf(blnIsMySql, "", " From " & strMaster)

            StrSQL = StrSQL & " Where " & strTransMaster & ".DeducteeName = " & strMaster & ".DeducteeName  " & " and " & strTransMaster & ".AssesseeNo = " & strMaster & ".AssesseeNo  " & " And " & strMaster & ".FormNo ='27EQ'  " & " And " & strTransMaster & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & strTransMaster & ".ID IN(" & str27DID & ")"


            RunSql(StrSQL)
          End If
        End If

        ' Reloads the grid so the copied PAN and status values appear. As in clearing, the
        ' confirmation is shown even when no ID was collected.
        LoadAllTransaction(False)

        MsgBox("PAN and Status Updated for the selected records from Deductee Master")
      End If
    End If


quickEnd:
    Exit Sub

ErrPart:
    MsgBox("Error at frmNonSalaryTCS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
    Resume quickEnd
  End Sub

End Class
