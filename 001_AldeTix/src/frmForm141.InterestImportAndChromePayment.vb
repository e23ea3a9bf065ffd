' Handles Form 26QB work on this form: it works out late-deposit interest for each payment row,
' imports payment rows from a tab-delimited file, fills buyer and seller details from master-list
' selections, and drives a browser to fill the online payment form. Interest calculation reads the
' payment grid and writes one line per payment row that has interest into the interest grid, then
' puts the total in txtTotalCalculatedInterest and txtInterest. The import replaces the stored
' rows for the current assessee, FY and month, then reloads the payment grid. EPaymentchrome only
' reads what the other handlers leave in the controls, so the party selections, property fields
' and interest should be settled before it runs.
Imports Microsoft.Web.WebView2.WinForms
Imports System.IO
Imports System.Net.Mail
Imports Newtonsoft.Json
Imports System.Data.SqlClient
Imports System.Security.Cryptography
Imports Microsoft.Web.WebView2.Core
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class frmForm141
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Errors are swallowed, so a failed shell launch shows nothing to the user.
    ''' </summary>
    Private Sub lbl26QBOnlineCorrection_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lbl26QBOnlineCorrection.LinkClicked
        On Error Resume Next
        Call Shell("explorer http://contents.tdscpc.gov.in/docs/e-tutorial-26QB%20Correction.pdf", AppWinStyle.MaximizedFocus)

    End Sub
    ''' <summary>
    ''' Builds the interest grid by running the shared interest routine once per payment row. Each
    ''' row uses the single deposit date from txtDepositDate, and the total lands in txtInterest,
    ''' where the user may overwrite it.
    ''' </summary>
    Private Sub btnCalculateInterest_Click(sender As Object, e As EventArgs) Handles btnCalculateInterest.Click
        ' "__/__/____" is the masked box with nothing typed in it. It is rejected together with a
        ' truly empty box, before IsDate is tried.
        If txtDepositDate.Text = "__/__/____" Or txtDepositDate.Text = "" Then
            Call MsgBox("Date of Deposit Not given")
            Exit Sub
        End If
        If IsDate(txtDepositDate.Text) = False Then
            Call MsgBox("Invalid Date of Deposit")
            Exit Sub
        End If
        ' The error handler is set only after validation, so the two validation messages leave the
        ' method directly.
        On Error GoTo ErrorHandler
        Call MsgBox("Please Note that Interest will be calculated on the basis of Payment Details Entry and Date of Deposit you have entered." & vbCrLf & "You may change the Interest working if you are not satisfied with the Interest Calculation and enter Interest amount calculated by you.", MsgBoxStyle.Information)

        Dim lnUnderLimitDays As Integer
        Dim lnUnderLimitMonth As Double
        Dim lnOverLimitDays As Integer
        Dim lnOverLimitMonth As Double

        Dim lnCalDays As String
        Dim lnCalInterest As Double

        Dim lnDateOfDeposit As String
        Dim lnDateOfDeduction As String
        Dim lnDateOfPayment As String
        Dim lnInterest As Double
        Dim lnTotalCalculatedInterest As Double = 0
        Dim lnTotalTDSDeducted As Double
        Dim blnInterestCalcu As Boolean = False
        Dim blnForm26QBInterestCalcu As Boolean = True
        Dim lnRowNo26QB As Long = 0
        Dim lnMonthInteger As Integer
        Dim lnDeductionMonthInteger As Integer
        lnCalInterest = 0
        lnMonthInteger = -1
        Dim lnRowIndex As Integer
        Dim lnInterestRowNo As Integer = 0

        Dim lnCalculateInterest As String
        ' Only cell contents are cleared, because the last argument is True. Row count and
        ' formatting are kept from any earlier run.
        sprInterest_Sheet1.ClearRange(0, 0, sprInterest_Sheet1.Rows.Count, sprInterest_Sheet1.Columns.Count, True)
        ' Walks rows up to the last non-empty row of the payment grid. Column 1 is the payment
        ' date, 3 the amount deducted and 4 the deduction date.
        For lnRowIndex = 0 To sprPaymentDetails_Sheet1.NonEmptyRowCount - 1
            lnCalculateInterest = "Y"
            lnUnderLimitDays = 0
            lnUnderLimitMonth = 0
            lnOverLimitDays = 0
            lnOverLimitMonth = 0
            ' lnCalDays is a String, so this stores "0". The day and month counters are reset for
            ' every row because the grid cells written after the call are read from these
            ' variables.
            lnCalDays = 0
            blnForm26QBInterestCalcu = True

            lnTotalTDSDeducted = Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 3).Value)
            lnDateOfPayment = sprPaymentDetails_Sheet1.Cells(lnRowIndex, 1).Text
            lnDateOfDeduction = sprPaymentDetails_Sheet1.Cells(lnRowIndex, 4).Text
            lnDateOfDeposit = txtDepositDate.Text
            lnInterest = 0
            ' Day counts, month counts, lnCalDays and lnInterest are read back from this call for
            ' the current row. The "26QB" argument and the flags select how the shared routine
            ' treats this form.
            Call CalculateTDSInterestForProfessional(lnUnderLimitDays, lnOverLimitDays, lnUnderLimitMonth, lnOverLimitMonth, lnCalDays, lnCalculateInterest, lnDateOfPayment, lblFY.Text, lnTotalTDSDeducted, lnDateOfDeposit, lnDateOfDeduction, lnInterest, "", False, blnInterestCalcu, blnForm26QBInterestCalcu, "26QB")
            If lnInterest > 0 Then
                ' Adds one row whenever the next write index reaches three below the row count,
                ' which keeps spare rows at the bottom. For example, with 10 rows and index 7, the
                ' count becomes 11.
                If lnInterestRowNo >= sprInterest_Sheet1.Rows.Count - 3 Then
                    sprInterest_Sheet1.Rows.Count = sprInterest_Sheet1.Rows.Count + 1
                End If
                lnCalInterest = lnCalInterest + Math.Round(lnInterest, 0)
                lnMonthInteger = lnDeductionMonthInteger
                sprInterest_Sheet1.Cells(lnInterestRowNo, 0).Text = lnRowIndex + 1
                sprInterest_Sheet1.Cells(lnInterestRowNo, 1).Value = Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 0).Value)
                sprInterest_Sheet1.Cells(lnInterestRowNo, 2).Text = Val(sprPaymentDetails_Sheet1.Cells(lnRowIndex, 3).Value)
                sprInterest_Sheet1.Cells(lnInterestRowNo, 3).Text = sprPaymentDetails_Sheet1.Cells(lnRowIndex, 1).Text
                sprInterest_Sheet1.Cells(lnInterestRowNo, 4).Text = sprPaymentDetails_Sheet1.Cells(lnRowIndex, 4).Text
                sprInterest_Sheet1.Cells(lnInterestRowNo, 5).Text = lnCalDays
                sprInterest_Sheet1.Cells(lnInterestRowNo, 6).Text = lnDateOfDeposit
                sprInterest_Sheet1.Cells(lnInterestRowNo, 7).Text = lnUnderLimitDays
                sprInterest_Sheet1.Cells(lnInterestRowNo, 8).Text = lnOverLimitDays
                sprInterest_Sheet1.Cells(lnInterestRowNo, 9).Text = lnUnderLimitMonth
                sprInterest_Sheet1.Cells(lnInterestRowNo, 10).Text = lnOverLimitMonth
                sprInterest_Sheet1.Cells(lnInterestRowNo, 11).Text = Math.Round(lnInterest, 0)
                ' Each row's interest is rounded before it is added, so the total matches the sum
                ' of the displayed amounts. For example, 10.4 and 10.4 give 10 + 10 = 20, not the
                ' 21 you would get by rounding 20.8.
                lnTotalCalculatedInterest = lnTotalCalculatedInterest + Math.Round(lnInterest, 0)
                lnInterestRowNo = lnInterestRowNo + 1
            End If
        Next
        txtTotalCalculatedInterest.Text = Math.Round(lnTotalCalculatedInterest, 0)
        ' Overwrites any interest typed earlier. This box is what EPaymentchrome sends to the
        ' portal.
        txtInterest.Text = Math.Round(lnTotalCalculatedInterest, 0)

        ' The result grid is locked against editing. The user adjusts interest through txtInterest
        ' instead.
        sprInterest_Sheet1.OperationMode = FarPoint.Win.Spread.OperationMode.ReadOnly
RoundUp:
        Exit Sub
' Any runtime error shows the message, then jumps to RoundUp and leaves the sub.
ErrorHandler:
        Call MsgBox("frmForm141 - btnCalculateInterest_Click :" & vbCrLf & Err.Description)
        Resume RoundUp
    End Sub

    Private Sub grpCloseInterestCalculation_Click(sender As Object, e As EventArgs) Handles grpCloseInterestCalculation.Click
        grpInterest.Visible = False
    End Sub

    Private Sub btnExportInterest_Click(sender As Object, e As EventArgs) Handles btnExportInterest.Click
        ExportSpreadsheetToExcel(sprInterest)
    End Sub

    Private Sub btnPreviewPrintInterest_Click(sender As Object, e As EventArgs) Handles btnPreviewPrintInterest.Click
        Call PrintSpreadSheet(sprInterest, "26QB Interest Calculation", "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' Shows the interest panel on top of the form at a fixed position and size.
    ''' </summary>
    Private Sub btnInterestDetails_Click(sender As Object, e As EventArgs) Handles btnInterestDetails.Click
        grpInterest.Visible = True
        grpInterest.BringToFront()
        grpInterest.Left = 11
        grpInterest.Top = 6
        grpInterest.Width = 946
        grpInterest.Height = 448
    End Sub

    Private Sub btnImportTabDelimitedFile_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.Click
        On Error GoTo ErrHandler
        Dim lnSqlStr As String
        Dim lnFileName As String
        Dim fdlg As New OpenFileDialog()

        fdlg.Filter = "Form 26QB Details Tab Delimited Files (*.txt)| *.txt"
        fdlg.FilterIndex = 1

        If fdlg.ShowDialog() = DialogResult.Cancel Then
            Exit Sub
        End If
        lnFileName = fdlg.FileName
        Dim objReader As StreamReader = Nothing
        ' The file is opened before the user confirms, so the No branch has to close it.
        objReader = File.OpenText(fdlg.FileName)
        Dim SingleLine As String
        If MsgBox("This will clear the Payment Details Table of Form 26QB and Fill from the File you are importing." & vbCrLf & "Do you want to continue?", MsgBoxStyle.Information + MsgBoxStyle.YesNo, "GalreRen e-TDS") = MsgBoxResult.No Then
            objReader.Close()
            Exit Sub
        End If
        Dim lnTableName As String = "TDS_Form26QBDetails"
        Dim lnLineCount As Long = 1
        Dim Strarray(100) As String
        Dim rstData As DataTable = New DataTable
        Dim row As DataRow
        Do While objReader.EndOfStream <> True
            SingleLine = objReader.ReadLine
            If lnLineCount = 1 Then
                ' Existing rows for this assessee, FY and month are deleted as soon as the first
                ' line is read, before any data line is checked. A header-only file therefore
                ' leaves the period empty. Single quotes are doubled so the FY and month text stay
                ' inside their SQL literals.
                lnSqlStr = "Delete From TDS_Form26QBDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' "
                Call RunSql(lnSqlStr)
            End If
            ' Skips blank lines and the header line.
            If SingleLine <> "" And lnLineCount >= 2 Then
                ' The table is fetched once, at the first data line. This gives the column schema,
                ' and rows are added to it. lnSqlStr then holds this select, which is later passed
                ' to UpdateDataSet.
                If rstData.Columns.Count = 0 Then
                    lnSqlStr = "Select * From TDS_Form26QBDetails Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY ='" & Replace(lblFY.Text, "'", "''") & "' And ForMonth='" & Replace(cboMonth.Text, "'", "''") & "' "

                    rstData = GetTable(lnSqlStr)
                End If
                ' Expected column order is amount paid, date of payment, rate, tax deducted, date
                ' of deduction. Split returns a new array sized to the fields actually present.
                Strarray = Split(SingleLine, vbTab)
                Dim lnColumnCount As Integer = Strarray.Length
                ' A line is imported only when its first field starts with a positive number. Val
                ' reads "1500abc" as 1500, while "abc" gives 0 and the line is skipped.
                If Val(Strarray(0).ToString.Trim) > 0 Then
                    row = rstData.NewRow
                    ' Lets the window repaint while long files are read.
                    Application.DoEvents()
                    row.Item("AssesseeNo") = lnAssesseeNo.ToString
                    row.Item("FY") = lblFY.Text
                    row.Item("ForMonth") = cboMonth.Text
                    row.Item("AmtPaid") = Val(Strarray(0).ToString.Trim)
                    ' Missing trailing fields get defaults. For example, a line with three fields
                    ' stores tax deducted 0 and an empty date of deduction.
                    If lnColumnCount > 1 Then
                        row.Item("DateOfPayment") = Strarray(1).ToString.Trim
                    Else
                        row.Item("DateOfPayment") = ""
                    End If
                    If lnColumnCount > 2 Then
                        row.Item("Rate") = Val(Strarray(2).ToString.Trim)
                    Else
                        row.Item("Rate") = 0
                    End If
                    If lnColumnCount > 3 Then
                        row.Item("AmountOfTaxDeducted") = Val(Strarray(3).ToString.Trim)
                    Else
                        row.Item("AmountOfTaxDeducted") = 0
                    End If
                    If lnColumnCount > 4 Then
                        row.Item("DateOfDeduction") = Strarray(4).ToString.Trim
                    Else
                        row.Item("DateOfDeduction") = ""
                    End If
                    rstData.Rows.Add(row)
                End If
            End If
            lnLineCount = lnLineCount + 1
        Loop
        objReader.Close()
        ' Writes the new rows through the statement held in lnSqlStr, then reloads the payment
        ' grid from the database.
        Call UpdateDataSet(lnSqlStr, rstData)
        Call LoadForm26QBDetails()
        Call MsgBox("Data Imported from Imported File Successfully")

RoundUp:
        Exit Sub
ErrHandler:
        Call MsgBox("frmForm141 - btnImportTabDelimitedFile_Click" & vbCrLf & Err.Description, vbInformation)
        ' The reader may still be open when an error jumps here, so it is closed before leaving.
        If objReader IsNot Nothing Then objReader.Close()
        Resume RoundUp
    End Sub

    ''' <summary>
    ''' Opens a sample spreadsheet through explorer. Errors are ignored.
    ''' </summary>
    Private Sub LinkLabel1_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles LinkLabel1.LinkClicked
        On Error Resume Next
        Call Shell("explorer https://www.vendor.example/Temp/Form%2026QB%20Details.xlsx", AppWinStyle.MaximizedFocus)

    End Sub

    ''' <summary>
    ''' Copies the selected buyer's master record into the transferee fields. This happens only once
    ''' a month is also selected. List items are DataRowView objects, so the underlying row supplies
    ''' each column.
    ''' </summary>
    Private Sub cboBuyerList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboBuyerList.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If cboBuyerList.SelectedIndex >= 0 And cboMonth.SelectedIndex >= 0 Then
            Dim SelectedCustomer As Object = cboBuyerList.SelectedItem
            Dim row As DataRow = CType(SelectedCustomer, DataRowView).Row
            txtTransfereePAN.Text = row.Item("PAN").ToString
            txtTransfereeFullName.Text = row.Item("DeducteeName").ToString
            Dim lnTransfereeAddress As String
            ' Address1 and Address2 are joined with a comma. When Address1 is empty, Address2 is
            ' used alone with no comma.
            If row.Item("Address1").ToString <> "" Then
                lnTransfereeAddress = row.Item("Address1").ToString
                lnTransfereeAddress = lnTransfereeAddress & "," & row.Item("Address2").ToString
            Else
                lnTransfereeAddress = row.Item("Address2").ToString
            End If

            ' The address is split across three boxes: the first 25 characters, the next 25, and
            ' the rest with no limit. A 60-character address gives 25, 25 and 10. A 40-character
            ' address gives 25 and 15, and the road box is left empty.
            If lnTransfereeAddress.Length > 50 Then
                txtTransfereePremises.Text = lnTransfereeAddress.Substring(0, 25)
                txtTransfereeFlat.Text = lnTransfereeAddress.Substring(25, 25)
                txtTransfereeRoad.Text = lnTransfereeAddress.Substring(50)
            Else
                If lnTransfereeAddress.Length > 25 Then
                    txtTransfereePremises.Text = lnTransfereeAddress.Substring(0, 25)
                    txtTransfereeFlat.Text = lnTransfereeAddress.Substring(25)
                    txtTransfereeRoad.Text = ""
                Else
                    txtTransfereePremises.Text = lnTransfereeAddress
                    txtTransfereeFlat.Text = ""
                    txtTransfereeRoad.Text = ""
                End If
            End If
            txtTransfereeCity.Text = row.Item("Address3").ToString
            ' The state is chosen by its text. An empty state clears the selection instead of
            ' leaving the previous party's state.
            If row.Item("DeducteeState").ToString <> "" Then
                cboTransfereeState.Text = row.Item("DeducteeState").ToString
            Else
                cboTransfereeState.SelectedIndex = -1
            End If
            txtTransfereePIN.Text = row.Item("Pin").ToString
            txtTransfereeEmail.Text = row.Item("EmailID").ToString
            txtTransfereeMobileNo.Text = row.Item("ContactNo").ToString
        End If
RoundUp:
        Exit Sub
ErrorHandler:
        MsgBox("frmForm141 - cboBuyerList_SelectedIndexChanged" & vbCrLf & Err.Description, vbInformation)
        Resume RoundUp
    End Sub

    ''' <summary>
    ''' Same as the buyer handler, but fills the transferor fields from the seller list, with the
    ''' same joining and 25-character splitting.
    ''' </summary>
    Private Sub cboSellerList_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSellerList.SelectedIndexChanged
        On Error GoTo ErrorHandler
        If cboSellerList.SelectedIndex >= 0 And cboMonth.SelectedIndex >= 0 Then
            Dim SelectedCustomer As Object = cboSellerList.SelectedItem
            Dim row As DataRow = CType(SelectedCustomer, DataRowView).Row
            txtTransferorPAN.Text = row.Item("PAN").ToString
            txtTransferorFullName.Text = row.Item("DeducteeName").ToString
            Dim lnTransferorAddress As String
            If row.Item("Address1").ToString <> "" Then
                lnTransferorAddress = row.Item("Address1").ToString
                lnTransferorAddress = lnTransferorAddress & "," & row.Item("Address2").ToString
            Else
                lnTransferorAddress = row.Item("Address2").ToString
            End If

            If lnTransferorAddress.Length > 50 Then
                txtTransferorPremises.Text = lnTransferorAddress.Substring(0, 25)
                txtTransferorFlat.Text = lnTransferorAddress.Substring(25, 25)
                txtTransferorRoad.Text = lnTransferorAddress.Substring(50)
            Else
                If lnTransferorAddress.Length > 25 Then
                    txtTransferorPremises.Text = lnTransferorAddress.Substring(0, 25)
                    txtTransferorFlat.Text = lnTransferorAddress.Substring(25)
                    txtTransferorRoad.Text = ""
                Else
                    txtTransferorPremises.Text = lnTransferorAddress
                    txtTransferorFlat.Text = ""
                    txtTransferorRoad.Text = ""

                End If
            End If
            txtTransferorCity.Text = row.Item("Address3").ToString
            If row.Item("DeducteeState").ToString <> "" Then
                cboTransferorState.Text = row.Item("DeducteeState").ToString
            Else
                cboTransferorState.SelectedIndex = -1
            End If
            txtTransferorPIN.Text = row.Item("Pin").ToString
            txtTransferorEmail.Text = row.Item("EmailID").ToString
            txtTransferorMobileNo.Text = row.Item("ContactNo").ToString
        End If
RoundUp:
        Exit Sub
ErrorHandler:
        MsgBox("frmForm141 - cboSellerList_SelectedIndexChanged" & vbCrLf & Err.Description, vbInformation)
        Resume RoundUp
    End Sub

    ''' <summary>
    ''' Opens the deductee master with the 26QB option ticked, so new buyers can be added there.
    ''' </summary>
    Private Sub picBuyerMaster_Click(sender As Object, e As EventArgs) Handles picBuyerMaster.Click
        On Error GoTo ErrHandler

        frmDeducteeMaster.Show()
        frmDeducteeMaster.BringToFront()
        frmDeducteeMaster.rad26QB.Checked = True
RoundUp:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm141 : picBuyerMaster_Click " & vbCrLf & Err.Description, vbInformation)
        Resume RoundUp

    End Sub

    ''' <summary>
    ''' Opens the same master screen as the buyer icon, also with the 26QB option ticked.
    ''' </summary>
    Private Sub picSellerMaster_Click(sender As Object, e As EventArgs) Handles picSellerMaster.Click
        On Error GoTo ErrHandler

        frmDeducteeMaster.Show()
        frmDeducteeMaster.BringToFront()
        frmDeducteeMaster.rad26QB.Checked = True
RoundUp:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm141 : picSellerMaster_Click " & vbCrLf & Err.Description, vbInformation)
        Resume RoundUp
    End Sub
    ''' <summary>
    ''' Drives a browser through the online payment form, typing in values from this form's
    ''' controls, the first payment row and the computed totals. The driver is disposed in Finally
    ''' on every exit, including the early Exit Sub branches.
    ''' </summary>
    Public Sub EPaymentchrome()
        Dim driZen As DriverForAutomation
        ' When no browser name has been set, "Chrome" is used.
        If strWebbrowser = Nothing Then
            strWebbrowser = "Chrome"
        End If
        driZen = New DriverForAutomation(strWebbrowser)
        Try
        driZen.Navigate("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp")
        ' Polls until the expected page is loaded, pumping window messages between checks. An
        ' empty Url ends the routine, and the same pattern repeats at every wait below.
        Do While driZen.Url.Contains("https://onlineservices.tin.egov-nsdl.com/etaxnew/tdsnontds.jsp") = False
            If driZen.Url = "" Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        driZen.ClickByXpath("//*[@id='selectform']/div[3]/div[1]/section/div/div/a")
        Do While driZen.Url.Contains("https://onlineservices.tin.egov-nsdl.com/etaxnew/") = False
            If driZen.Url = "" Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' Picks the radio button that matches the selected major option. If neither option is
        ' checked, no radio is clicked.
        If optMajor1.Checked = True Then
            driZen.PerformRadioClickById("0020")
        ElseIf optMajor2.Checked = True Then
            driZen.PerformRadioClickById("0021")
        End If
        driZen.PerformRadioClickById("Indian")
        ' Each PAN goes into both its entry field and its confirmation field.
        driZen.PerformsendKeysById("PAN_purchaser", txtTransfereePAN.Text)
        driZen.PerformsendKeysById("ConfirmTransferee", txtTransfereePAN.Text)
        driZen.PerformsendKeysById("PAN_seller", txtTransferorPAN.Text)
        driZen.PerformsendKeysById("ConfirmTransferers", txtTransferorPAN.Text)

        ' Waits for the driver's page-source check to pass before the address section is filled.
        Do While driZen.PageSource_contains = False
            If driZen.Url = "" Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop
        ' The three address boxes filled by the buyer-list split go into separate portal inputs.
        driZen.PerformsendKeysById("Add_Line2", txtTransfereePremises.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_Line1_error']/div/input", txtTransfereeFlat.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_Line3_error']/div/input", txtTransfereeRoad.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_Line5_error']/div/input", txtTransfereeCity.Text)
        driZen.PerformDropdownselectByTextByXPath("//*[@id='div_add_state_error']/div/select", cboTransfereeState.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_pin_error']/div/input", txtTransfereePIN.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_email_error']/div/input", txtTransfereeEmail.Text)
        driZen.PerformXPathSendKey("//*[@id='div_add_mobile_error']/div/input", txtTransfereeMobileNo.Text)

        ' Both branches select by the combo's text. Only the first two entries are sent; any other
        ' index leaves the portal dropdown untouched.
        If cboTransferee.SelectedIndex = 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_add_Buyer_error']/div/div/select", cboTransferee.Text)
        ElseIf cboTransferee.SelectedIndex = 1 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_add_Buyer_error']/div/div/select", cboTransferee.Text)
        End If
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_Line2_error']/div/input", txtTransferorPremises.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_Line1_error']/div/input", txtTransferorFlat.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_Line3_error']/div/input", txtTransferorRoad.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_Line5_error']/div/input", txtTransferorCity.Text)
        driZen.PerformDropdownselectByTextByXPath("//*[@id='div_transferer_Add_State_error']/div/select", cboTransferorState.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_PIN_error']/div/input", txtTransferorPIN.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_EMAIL_error']/div/input", txtTransferorEmail.Text)
        driZen.PerformXPathSendKey("//*[@id='div_transferer_Add_MOBILE_error']/div/input", txtTransferorMobileNo.Text)


        If cboTransferor.SelectedIndex = 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_add_Seller_error']/div/div/select", cboTransferor.Text)
        ElseIf cboTransferor.SelectedIndex = 1 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_add_Seller_error']/div/div/select", cboTransferor.Text)
        End If
        ' Waits for the second page-source check to pass before the property section is filled.
        Do While driZen.PageSource_contains1 = False
            If driZen.Url = "" Then
                Exit Sub
            End If
            System.Windows.Forms.Application.DoEvents()
        Loop

        '////////PropertyDetails///////////////
        If cboPropertype.SelectedIndex = 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_propertyType_error']/div/select", cboPropertype.Text)
        ElseIf cboPropertype.SelectedIndex = 1 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_propertyType_error']/div/select", cboPropertype.Text)
        End If
        driZen.PerformXPathSendKey("//*[@id='div_p_Add_Line2']/div/input", txtPropertyPremises.Text)
        driZen.PerformXPathSendKey("//*[@id='p_Add_Line1']", txtPropertyFlat.Text)
        driZen.PerformXPathSendKey("//*[@id='div_p_Add_Line3_error']/div/input", txtPropertyRoad.Text)
        driZen.PerformXPathSendKey("//*[@id='div_p_Add_Line5_error']/div/input", txtPropertyCity.Text)
        driZen.PerformDropdownselectByTextByXPath("//*[@id='div_p_Add_State_error']/div/select", cboPropertyState.Text)
        driZen.PerformXPathSendKey("//*[@id='div_p_Add_PIN_error']/div/input", txtPropertyPIN.Text)
        ' The agreement date is entered as separate month, day and year dropdowns. The month goes
        ' first, with a 200 ms pause before the day. Val on the "dd" text drops the leading zero,
        ' so "05" is selected as 5.
        If IsDate(txtAgreementDate.Text) = True Then
            Dim lnDay As Int16
            lnDay = Format(CDate(txtAgreementDate.Text), "dd")
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_agreement_error']/div/div/select[2]", Format(CDate(txtAgreementDate.Text), "MMM"))
            Threading.Thread.Sleep(200)
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_agreement_error']/div/div/select[1]", Val(lnDay))
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_agreement_error']/div/div/select[3]", Format(CDate(txtAgreementDate.Text), "yyyy"))
        End If
        driZen.PerformXPathSendKey("//*[@id='div_totalPropertyValue_error']/div/div/input", txtTotalConsideration.Text)
        If cboPayementType.SelectedIndex = 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_paymentType_error']/div/div/select", cboPayementType.Text)
        ElseIf cboPayementType.SelectedIndex = 1 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_paymentType_error']/div/div/select", cboPayementType.Text)
        End If
        ' Only the first payment grid row supplies the payment date and deduction date. The same
        ' month, pause, day, year order is used as for the agreement date.
        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text) = True Then
            Dim lnPayDay As Int16
            lnPayDay = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "dd")
            driZen.PerformDropdownselectByTextById("pymntMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "MMM"))
            Threading.Thread.Sleep(200)
            driZen.PerformDropdownselectByTextById("pymntDay", Val(lnPayDay))
            driZen.PerformDropdownselectByTextById("pymntYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 1).Text), "yyyy"))
        End If

        If IsDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text) = True Then
            Dim lnDedDay As Int16
            lnDedDay = Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "dd")
            driZen.PerformDropdownselectByTextById("deductionMonth", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "MMM"))
            Threading.Thread.Sleep(200)
            driZen.PerformDropdownselectByTextById("deductionDay", Val(lnDedDay))
            driZen.PerformDropdownselectByTextById("deductionYear", Format(CDate(sprPaymentDetails_Sheet1.Cells(0, 4).Text), "yyyy"))
        End If

        ' Breaks the amount into Indian place groups for the portal dropdowns. For example,
        ' 12345678 gives 1 crore, 23 lakh, 45 thousand, then 6 hundreds, 7 tens and 8 ones. A
        ' non-numeric txtTotalAmtPaid raises a conversion error that leaves through Finally.
        Dim lnTotalAmountPaid As Double
        Dim lnEachAmount As Double
        lnTotalAmountPaid = txtTotalAmtPaid.Text
        lnEachAmount = Int(lnTotalAmountPaid / 10000000)
        ' The crore, lakh and thousand dropdowns are set only when non-zero. Hundreds, tens and
        ' ones are always set, even when zero.
        If lnEachAmount > 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_CRORES_error']/div/select", lnEachAmount)
        End If
        lnTotalAmountPaid = lnTotalAmountPaid - (lnEachAmount * 10000000)
        lnEachAmount = Int(lnTotalAmountPaid / 100000)
        If lnEachAmount > 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_LAKH_error']/div/select", lnEachAmount)
        End If
        lnTotalAmountPaid = lnTotalAmountPaid - (lnEachAmount * 100000)
        lnEachAmount = Int(lnTotalAmountPaid / 1000)
        If lnEachAmount > 0 Then
            driZen.PerformDropdownselectByTextByXPath("//*[@id='div_THOUSANDS_error']/div/select", lnEachAmount)
        End If
        lnTotalAmountPaid = lnTotalAmountPaid - (lnEachAmount * 1000)
        lnEachAmount = Int(lnTotalAmountPaid / 100)
        driZen.PerformDropdownselectByTextByXPath("//*[@id='div_HUNDREDS_error']/div/select", lnEachAmount)

        lnTotalAmountPaid = lnTotalAmountPaid - (lnEachAmount * 100)
        lnEachAmount = Int(lnTotalAmountPaid / 10)
        ' The tens dropdown is located by an absolute page path rather than by an id.
        driZen.PerformDropdownselectByTextByXPath("/html/body/div[2]/div[2]/div[2]/div[2]/div/section/div/form/div/div[2]/section[3]/div[20]/div/select", lnEachAmount)
        lnTotalAmountPaid = lnTotalAmountPaid - (lnEachAmount * 10)
        ' What remains after the tens are removed is the ones digit, and any fraction stays with
        ' it.
        driZen.PerformDropdownselectByTextByXPath("//*[@id='div_ONES_error']/div/select", lnTotalAmountPaid)
        ' The full amount is also typed as a single figure next to the digit dropdowns.
        driZen.PerformXPathSendKey("//*[@id='div_value_entered_user_error']/div/div/input", txtTotalAmtPaid.Text)
        driZen.PerformXPathSendKey("//*[@id='div_TDS_amt_error']/div/div/input", txtTDS.Text)
        ' Sends txtInterest, which the calculation fills and the user may have edited.
        driZen.PerformXPathSendKey("//*[@id='div_interest_error']/div/input", txtInterest.Text)
        driZen.PerformXPathSendKey("//*[@id='div_fee_error']/div/input", txtFee.Text)

        Finally
        ' Closes the browser driver on every exit path, including errors and the early exits.
        driZen.DisposeForDriver(strWebbrowser)
        End Try
    End Sub
End Class
