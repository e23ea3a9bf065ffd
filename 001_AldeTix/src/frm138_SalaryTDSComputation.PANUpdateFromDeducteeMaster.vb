' Handles menu and control events on the salary TDS computation form: copying PAN from the
' deductee master into transaction rows, filling a bank dropdown in the challan grid, checking
' period dates against the chosen quarter, filling reason and certificate cells, and matching the
' deductor name against a challan file. The two PAN handlers collect row IDs from
' sprTransDetails_Sheet1, respecting the sheet's row filter and, for Revised returns, only rows
' marked "Add". They then run one UPDATE joined on name and assessee number and reload the grid
' through LoadAllTransaction. FillBankCombo loads dtBank and sets the combo on challan column 29.
' sprChallan_ComboSelChange reads the same dtBank to copy a BSR code into column 12, and the
' shared blnFillBankCombo flag tells it to ignore events raised while the combo is being built.
Imports System.Windows.Forms.MaskedTextBox
Imports System.Drawing
Imports System.Web
Imports System.Security.Cryptography.X509Certificates
Imports System.Net.Mail

Imports System.Web.Services

imports System.Windows.Forms

Imports Microsoft.Web.WebView2
Imports Microsoft.Web.WebView2.Core
Imports System.Linq

Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Text.RegularExpressions

Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine

Imports System.io


Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Collects the IDs of selected visible rows into a comma-separated list, then issues a single
    ''' UPDATE that copies PAN from TDS_DeducteeDetails onto the matching transactions, and finally
    ''' reloads the grid.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANAndStatusFromNameFromDeducteeMasterForSelectedTransactionToolStripMenuItem.Click
        Dim aa As String
        Dim i As Integer, j As Integer
        Dim intRow() As Integer

        ' Both the quarter and return type combos must have a selection before anything is read or
        ' updated.
        If (cboQuarter.SelectedIndex = -1) Or (cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        j = 0
        i = 0

        ' The sheet's RowFilter is cast through HideRowFilter to DefaultRowFilter.
        ' GetIntersectedFilteredInRows gives the indexes of rows that pass the filter, or Nothing
        ' when no filter is active, and that choice decides which loop below runs.
        Dim intRowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim objRowFilter As DefaultRowFilter = intRowFilter
        intRow = objRowFilter.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the Selected Records.", vbQuestion + vbYesNo) = vbYes Then

            Dim strID As String = ""

            With Me.sprTransDetails_Sheet1

                ' Acts only when a block or at least one range is selected; with no selection the
                ' handler does no update, no reload and shows no message.
                If .IsBlockSelected Or .SelectionCount > 0 Then

                    Dim aryrow() As Integer = Nothing


                    If intRow Is Nothing Then

                        ' Unfiltered case: scans every row from 0 to NonEmptyRowCount - 1 and
                        ' keeps those with any selected cell.
                        For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                            If .IsAnyCellInRowSelected(i) Then
                                ' In a Revised return a row counts only when column 1 reads "Add";
                                ' for any other return type every selected row counts. Column 0
                                ' holds the transaction ID.
                                If cboReturnType.Text = "Revised" Then
                                    'checked rows of Regular Return can't be edited in Revised Return
                                    If Me.sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                                        ' The first ID is stored alone and later ones are appended
                                        ' after ", ", so rows with IDs 12 and 15 give "12, 15".
                                        If strID = "" Then
                                            strID = Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                                        Else
                                            strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                                        End If
                                    End If
                                Else
                                    If strID = "" Then
                                        strID = Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                                    Else
                                        strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                                    End If

                                End If
                            End If
                        Next
                    Else

                        ' Filtered case: only row indexes returned by the filter are visited, so a
                        ' hidden row is skipped even if its cells are selected.
                        For i = 0 To intRow.Length - 1

                            If .IsAnyCellInRowSelected(intRow(i)) Then
                                If cboReturnType.Text = "Revised" Then
                                    'checked rows of Regular Return can't be edited in Revised Return
                                    If Me.sprTransDetails_Sheet1.Cells(intRow(i), 1).Text = "Add" Then
                                        If strID = "" Then
                                            strID = Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                                        Else
                                            strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                                        End If
                                    End If
                                Else
                                    If strID = "" Then
                                        strID = Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                                    Else
                                        strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                                    End If
                                End If
                            End If
                        Next

                    End If

                    If strID <> "" Then
                        ' The pattern accepts only digits, commas and spaces, so "12, 15" passes;
                        ' a single non-numeric ID cell causes the whole update to be skipped,
                        ' while the reload and message below still run.
                        If strID <> "" AndAlso Regex.IsMatch(strID, "^[0-9, ]+$") Then
                            Dim tblMain As String
                            Dim TblMaster As String
                            ' For SQL Server the year-specific table name is wrapped in square
                            ' brackets; for MySQL it is used bare.
                            If blnIsMySql = False Then
                                tblMain = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                            Else
                                tblMain = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                            End If
                            TblMaster = "TDS_DeducteeDetails"
                            ' MySQL form is "Update Main, Master Set Main.PAN = Master.PAN Where
                            ' ..."; SQL Server form is "Update Main Set Main.PAN = Master.PAN From
                            ' Master Where ...", both joining the same two tables.
                            aa = "Update " & tblMain & IIf(blnIsMySql, ", " & TblMaster, "") & " Set " & tblMain & ".PAN =" & TblMaster & ".PAN" & IIf(blnIsMySql, "", " From " & TblMaster)
                            ' Matches EmployeeName to DeducteeName and AssesseeNo to AssesseeNo,
                            ' limits master rows to FormNo '24Q', restricts to the current
                            ' assessee via Val of lblAssesseeNo (non-numeric text gives 0), and to
                            ' the collected IDs.
                            aa = aa & " Where " & tblMain & ".EmployeeName = " & TblMaster & ".DeducteeName  " & " and " & tblMain & ".AssesseeNo = " & TblMaster & ".AssesseeNo  " & " And " & TblMaster & ".FormNo ='24Q'  " & " And " & tblMain & ".AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & " And " & tblMain & ".ID IN(" & strID & ")"

                            Call RunSql(aa)
                        End If
                    End If


                    ' Reload and confirmation run whenever a selection existed, whether or not any
                    ' ID qualified or any row actually changed.
                    Call LoadAllTransaction(False)

                    MsgBox("PAN Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
                End If
                j = i
            End With


        End If

    End Sub

    ''' <summary>
    ''' Same update as the selected-row handler, but without a selection test: every row passing the
    ''' current filter, or every non-empty row when no filter is active, contributes its ID.
    ''' </summary>
    Private Sub UpdatePANFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANAndStatusFromNameFromDeducteeMasterForAllTransactionToolStripMenuItem.Click
        Dim aa As String
        Dim i As Integer, j As Integer
        Dim intRow() As Integer

        If (cboQuarter.SelectedIndex = -1) Or (cboReturnType.SelectedIndex = -1) Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        j = 0
        i = 0

        Dim intRowFilter As HideRowFilter = sprTransDetails_Sheet1.RowFilter
        Dim objRowFilter As DefaultRowFilter = intRowFilter
        intRow = objRowFilter.GetIntersectedFilteredInRows

        ' Asks for confirmation first; answering No leaves data and grid untouched.
        If MsgBox("Do you want to Update PAN as per the Name from Deductee Master for the All Records for Selected Criterion", vbQuestion + vbYesNo) = vbYes Then

            Dim strID As String = ""


            If intRow Is Nothing Then

                ' No filter active: all rows up to NonEmptyRowCount - 1 are considered, with the
                ' same Revised/"Add" rule as the selected-row handler.
                For i = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    If cboReturnType.Text = "Revised" Then
                        'checked rows of Regular Return can't be edited in Revised Return
                        If Me.sprTransDetails_Sheet1.Cells(i, 1).Text = "Add" Then
                            If strID = "" Then
                                strID = Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                            Else
                                strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                            End If
                        End If
                    Else
                        If strID = "" Then
                            strID = Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                        Else
                            strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(i, 0).Text
                        End If

                    End If
                Next
            Else

                ' Filter active: only the visible row indexes are used, so rows hidden by the
                ' filter keep their current PAN.
                For i = 0 To intRow.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        'checked rows of Regular Return can't be edited in Revised Return
                        If Me.sprTransDetails_Sheet1.Cells(intRow(i), 1).Text = "Add" Then
                            If strID = "" Then
                                strID = Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                            Else
                                strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                            End If
                        End If
                    Else
                        If strID = "" Then
                            strID = Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                        Else
                            strID = strID & ", " & Me.sprTransDetails_Sheet1.Cells(intRow(i), 0).Text
                        End If
                    End If
                Next

            End If


            If strID <> "" Then
                ' Same digits, commas and spaces check as above; anything else skips the UPDATE
                ' but not the reload.
                If strID <> "" AndAlso Regex.IsMatch(strID, "^[0-9, ]+$") Then
                    Dim tblMain As String
                    Dim TblMaster As String
                    If blnIsMySql = False Then
                        tblMain = "[TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                    Else
                        tblMain = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                    End If
                    TblMaster = "TDS_DeducteeDetails"
                    ' Builds the same dialect-dependent UPDATE as the selected-row handler, so
                    ' changes to join rules need to be made in both places.
                    aa = "Update " & tblMain & IIf(blnIsMySql, ", " & TblMaster, "") & " Set " & tblMain & ".PAN =" & TblMaster & ".PAN" & IIf(blnIsMySql, "", " From " & TblMaster)
                    aa = aa & " Where " & tblMain & ".EmployeeName = " & TblMaster & ".DeducteeName  " & " and " & tblMain & ".AssesseeNo = " & TblMaster & ".AssesseeNo  " & " And " & TblMaster & ".FormNo ='24Q'  " & " And " & tblMain & ".AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & " And " & tblMain & ".ID IN(" & strID & ")"

                    Call RunSql(aa)
                End If
            End If

            ' Passing False to LoadAllTransaction here, while btnViewData passes True, keeps the
            ' two reload paths distinct.
            Call LoadAllTransaction(False)


            MsgBox("PAN Updated for the selected records from Deductee Master", MsgBoxStyle.OkOnly)
        End If
        j = i

    End Sub

    ''' <summary>
    ''' Loads every row of TDS_ChallanBankMaster into the shared dtBank and gives challan column 29
    ''' an editable, auto-searching combo that shows BankBranchName and stores the bank ID.
    ''' </summary>
    Private Sub FillBankCombo()
        Dim row As Integer, strSQL As String
        ' Raised while the combo is built so sprChallan_ComboSelChange returns early instead of
        ' reacting to these changes.
        blnFillBankCombo = True

        row = 0

        strSQL = "Select ID, BSRCODE, BankBranchName " & " from TDS_ChallanBankMaster"

        dtBank = New DataTable
        dtBank = GetTable(strSQL)

        ' With an empty bank master the column keeps whatever cell type it already had.
        If dtBank.Rows.Count = 0 Then
            Exit Sub
        End If

        Dim alt(dtBank.Rows.Count - 1) As String

        Dim intX As Integer = 0

        Dim cellComboDist As New ComboBoxCellType
        cellComboDist.Editable = True
        cellComboDist.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cellComboDist.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cellComboDist.AutoCompleteSource = AutoCompleteSource.ListItems
        cellComboDist.ListWidth = 600 ' Manually need to set as required
        cellComboDist.MaxDrop = 25

        Dim strSearch As String = ""

        ' The arrays are declared with upper bound Rows.Count - 1, so they hold exactly one slot
        ' per bank row; three banks give indexes 0 to 2.
        Dim intListCount As Integer = (dtBank.Rows.Count - 1)

        Dim strField1(intListCount) As String
        Dim strField2(intListCount) As String

        For intX = 0 To dtBank.Rows.Count - 1
            ' Items and ItemData are parallel: index x in each describes the same bank row. DBNull
            ' values become empty strings, and the ID is turned into text for later use in a
            ' dtBank.Select filter.
            strField1(intX) = IIf(IsDBNull(dtBank.Rows(intX).Item("BankBranchName")), "", dtBank.Rows(intX).Item("BankBranchName"))
            strField2(intX) = IIf(IsDBNull(dtBank.Rows(intX).Item("ID")), "", dtBank.Rows(intX).Item("ID")).ToString
        Next
        cellComboDist.Items = strField1
        cellComboDist.ItemData = strField2
        ' With ItemData as the editor value, the cell value is the bank ID rather than the shown
        ' branch name, which is what the selection handler reads.
        cellComboDist.EditorValue = EditorValue.ItemData

        Me.sprChallan_Sheet1.Columns(29).CellType = cellComboDist

        blnFillBankCombo = False
    End Sub


    ''' <summary>
    ''' When the bank combo in column 29 changes, looks up the chosen ID in dtBank and writes its
    ''' BSRCODE into column 12 of the same row; On Error Resume Next lets any lookup error pass
    ''' without stopping the grid.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        On Error Resume Next
        Dim strBSR As String

        If e.Column = 29 Then
            If blnFillBankCombo = True Then Exit Sub

            ' Needs FillBankCombo to have run and loaded at least one bank.
            If dtBank Is Nothing Then Exit Sub
            If dtBank.Rows.Count = 0 Then Exit Sub

            ' Reads the item data of the chosen entry, i.e. the bank ID set up in FillBankCombo.
            strBSR = CStr(sprChallan_Sheet1.Columns(29).Editor.GetEditorValue)

            If strBSR = "" Or strBSR Is Nothing Then Exit Sub

            ' An ID of 7 gives the filter "ID=7"; only the first matching row is used, and a
            ' DBNull BSR code is written as an empty string.
            If dtBank.Select("ID=" & strBSR).Length > 0 Then  'ID
                Me.sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & strBSR)(0)("BSRCODE")), "", dtBank.Select("ID=" & strBSR)(0)("BSRCODE")) 'BSRCODE
            End If

        End If
    End Sub

    ''' <summary>
    ''' Rebuilds the combo from the current bank master, picking up banks added since the form
    ''' loaded.
    ''' </summary>
    Private Sub RefreshReceivingBankDropdownToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownToolStripMenuItem.Click
        FillBankCombo()
    End Sub

    ''' <summary>
    ''' Opens the bank master form as a default instance and brings it forward so the user can edit
    ''' banks.
    ''' </summary>
    Private Sub ReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ReceivingBankMasterToolStripMenuItem.Click
        frmBankMaster.Show()
        frmBankMaster.BringToFront()

    End Sub

    ''' <summary>
    ''' Opens the web form, navigates its browser to the view-BIN page, waits for it to finish
    ''' loading, and fills its TAN field from frmAssesseeIndex.txtTAN.
    ''' </summary>
    Private Sub ViewBINDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ViewBINDetailsToolStripMenuItem.Click
        ' Any error, such as a missing page element, is passed over so the cursor is still reset
        ' at the end.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor     'Change mouse pointer shape to wait while doing time-consuming operations
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()


        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")

        ' Pumps the message loop until the browser is no longer busy, then until ReadyState
        ' reports Complete, before the page's form is touched.
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' Looks up the form named tBAFDDOBookIdFormUnauth and sets its "tan" element to the TAN on
        ' the assessee index form.
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text

        ' Waits again after setting the field, using the same busy-then-complete sequence.
        While frmWebTDSCPC.WebBrowser1.IsBusy = True
            Application.DoEvents()
        End While
        While frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Reads the year (row 2, column 5), month (row 4, column 1) and month number (row 1, column 1)
    ''' from sprEntry_Sheet1, calls GetReasonCertificate for form 24Q, and fills the reason and
    ''' number cells from the values read back.
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()
        Dim strCertificateNo As String = "", lngAddNo As String = ""
        Dim strYy As String, strMm As String
        Dim lngMonthNo As String = ""

        strYy = Trim(sprEntry_Sheet1.Cells(2, 5).Text)
        strMm = Trim(sprEntry_Sheet1.Cells(4, 1).Text)
        lngMonthNo = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Year and month are both required; a blank month number is still passed through.
        If strYy = "" Or strMm = "" Then Exit Sub

        Call GetReasonCertificate(Val(lblAssesseeNo.Text), lngMonthNo, "24Q", lblFY.Text, strYy, strMm, strCertificateNo, lngAddNo)

        If strCertificateNo <> "" Then

            ' The first letter of the certificate number picks the reason text in row 0, column 5;
            ' any other letter leaves that cell as it was.
            Select Case Microsoft.VisualBasic.Left(strCertificateNo, 1)
                Case "A"
                    sprEntry_Sheet1.Cells(0, 5).Text = "A  - In case of lower deduction or  no deduction on account of certificate under section 395(1)"
                Case "C"
                    sprEntry_Sheet1.Cells(0, 5).Text = "C - In case of deduction of tax at higher rate due to non-availability of PAN"
            End Select

        End If

        ' A non-empty second value is written to row 1, column 5; an empty one leaves that cell
        ' unchanged.
        If lngAddNo <> "" Then
            sprEntry_Sheet1.Cells(1, 5).Text = lngAddNo
        End If

    End Sub

    ''' <summary>
    ''' Checks that the From date lies inside the selected quarter: index 0 is the whole year and
    ''' indexes 1 to 4 are the quarters. The start year Y comes from the first four characters of
    ''' lblFY and the end year from the last four, so quarter 2 accepts 01/07/Y through 30/09/Y.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPeriodFrom.LostFocus
        ' Text that is not a valid date skips the check; an out-of-range date only gets a message
        ' and focus is moved back, and leaving the field is not blocked.
        If IsDate(mskPeriodFrom.Text) = True Then
            Select Case cboQuarter.SelectedIndex
                Case 0 'April to March
                    ' The bounds are written day first, so they read as intended only when CDate
                    ' uses a day-first regional setting.
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 1 'April to June
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 2 'July to Sept
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 3 'Oct to Dec
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If

                ' January to March falls in the end year, so both bounds use the right-hand four
                ' characters of lblFY.
                Case 4 'Jan to Mar
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If

            End Select
        End If


    End Sub

    Private Sub mskPeriodFrom_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskPeriodFrom.MaskInputRejected

    End Sub
    ''' <summary>
    ''' Applies the same quarter bounds to the To date, using the same year rules and the same
    ''' message-and-refocus behaviour as the From date.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskPeriodTo.LostFocus
        If IsDate(mskPeriodTo.Text) = True Then
            Select Case cboQuarter.SelectedIndex
                Case 0 'April to March
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If

                Case 1 'April to June
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 2 'July to Sept
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If

                Case 3 'Oct to Dec
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If


                Case 4 'Jan to Mar
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in To Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If

            End Select
        End If
    End Sub

    Private Sub mskPeriodTo_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskPeriodTo.MaskInputRejected

    End Sub
    ''' <summary>
    ''' Reloads the transaction grid with True, unlike the PAN handlers which pass False.
    ''' </summary>
    Private Sub btnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData.Click
        LoadAllTransaction(True)
    End Sub


    ''' <summary>
    ''' Hands the click to the report menu handler on MDIParent1, passing the same sender and
    ''' arguments.
    ''' </summary>
    Private Sub btnReports_Click(sender As Object, e As EventArgs) Handles btnReports.Click
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub


    ''' <summary>
    ''' Hover and leave swap the button background between the Image and BackgroundImage of
    ''' frmAssesseeIndex.btnImage.
    ''' </summary>
    Private Sub btnReports_MouseHover(sender As Object, e As EventArgs) Handles btnReports.MouseHover
        Me.btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(sender As Object, e As EventArgs) Handles btnReports.MouseLeave
        Me.btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


    ''' <summary>
    ''' Reads the first line of the challan file, splits it on "^", treats the third field as the
    ''' deductor name, and compares it case-insensitively with txtDeductorName. In interactive mode
    ''' the user chooses whether to replace the name; after FVU generation it is replaced without
    ''' asking.
    ''' </summary>
    Private Sub CheckTANName(strCSIFile As String, Optional blnAfterFVUGeneration As Boolean = False)
        ' An unreadable or missing file, or a short header, is passed over.
        On Error Resume Next 'File not found
        Dim oRead As IO.StreamReader
        Dim aryDummy() As String
        Dim aryDummyHeader(100) As String, strHeader As String, strTANName As String

        Dim strDeductorTANInChallanFile As String

        ' An empty path means no file was chosen, so nothing is checked.
        If strCSIFile = "" Then Exit Sub

        oRead = IO.File.OpenText(strCSIFile)


        strHeader = ""
        Do While Not oRead.EndOfStream
            strHeader = oRead.ReadLine()
            If strHeader <> "" Then
                aryDummyHeader = Split(strHeader, "^")
                ' A header with fewer than three fields leaves the name empty after the index
                ' error, so the comparison below changes nothing.
                strDeductorTANInChallanFile = aryDummyHeader(2).ToString.ToUpper
                If txtDeductorName.Text.ToUpper <> strDeductorTANInChallanFile And strDeductorTANInChallanFile <> "" Then
                    If blnAfterFVUGeneration = False Then
                        ' Answering No keeps the form's name unchanged.
                        If MsgBox("Deductor Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strDeductorTANInChallanFile & "'" & vbCrLf & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", vbQuestion + vbYesNo) = vbYes Then
                            txtDeductorName.Text = strDeductorTANInChallanFile
                        Else

                        End If
                    Else
                        txtDeductorName.Text = strDeductorTANInChallanFile

                    End If

                End If
            End If
            ' Leaves after the first line whether or not it was blank, so only that line is ever
            ' examined.
            Exit Do

        Loop

        ' Closes the reader; when the file could not be opened, this line is skipped by the error
        ' handler as well.
        oRead.Close()


    End Sub

End Class
