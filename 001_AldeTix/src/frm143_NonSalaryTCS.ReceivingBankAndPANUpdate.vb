' Holds several handlers and helpers for the non-salary TCS (27EQ) form: filling PAN and status
' from the deductee master, the receiving-bank dropdown on the challan grid, period and quarter
' checks, reason and certificate lookup, a check of the collector name against a CSI file, and
' launching the BIN viewer and the upload form. The bank dropdown and its selection handler share
' dtBank and the blnFillBankCombo flag, so FillBankCombo must run before a selection can copy a
' BSR code. Several handlers end by calling LoadAllTransaction, passing whether the entered period
' differs from the quarter's default range.
Imports System.IO
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Imports iTextSharp.text
Imports iTextSharp.text.pdf
Imports FarPoint.Win.Spread.CellType
Imports System.Text.RegularExpressions
Imports System.Data.SqlClient
Imports FarPoint.Excel
Imports System.Drawing
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.Pdf
Imports Syncfusion.XlsIO
Imports Newtonsoft.Json
Imports System.Web

Partial Public Class frm143_NonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Builds a comma-separated list of transaction IDs from the grid and runs one joined UPDATE
    ''' that copies PAN and Status from TDS_DeducteeDetails into the year's transaction table,
    ''' matching rows by deductee name and assessee number. The grid is then reloaded so it shows
    ''' the new values.
    ''' </summary>
    Private Sub UpdatePANForToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles UpdatePANForToolStripMenuItem.Click
        On Error GoTo ErrPart

        Dim strSql As String

        ' Quarter and return type must both be chosen before any ID is collected; otherwise the
        ' handler stops after the message.
        If cboQuarter.SelectedIndex = -1 Or cboReturnType.SelectedIndex = -1 Then
            MsgBox("First Select the Quarter and ReturnType for which you want to Prepare the Challan", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim hRowFilter As HideRowFilter
        Dim vsRowIndex() As Integer
        Dim intLoopCounter As Integer

        ' When a hide-row filter is active, GetIntersectedFilteredInRows gives the indexes of the
        ' rows still shown, so only visible transactions are updated. A Nothing result makes the
        ' loop below take every non-empty row instead.
        hRowFilter = TryCast(sprTransDetails_Sheet1.RowFilter, HideRowFilter)
        vsRowIndex = hRowFilter.GetIntersectedFilteredInRows

        If MsgBox("Do you want to Update PAN and Status as per the Name from Deductee Master for all record for selected criterion.", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then

            Dim strID As String = ""

            If vsRowIndex Is Nothing Then
                For intLoopCounter = 0 To sprTransDetails_Sheet1.NonEmptyRowCount - 1

                    ' For a Revised return, only rows whose column 1 reads "Add" are collected.
                    ' For example, IDs 12 (Add) and 15 (anything else) give strID = "12". For
                    ' other return types both are taken, giving "12, 15".
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(intLoopCounter, 1).Text = "Add" Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(intLoopCounter, 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(intLoopCounter, 0).Text
                        End If
                    Else
                        If strID = "" Then strID = sprTransDetails_Sheet1.Cells(intLoopCounter, 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(intLoopCounter, 0).Text
                    End If
                Next intLoopCounter
            Else
                For intLoopCounter = 0 To vsRowIndex.Length - 1
                    If cboReturnType.Text = "Revised" Then
                        If sprTransDetails_Sheet1.Cells(vsRowIndex(intLoopCounter), 1).Text = "Add" Then
                            If strID = "" Then strID = sprTransDetails_Sheet1.Cells(vsRowIndex(intLoopCounter), 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(vsRowIndex(intLoopCounter), 0).Text
                        End If
                    Else
                        If strID = "" Then strID = sprTransDetails_Sheet1.Cells(vsRowIndex(intLoopCounter), 0).Text Else strID = strID & ", " & sprTransDetails_Sheet1.Cells(vsRowIndex(intLoopCounter), 0).Text
                    End If
                Next intLoopCounter
            End If


            ' No ID collected means no UPDATE runs and no reload or success message is shown.
            If strID = "" Then Exit Sub
            ' The list is placed directly into the SQL text as an IN list, so anything other than
            ' digits, commas and spaces ends the handler before a statement is built.
            If Not Regex.IsMatch(strID, "^[0-9, ]+$") Then Exit Sub

            If strID <> "" Then

                Dim strFormTransTable As String
                Dim strDedMasterTable As String

                ' Identifier quoting differs between back ends: brackets here, backticks
                ' for MySQL. The master table name is the same for both.
                If blnIsMySql = False Then
                    strFormTransTable = "[TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "]"
                    strDedMasterTable = "TDS_DeducteeDetails"
                Else
                    strFormTransTable = "`TDSForm143_NonSalaryTCSTransaction_" & strTaxYear & "`"
                    strDedMasterTable = "TDS_DeducteeDetails"
                End If

                ' The two back ends need different UPDATE-with-join forms. MySQL gets "Update `T`,
                ' TDS_DeducteeDetails Set ... Where ...". The other form gets "Update [T] Set ...
                ' From TDS_DeducteeDetails Where ...". The master rows are limited to FormNo
                ' '27EQ' and the current assessee, and the target rows to the collected IDs.
                strSql = "Update " & strFormTransTable & IIf(blnIsMySql, ", " & strDedMasterTable, "") & " Set " & strFormTransTable & ".PAN =" & strDedMasterTable & ".PAN ," _
                         & strFormTransTable & ".DeducteeStatus=" & strDedMasterTable & ".Status " _
                         & IIf(blnIsMySql, "", " From " & strDedMasterTable) & _
                         " Where " & strFormTransTable & ".DeducteeName = " & strDedMasterTable & ".DeducteeName  " _
                         & " and " & strFormTransTable & ".AssesseeNo = " & strDedMasterTable & ".AssesseeNo  " _
                         & " And " & strDedMasterTable & ".FormNo ='27EQ' " _
                         & " And " & strFormTransTable & ".AssesseeNo =" & Val(lblAssesseeNo.Text) & " And " & strFormTransTable & ".ID IN(" & strID & ")"

                RunSql(strSql)

            End If

            ' Reloads with the default-period flag, so the grid reflects the updated PAN and
            ' status columns.
            LoadAllTransaction(False)

            MsgBox("PAN and Status Updated Successfully from Deductee Master.")

        End If


ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS : UpdatePANForSelectedTransactionFromDeducteeMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub


    ''' <summary>
    ''' Reads TDS_ChallanBankMaster into dtBank and installs an editable, auto-completing combo as
    ''' column 29 of the challan sheet. Each entry shows BankBranchName and carries the row's ID as
    ''' item data. The blnFillBankCombo flag is held True while the cell type is rebuilt so that
    ''' sprChallan_ComboSelChange ignores selection events raised meanwhile.
    ''' </summary>
    Private Sub FillBankCombo()
        On Error GoTo ErrPart

        Dim strSql As String = ""
        blnFillBankCombo = True
        strSql = "Select ID, BSRCODE, BankBranchName  from TDS_ChallanBankMaster"
        dtBank = New DataTable
        dtBank = GetTable(strSql)
        ' An empty bank master leaves the column's existing cell type unchanged.
        If dtBank.Rows.Count = 0 Then Exit Sub
        Dim strCategory(dtBank.Rows.Count - 1) As String
        Dim intLoopCounter As Integer = 0

        Dim cmb As New ComboBoxCellType

        cmb.Editable = True
        cmb.AutoSearch = FarPoint.Win.AutoSearch.SingleCharacter
        cmb.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.ListWidth = 600
        cmb.MaxDrop = 25

        Dim strComboItems(dtBank.Rows.Count - 1) As String
        Dim itemData(dtBank.Rows.Count - 1) As String

        For intLoopCounter = 0 To dtBank.Rows.Count - 1
            ' A null branch name or ID becomes an empty string, which keeps the Items and ItemData
            ' arrays the same length and index-aligned.
            strComboItems(intLoopCounter) = IIf(IsDBNull(dtBank.Rows(intLoopCounter)("BankBranchName")), "", dtBank.Rows(intLoopCounter)("BankBranchName"))
            itemData(intLoopCounter) = IIf(IsDBNull(dtBank.Rows(intLoopCounter)("ID")), "", dtBank.Rows(intLoopCounter)("ID")).ToString
        Next intLoopCounter

        cmb.Items = strComboItems
        cmb.ItemData = itemData

        ' With EditorValue set to ItemData, the value read from the editor is the bank ID, not the
        ' displayed branch name. The selection handler depends on this for its dtBank lookup.
        cmb.EditorValue = EditorValue.ItemData
        sprChallan_Sheet1.Columns(29).CellType = cmb


ExitPart:
        blnFillBankCombo = False
        Exit Sub
ErrPart:
        MsgBox("frm143_NonSalaryTCS -   FillBankCombo")
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' When a bank is picked in column 29, looks up that bank's ID in dtBank and writes its BSR
    ''' code into column 12 of the same row, or an empty string if the code is null. Any error is
    ''' dropped without a message.
    ''' </summary>
    Private Sub sprChallan_ComboSelChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChallan.ComboSelChange
        On Error GoTo ErrPart

        If e.Column = 29 Then

            ' Selections raised while FillBankCombo is rebuilding the list, or before dtBank holds
            ' rows, are ignored.
            If blnFillBankCombo = True Then Exit Sub
            If IsNothing(dtBank) = True Then Exit Sub
            If dtBank.Rows.Count = 0 Then Exit Sub

            Dim strID As String
            strID = sprChallan_Sheet1.Columns(29).Editor.GetEditorValue
            If strID = "" Or IsNothing(strID) Then Exit Sub

            ' The editor value is the numeric ID from ItemData, so the DataTable filter takes the
            ' form "ID=7". A value with no matching row leaves column 12 unchanged.
            If dtBank.Select("ID=" & strID).Length > 0 Then
                sprChallan_Sheet1.Cells(e.Row, 12).Text = IIf(IsDBNull(dtBank.Select("ID=" & strID)(0)("BSRCODE")), "", dtBank.Select("ID=" & strID)(0)("BSRCODE"))
            End If


        End If

ExitPart:
        Exit Sub
ErrPart:
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Re-queries the bank master so banks added in frmBankMaster appear in the dropdown without
    ''' reopening this form.
    ''' </summary>
    Private Sub RefreshReceivingBankDropdownListToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles RefreshReceivingBankDropdownListToolStripMenuItem.Click
        On Error GoTo ErrPart

        FillBankCombo()

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS : RefreshReceivingBankDropdownListToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    Private Sub ChallanReceivingBankMasterToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ChallanReceivingBankMasterToolStripMenuItem.Click
        On Error GoTo ErrPart

        frmBankMaster.Show()
        frmBankMaster.BringToFront()

ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS : ChallanReceivingBankMasterToolStripMenuItem_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitPart
    End Sub

    ''' <summary>
    ''' Opens the browser form on the BIN view page, waits until it finishes loading and puts the
    ''' TAN from frmAssesseeIndex into the page's TAN field. Application.DoEvents keeps the UI
    ''' responsive during the busy-wait loops. On Error Resume Next lets the cursor reset at the end
    ''' even if a step fails.
    ''' </summary>
    Private Sub VoewBINDetailsToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VoewBINDetailsToolStripMenuItem.Click
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        frmWebTDSCPC.Show()
        frmWebTDSCPC.BringToFront()
        frmWebTDSCPC.WebBrowser1.ScriptErrorsSuppressed = False
        frmWebTDSCPC.WebBrowser1.Navigate("https://onlineservices.tin.egov.proteantech.in/TIN/JSP/etbaf/ViewBIN.jsp")
        ' Both IsBusy and ReadyState are polled because the page's form element must exist before
        ' the TAN can be written into it.
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While
        frmWebTDSCPC.WebBrowser1.Document.Forms("tBAFDDOBookIdFormUnauth").DomElement("tan").value = frmAssesseeIndex.txtTAN.Text
        While (frmWebTDSCPC.WebBrowser1.IsBusy)
            Application.DoEvents()
        End While
        While (frmWebTDSCPC.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete)
            Application.DoEvents()
        End While

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Decides whether the period boxes still hold the default range for the selected quarter and
    ''' reloads transactions with that result. blnPeriodFromTo is True only when a custom range has
    ''' been entered. Changes made during form load are ignored.
    ''' </summary>
    Private Sub cboDeducteeCode_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles cboDeducteeCode.SelectedIndexChanged
        If blnFormLoad = True Then Exit Sub
        Dim blnPeriodFromTo As Boolean
        ' Index 0 is the full year, running from 01/04 of the first four characters of lblFY to
        ' 31/03 of the last four. Indexes 1 to 3 are the quarters ending in June, September and
        ' December of the start year, and index 4 is January to March of the end year.
        Select Case cboQuarter.SelectedIndex
            Case 0
                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPeriodFromTo = False
                Else
                    blnPeriodFromTo = True
                End If
            Case 1

                If mskPeriodFrom.Text = "01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPeriodFromTo = False
                Else
                    blnPeriodFromTo = True
                End If

            Case 2
                If mskPeriodFrom.Text = "01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPeriodFromTo = False
                Else
                    blnPeriodFromTo = True
                End If
            Case 3
                If mskPeriodFrom.Text = "01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) And mskPeriodTo.Text = "31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4) Then
                    blnPeriodFromTo = False
                Else
                    blnPeriodFromTo = True
                End If
            Case 4
                If mskPeriodFrom.Text = "01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) And mskPeriodTo.Text = "31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4) Then
                    blnPeriodFromTo = False
                Else
                    blnPeriodFromTo = True
                End If
        End Select

        LoadAllTransaction(blnPeriodFromTo)

    End Sub
    ''' <summary>
    ''' Uses the number in entry cell (4,5) and the last character of the year cell (5,7) to fetch
    ''' certificate details for form 27EQ. It then fills the reason code from the first character of
    ''' the returned challan number into cell (1,3) and the deposit date into cell (2,3).
    ''' </summary>
    Private Sub PopulateReasonCertificateNo()
        On Error GoTo ErrPart

        Dim strChallanNo As String = ""
        Dim strDateDeposit As String = ""
        Dim strINNo As String = ""
        Dim strReasonCode As String = ""
        Dim strYear As String

        strINNo = Trim(sprEntry_Sheet1.Cells(4, 5).Text)
        strYear = Trim(sprEntry_Sheet1.Cells(5, 7).Text)
        If strYear <> "" Then
            strYear = Microsoft.VisualBasic.Right(strYear, 1)
        End If
        strReasonCode = Trim(sprEntry_Sheet1.Cells(1, 1).Text)

        ' Both the number and the year digit are needed; if either is blank, no lookup is made and
        ' the cells stay as they are.
        If strINNo = "" Or strYear = "" Then Exit Sub

        ' After this call the results are read from strChallanNo and strDateDeposit. If either is
        ' still empty, its target cell is left unchanged.
        GetReasonCertificate(Val(lblAssesseeNo.Text) _
                                           , strReasonCode, "27EQ", lblFY.Text, strINNo, strYear, strChallanNo, strDateDeposit)


        If strChallanNo <> "" Then
            sprEntry_Sheet1.Cells(1, 3).Text = GetReasonCode(Microsoft.VisualBasic.Left(strChallanNo, 1))
        End If

        If strDateDeposit <> "" Then
            sprEntry_Sheet1.Cells(2, 3).Text = strDateDeposit
        End If


ExitPart:
        Exit Sub
ErrPart:
        MsgBox("Error at frm143_NonSalaryTCS- PopulateReasonCertificateNo : " & vbCrLf & Err.Description)
        Resume ExitPart

    End Sub


    ''' <summary>
    ''' Warns and returns focus when the entered From date falls outside the selected quarter's
    ''' range, using the same quarter bounds as cboDeducteeCode_SelectedIndexChanged. Text that is
    ''' not a date, or no quarter selected, skips the check.
    ''' </summary>
    Private Sub mskPeriodFrom_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mskPeriodFrom.LostFocus
        If Microsoft.VisualBasic.IsDate(mskPeriodFrom.Text) Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodFrom.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodFrom.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodFrom.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodFrom.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodFrom.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodFrom.Focus()
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Applies the same quarter-bound check to the To date. An out-of-range value keeps focus in
    ''' the box after the warning.
    ''' </summary>
    Private Sub mskPeriodTo_LostFocus(ByVal sender As Object, ByVal e As EventArgs) Handles mskPeriodTo.LostFocus
        If Microsoft.VisualBasic.IsDate(mskPeriodTo.Text) Then
            Select Case cboQuarter.SelectedIndex
                Case 0
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 1
                    If CDate(mskPeriodTo.Text) < CDate("01/04/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/06/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 2
                    If CDate(mskPeriodTo.Text) < CDate("01/07/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("30/09/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 3
                    If CDate(mskPeriodTo.Text) < CDate("01/10/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/12/" & Microsoft.VisualBasic.Left(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
                Case 4
                    If CDate(mskPeriodTo.Text) < CDate("01/01/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Or CDate(mskPeriodTo.Text) > CDate("31/03/" & Microsoft.VisualBasic.Right(lblFY.Text, 4)) Then
                        MsgBox("Date Given in From Date does not belongs to the Quarter Selected. Input Proper Date for Correct Result")
                        mskPeriodTo.Focus()
                    End If
            End Select


        End If
    End Sub

    ''' <summary>
    ''' Always passes True, so the load uses the dates entered in the period boxes instead of the
    ''' quarter defaults.
    ''' </summary>
    Private Sub btnViewData_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnViewData.Click
        LoadAllTransaction(True)

    End Sub

    ''' <summary>
    ''' Hands the click to the MDI parent's report menu handler, so reports open the same way as
    ''' from that menu.
    ''' </summary>
    Private Sub btnReports_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnReports.Click
        MDIParent1.CorporateReportToolStripMenuItem7_Click(sender, e)
    End Sub

    ''' <summary>
    ''' The hover and leave images are both taken from frmAssesseeIndex.btnImage, giving a shared
    ''' look for the button.
    ''' </summary>
    Private Sub btnReports_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.MouseHover
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnReports_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnReports.MouseLeave
        btnReports.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Opens a CSI file, splits its first line on "^" and compares the third field, taken as the
    ''' collector name, with txtDeductorName in upper case. Before FVU generation the user is asked
    ''' whether to take the file's name. After FVU generation it is taken without asking. A blank
    ''' name in the file never replaces the form's value.
    ''' </summary>
    Private Sub CheckTANName(ByVal strCSIFile As String, Optional ByVal blnAfterFVUGeneration As Boolean = False)
        On Error Resume Next

        If strCSIFile = "" Then Exit Sub

        Dim streamRead As StreamReader = File.OpenText(strCSIFile)
        Dim strLineText As String = ""
        Dim strValues(100) As String
        Dim strCollectorName As String

        Do Until streamRead.EndOfStream
            strLineText = streamRead.ReadLine
            If strLineText <> "" Then
                strValues = Split(strLineText, "^")
                strCollectorName = strValues(2).ToString.ToUpper
                If txtDeductorName.Text.ToUpper <> strCollectorName And strCollectorName <> "" Then
                    If blnAfterFVUGeneration = False Then
                        If MsgBox("Collector Name as per TAN given in Form i.e. '" & txtDeductorName.Text & "' is not matching with Name as per TAN in Challan File i.e. '" & strCollectorName & "'" & vbCrLf & "Do you want to replace correct name in Form? otherwise warning message generated after generation of FVU", MsgBoxStyle.Question + vbYesNo) = MsgBoxResult.Yes Then
                            txtDeductorName.Text = strCollectorName
                        End If
                    Else
                        txtDeductorName.Text = strCollectorName
                    End If
                End If
            End If
            ' Exit Do sits outside the If, so only the first line of the file is ever examined.
            Exit Do
        Loop
        streamRead.Close()


    End Sub
    ''' <summary>
    ''' Builds the return ZIP first, then opens the upload form preset to 27EQ, this quarter and the
    ''' financial year. Replace turns a label like "AAAA-20BB" into "AAAA-BB".
    ''' </summary>
    Private Sub picUploadReturn_Click(sender As Object, e As EventArgs) Handles picUploadReturn.Click
        GenerateZIPFile()

        frmOnlineUpload.Show()
        frmOnlineUpload.BringToFront()

        frmOnlineUpload.cboFormName.Text = "27EQ"
        frmOnlineUpload.cboQuarter.Text = cboQuarter.Text
        frmOnlineUpload.cboFY.Text = lblFY.Text.Replace("-20", "-")
    End Sub

End Class
