' Handles the non-salary TCS form's menu and control events. It copies PAN and status from the
' deductee master into the selected transaction rows, builds the receiving-bank dropdown in the
' challan grid, and writes the matching BSR code when a bank is picked. It also checks the period
' dates against the chosen quarter and opens related forms (bank master, web page, online upload,
' DSC utility) with fields filled in. FillBankCombo and sprChallan_ComboSelChange share the
' form-level dtBank and the blnFillBankCombo flag, so the dropdown must be built before a
' selection can be resolved. LoadAllTransaction reloads the grid after the PAN update and whenever
' the deductee code or View button changes the criteria.
Imports System.Data
Imports System.IO.TextReader
Imports System.IO.StreamWriter
Imports System.IO.StreamReader
Imports System.Text.StringBuilder
Imports vb = Microsoft.VisualBasic
Imports System.IO
Imports System.IO.Compression
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.OleDb
Imports System.Web
Imports System.Math

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This Function is used to update PAN as per Name given in Deductee Master on Selected data
    ''' ToolStripMenu Item - 'UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click'
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForToolStripMenuItem.Click
        Dim strSql As String
        Dim filteredRows() As Integer
        ' Any runtime error, including one raised inside RunSql or while reading grid cells, jumps
        ' to L1, which shows the message and resumes at L0 to leave the handler.
        On Error GoTo L1

        'Check 1:  Not filter the return type from Detail of Deductee-Receipt and Payment Transaction on the basis of Quarter and Return Type 
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            ' A SelectedIndex of -1 means nothing is chosen in that combo, so the handler stops
            ' before any grid rows are read.
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' For Filtered Rows in Transaction Sheet
        Dim defaultRowFilter As HideRowFilter = CType(sprTransDetails_Sheet1.RowFilter, HideRowFilter)

        ' Get the intersected filtered in rows
        filteredRows = CType(defaultRowFilter, DefaultRowFilter).GetIntersectedFilteredInRows()
        ' The filtered rows are read before this question is asked, but the data and the grid
        ' change only when the user answers Yes.
        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then


            Dim strSelect As String

            ' strSelect collects the ID column (column 0) as a list with " , " between values,
            ' e.g. IDs 12, 15 and 20 give "12 , 15 , 20", which later goes inside the SQL IN(...)
            ' clause.
            strSelect = ""

            ' GetIntersectedFilteredInRows returns Nothing when no row filter is active, so every
            ' row from 0 to NonEmptyRowCount - 1 is scanned; otherwise only the row indexes it
            ' returns are used.
            If filteredRows Is Nothing Then
                For ix As Integer = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1
                    ' For a Revised return, only rows whose column 1 text is exactly "Add" are
                    ' included; for any other return type, every scanned row is included.
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(ix, 1).Text = "Add" Then
                            If strSelect = "" Then
                                strSelect = sprTransDetails_Sheet1.Cells(ix, 0).Text
                            Else
                                strSelect = strSelect & " , " & sprTransDetails_Sheet1.Cells(ix, 0).Text
                            End If
                        End If
                    Else
                        If strSelect = "" Then
                            strSelect = sprTransDetails_Sheet1.Cells(ix, 0).Text
                        Else
                            strSelect = strSelect & " , " & sprTransDetails_Sheet1.Cells(ix, 0).Text
                        End If
                    End If

                Next
            Else
                ' Uses the same selection rules as the unfiltered branch, but each sheet row index
                ' comes from filteredRows instead of the loop counter.
                For ix As Integer = 0 To filteredRows.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(filteredRows(ix), 1).Text = "Add" Then
                            If strSelect = "" Then
                                strSelect = sprTransDetails_Sheet1.Cells(filteredRows(ix), 0).Text
                            Else
                                strSelect = strSelect & " , " & sprTransDetails_Sheet1.Cells(filteredRows(ix), 0).Text
                            End If
                        End If
                    Else
                        If strSelect = "" Then
                            strSelect = sprTransDetails_Sheet1.Cells(filteredRows(ix), 0).Text
                        Else
                            strSelect = strSelect & " , " & sprTransDetails_Sheet1.Cells(filteredRows(ix), 0).Text
                        End If
                    End If
                Next
            End If

            ' When no row qualifies, the update is skipped. The reload below still runs, and the
            ' success message is shown only when an update ran.
            If strSelect <> "" Then 'Check:1

                Dim tblName As String
                Dim masterTbl As String

                If strSelect <> "" Then 'Check 2

                    ' blnIsMySql chooses the identifier quoting: backticks for MySQL, square
                    ' brackets otherwise. Either way, the transaction table name is suffixed with
                    ' the text of lblFY.
                    If blnIsMySql = False Then 'Inner If Else:1
                        tblName = "[TDS_NonSalaryTCSTransaction_" & lblFY.Text & "]"
                    Else
                        tblName = "`TDS_NonSalaryTCSTransaction_" & lblFY.Text & "`"
                    End If

                    masterTbl = "TDS_DeducteeDetails"

                    ' The two dialects differ in their join syntax. MySQL gets "Update t, master
                    ' Set ... Where ...", and the other form is "Update t Set ... From master
                    ' Where ...". Rows match on DeducteeName and AssesseeNo, master rows are
                    ' limited to FormNo '27EQ', and transaction rows are limited to the current
                    ' assessee and the collected IDs. The assessee number is inserted without
                    ' quotes, so lblAssesseeNo must hold a number.
                    strSql = "Update " & tblName & IIf(blnIsMySql, ", " & masterTbl, "") & " Set " & tblName & ".PAN =" & masterTbl & ".PAN ," & tblName & ".DeducteeStatus=" & masterTbl & ".Status " & IIf(blnIsMySql, "", " From " & masterTbl) & " Where " & tblName & ".DeducteeName = " & masterTbl & ".DeducteeName  " & " and " & tblName & ".AssesseeNo = " & masterTbl & ".AssesseeNo  " & " And " & masterTbl & ".FormNo ='27EQ'  " & " And " & tblName & ".AssesseeNo =" & lblAssesseeNo.Text & " And " & tblName & ".ID IN(" & strSelect & ")"

                    RunSql(strSql)

                End If

            End If

            LoadAllTransaction(False)

            'Msg:    PAN and Status Updated Successfully from Deductee Master.
            If strSelect <> "" Then MsgBox("PAN and Status Updated Successfully from Deductee Master.", MsgBoxStyle.OkOnly)

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Rebuilds the combo cell type for column 29 of the challan grid from TDS_ChallanBankMaster.
    ''' Items show BankBranchName and ItemData holds the row ID, and EditorValue.ItemData makes the
    ''' editor return that ID instead of the displayed text. sprChallan_ComboSelChange uses that ID
    ''' to find the BSR code in dtBank.
    ''' </summary>
    Private Sub FillBankCombo()
        Dim strSql As String
        Dim aryBSR() As String
        Dim aryBankBranchName() As String

        On Error GoTo L1

        strSql = ""

        ' The flag stays True while the cell type is replaced so that ComboSelChange ignores
        ' events raised meanwhile. Every exit path, including the empty-table and error paths,
        ' passes through L0, which clears it.
        blnFillBankCombo = True

        'Fill Bank Combo of Form
        strSql = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"

        ' dtBank is kept at form level because sprChallan_ComboSelChange looks rows up in it after
        ' this method returns.
        dtBank = New DataTable
        dtBank = GetTable(strSql)

        ' With no bank rows, the cell type already on column 29 is left as it is and the method
        ' leaves through L0.
        If dtBank.Rows.Count = 0 Then
            GoTo L0
        End If

        Dim aryHeader(dtBank.Rows.Count - 1) As String
        Dim iRow As Integer = 0
        Dim MyCombo As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' An editable combo with multi-character auto-search and suggest-append completion lets
        ' the user type part of a branch name. ListWidth and MaxDrop set the size of the open
        ' list.
        MyCombo.Editable = True
        MyCombo.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        MyCombo.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        MyCombo.AutoCompleteSource = AutoCompleteSource.ListItems
        MyCombo.ListWidth = 600
        MyCombo.MaxDrop = 25

        ReDim aryBankBranchName(dtBank.Rows.Count - 1)
        ReDim aryBSR(dtBank.Rows.Count - 1)

        For iRow = 0 To dtBank.Rows.Count - 1
            ' A null branch name becomes an empty string, so Items and ItemData stay the same
            ' length and aligned by index. aryBSR receives the ID column, not BSRCODE, so each
            ' item's data is its row key.
            aryBankBranchName(iRow) = IIf(IsDBNull(dtBank.Rows(iRow)!BankBranchName), "", dtBank.Rows(iRow)!BankBranchName)
            aryBSR(iRow) = IIf(IsDBNull(dtBank.Rows(iRow)!ID), "", dtBank.Rows(iRow)!ID).ToString
        Next
        MyCombo.Items = aryBankBranchName
        MyCombo.ItemData = aryBSR
        MyCombo.EditorValue = EditorValue.ItemData
        ' Assigning the cell type to the column applies the combo to every cell in column 29.
        sprChallan_Sheet1.Columns(29).CellType = MyCombo
L0:
        blnFillBankCombo = False

        Exit Sub
L1:
        ' This message does not include Err.Description, so the cause of the error is not shown.
        MsgBox("frmNonSalaryTCS -   FillBankCombo", MsgBoxStyle.OkOnly)
        Resume L0

    End Sub

    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        ' Errors in the lookup below are ignored, and column 12 is then left unchanged.
        On Error Resume Next
        ' Only column 29 is handled. The selection is also ignored while FillBankCombo is
        ' rebuilding the list or when no bank rows are loaded.
        If e.Column = 29 Then
            If blnFillBankCombo = True Then
                Exit Sub
            End If

            If dtBank Is Nothing Then
                Exit Sub
            End If

            If dtBank.Rows.Count = 0 Then
                Exit Sub
            End If

            Dim strID As String

            ' Because the editor value is ItemData, this returns the bank row ID, e.g. choosing
            ' the branch whose ID is 7 gives "7" and the filter "ID=7".
            strID = sprChallan_Sheet1.Columns(29).Editor.GetEditorValue

            If strID = "" Or strID Is Nothing Then
                Exit Sub
            End If

            ' The matching row's BSRCODE is written to column 12 of the edited row, and a null
            ' code clears that cell. An ID that is not in dtBank leaves the cell untouched.
            If dtBank.Select("ID=" & strID).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & strID)(0)!BSRCODE), "", dtBank.Select("ID=" & strID)(0)!BSRCODE)
            End If

        End If

    End Sub

    ''' <summary>
    ''' Re-reads TDS_ChallanBankMaster through FillBankCombo, so bank rows changed since the list
    ''' was last built appear in the dropdown.
    ''' </summary>
    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        On Error GoTo L1

        FillBankCombo()

L0:
        Exit Sub

L1:
        MsgBox("Error at frmNonSalaryTCS : RefreshReceivingBankDropdownListToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume L0

    End Sub

    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        On Error GoTo L1
        ' Calling Show and then BringToFront raises an already open bank master window above this
        ' form instead of leaving it behind.
        frmBankMaster.Show()
        frmBankMaster.BringToFront()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : ChallanReceivingBankMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub VoewBINDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoewBINDetailsToolStripMenuItem.Click

        ' Errors are ignored throughout, so a page that fails to load or lacks the expected form
        ' leaves the browser as it is. The cursor is still reset at the end.
        On Error Resume Next

        Me.Cursor = Cursors.WaitCursor

        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False

        frmWebTDSCPC.WebBrowser1.Navigate(GetNSDLWebsiteAddress() & "JSP/etbaf/ViewBIN.jsp")

        ' These loops pump messages with DoEvents until navigation finishes, because the form
        ' element filled next exists only after the page has loaded. They have no timeout.
        While frmWebTDSCPC.WebBrowser1.IsBusy
            System.Windows.Forms.Application.DoEvents()
        End While

        While Not frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            System.Windows.Forms.Application.DoEvents()
        End While

        ' Writes the TAN from frmAssesseeIndex into the page's tan field through late-bound access
        ' to the named form's DOM element. Nothing is submitted here.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement.tan.value = frmAssesseeIndex.txtTAN.Text

        While frmWebTDSCPC.WebBrowser1.IsBusy
            System.Windows.Forms.Application.DoEvents()
        End While

        While Not frmWebTDSCPC.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            System.Windows.Forms.Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default

    End Sub

    Private Sub cboDeducteeCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboDeducteeCode.SelectedIndexChanged
        Dim strSql As String
        Dim blnCorrectDate As Boolean


        ' Changes raised while the form is loading are ignored, so no reload happens during setup.
        If blnFormLoad = True Then
            Exit Sub
        End If

        ' blnCorrectDate is False when both period boxes hold exactly the default range for the
        ' selected quarter, and True when either differs. The start year is the first four
        ' characters of lblFY and the end year is the last four. Q1 expects 01/04 to 30/06 of the
        ' start year, and Q4 expects 01/01 to 31/03 of the end year. Any other index, such as -1,
        ' leaves it False.
        Select Case cboQuarter.SelectedIndex
            Case 0 'Whole Year
                If mskPeriodFrom.Text = "01/04/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & VB.Right(lblFY.Text, 4) Then
                    blnCorrectDate = False
                Else
                    blnCorrectDate = True
                End If

            Case 1 'Q1
                If mskPeriodFrom.Text = "01/04/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & VB.Left(lblFY.Text, 4) Then
                    blnCorrectDate = False
                Else
                    blnCorrectDate = True
                End If

            Case 2 'Q2
                If mskPeriodFrom.Text = "01/07/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & VB.Left(lblFY.Text, 4) Then
                    blnCorrectDate = False
                Else
                    blnCorrectDate = True
                End If

            Case 3 'Q3 
                If mskPeriodFrom.Text = "01/10/" & VB.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & VB.Left(lblFY.Text, 4) Then
                    blnCorrectDate = False
                Else
                    blnCorrectDate = True
                End If

            Case 4 'Q4 
                If mskPeriodFrom.Text = "01/01/" & VB.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & VB.Right(lblFY.Text, 4) Then
                    blnCorrectDate = False
                Else
                    blnCorrectDate = True
                End If

        End Select

        LoadAllTransaction(blnCorrectDate)

    End Sub

    Private Sub PopulateReasonCertificateNo()
        On Error GoTo L1
        Dim strReasonforNonDeduction27Q As String
        Dim strCertificateNo As String
        Dim strStartingQuarter As String
        Dim strEndingQuarter As String
        Dim strFormNo As String

        strReasonforNonDeduction27Q = ""
        strCertificateNo = ""

        ' The starting quarter comes from cell (4,5) and the ending quarter from cell (5,7), of
        ' which only the last character is kept, e.g. a value ending in 3 gives "3".
        strStartingQuarter = Trim(sprEntry_Sheet1.Cells(4, 5).Text)
        strEndingQuarter = Trim(sprEntry_Sheet1.Cells(5, 7).Text)

        If strEndingQuarter <> "" Then
            strEndingQuarter = VB.Right(strEndingQuarter, 1)
        End If

        strFormNo = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Both quarters are required; if either is empty, the reason and certificate cells are
        ' left as they are.
        If strStartingQuarter = "" Or strEndingQuarter = "" Then
            Exit Sub
        Else
            ' Both output strings start empty and are checked after the call, so only non-empty
            ' results overwrite cell (1,3) or cell (2,3). Only the first character of the reason
            ' is passed to GetReasonCode.
            GetReasonCertificate(Val(lblAssesseeNo.Text), strFormNo, "27EQ", lblFY.Text, strStartingQuarter, strEndingQuarter, strReasonforNonDeduction27Q, strCertificateNo)

            If strReasonforNonDeduction27Q <> "" Then
                sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(VB.Left(strReasonforNonDeduction27Q, 1))
            End If

            If strCertificateNo <> "" Then
                sprEntry_Sheet1.Cells(2, 3).Text = strCertificateNo
            End If

        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS- PopulateReasonCertificateNo : " & vbCrLf & Err.Description)

        Resume L0

    End Sub

    Private Sub mskPeriodFrom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPeriodFrom.LostFocus
        ' Only text that parses as a date is checked. An out-of-range date shows a warning and
        ' moves focus back to the box, but the typed value is kept. The boundaries are inclusive
        ' and match the quarter ranges used in cboDeducteeCode_SelectedIndexChanged. They are
        ' written day/month/year and converted with CDate, so they are read according to the
        ' current culture.
        If IsDate(mskPeriodFrom.Text) Then
            Select Case cboQuarter.SelectedIndex

                Case 0
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodFrom.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodFrom.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodFrom.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodFrom.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" & VB.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodFrom.Focus()
                    End If
            End Select
        End If

    End Sub

    Private Sub mskPeriodTo_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles mskPeriodTo.LostFocus
        ' Applies the same inclusive quarter check to the To date; the value is kept and focus
        ' returns to this box.
        If IsDate(mskPeriodTo.Text) Then
            Select Case cboQuarter.SelectedIndex

                Case 0
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodTo.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodTo.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodTo.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & VB.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & VB.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodTo.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & VB.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & VB.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result", vbOKOnly)
                        mskPeriodTo.Focus()
                    End If
            End Select
        End If
    End Sub

    Private Sub btnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData.Click
        ' Passes True, unlike the reload that follows the PAN update, which passes False.
        LoadAllTransaction(True)
    End Sub

    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        ' Delegates to the MDI parent's report menu handler, passing this button's sender and
        ' event arguments.
        Call MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    Private Sub btnReports_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.MouseHover
        ' On hover the button takes frmAssesseeIndex.btnImage.Image, and on MouseLeave it takes
        ' that control's BackgroundImage, so the two images alternate.
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub CheckTANName(ByVal strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        Dim iStrReader As StreamReader
        Dim strLine As String
        Dim aryData() As String
        Dim strTANName As String
        On Error Resume Next

        If strCSIFile = "" Then
            Exit Sub
        End If

        ' The file is read as caret-separated text. Exit Do sits at the end of the loop body, so
        ' only the first line is examined, and its third field (index 2), upper-cased, is taken as
        ' the name. A blank first line means nothing is compared. Errors, such as a line with
        ' fewer than three fields, are ignored.
        iStrReader = File.OpenText(strCSIFile)
        strLine = ""

        Dim aryFields(100) As String

        Do Until iStrReader.EndOfStream
            strLine = iStrReader.ReadLine()
            If Not strLine = "" Then

                aryData = Split(strLine, "^")
                strTANName = aryData(2).ToString.ToUpper

                If txtDeductorName.Text.ToUpper <> strTANName And strTANName <> "" Then
                    ' Before FVU generation the user is asked whether to replace the collector
                    ' name. With blnAfterFVUGeneration True, the name from the file replaces it
                    ' without asking. An empty name from the file never replaces it.
                    If blnAfterFVUGeneration = False Then
                        If MsgBox("Collector Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strTANName & "'" & vbCrLf & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "BackUp") = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strTANName
                        End If
                    Else
                        txtDeductorName.Text = strTANName
                    End If
                End If

            End If
            Exit Do
        Loop
        iStrReader.Close()

    End Sub

    Private Sub picUploadReturn_Click(sender As System.Object, e As System.EventArgs) Handles picUploadReturn.Click

        ' The ZIP is generated before the upload form opens. That form then receives form 27EQ,
        ' this form's quarter text, and the year label with "-20" removed, so YYYY-20YY becomes
        ' YYYY-YY. No error handler is set here.
        GenerateZIPFile()

        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()

        frmOnlineUpload.cboFormName.Text = "27EQ"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")

    End Sub

    Private Sub picDSCUtility_Click(sender As System.Object, e As System.EventArgs) Handles picDSCUtility.Click

        Dim strFilePath As String
        Dim strReportName As String
        On Error GoTo L1

        Me.Cursor = Cursors.WaitCursor

        ' Pre-fills the utility form with the TAN as user ID and txtPRPAN as the PAN, and selects
        ' the zip upload option before showing it. The cursor is restored on both the success and
        ' error paths through L0.
        frmTDSSec194C.txtUserId.Text = frmAssesseeIndex.txtTAN.Text
        frmTDSSec194C.txtDscPAN.Text = txtPRPAN.Text
        frmTDSSec194C.radUploadZip.Checked = True
        frmTDSSec194C.Show()

L0:

        Me.Cursor = Cursors.Default
        Exit Sub
L1:
        MsgBox("Error at frmNonSalaryTCS : picDSCUtility_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
