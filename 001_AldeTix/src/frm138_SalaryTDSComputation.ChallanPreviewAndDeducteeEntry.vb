' Previews a tax-payment challan as a Crystal report, deletes challans, prints or exports the
' grids, and runs an inline panel for adding a deductee. The preview loads Challan281.rpt into
' Report.ReportToView and calls Populate281, which fills the report's text fields from the active
' row of sprChallan_Sheet1 and from the deductor fields on the form. It then sets the margins and
' shows the report in frmPreview. Deleting a challan removes its row and resets the tag on every
' transaction of the tax year that points to it, then reloads both grids. The deductee panel is
' opened and cleared by picMaster_Click, moved through field by field with the Enter key, and
' saved by btnSaveDeductee_Click, which then reloads the deductee master.
Imports Microsoft.VisualBasic.Interaction
Imports System.Media.SystemSounds
Imports FarPoint.Win.Spread
Imports TPITTDSTools.Tools
Imports CrystalDecisions
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.OleDb
Imports System.Security
Imports System.Security.Cryptography.Xml
Imports System.IO.Directory
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Excel
Imports System.Net.Sockets
Imports System.Math
Imports System.Web
Imports FarPoint.Win.Spread.Model
Imports RestSharp
Imports System.ServiceModel
Imports System.ServiceModel.Description
Imports HtmlAgilityPack
Imports System.Runtime.Hosting
Imports System.Security.Policy
Imports System.Runtime.InteropServices.ComTypes
Imports System.Data.SqlClient
Imports OpenQA.Selenium
Imports Newtonsoft.Json
Imports System.IO.File
Imports Newtonsoft.Json.Linq
Imports FarPoint.Win

Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form

    Private Sub PreviewChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' With On Error Resume Next, a failure such as a missing .rpt file or a failed Load is
        ' skipped silently. The viewer may then still open with an empty or partly filled report.
        On Error Resume Next
        ' The report document from an earlier preview is closed and disposed before a new one
        ' replaces it, so each preview holds only one loaded report.
        If Not Report.ReportToView Is Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281" & ".rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' The text fields can only be set after Load, because the report's text objects exist only
        ' once the template is loaded.
        Call Populate281()
        Dim mPageMargins As CrystalDecisions.Shared.PageMargins
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim mLeft As Short, mTop As Short
        ' GetMargin reads the stored left and top margins for "Challan281" into mLeft and mTop.
        ' The factor 56.7 is twips per millimetre (1440 / 25.4), so a stored 10 becomes 567 twips
        ' in PageMargins.
        Report.GetMargin("Challan281", mLeft, mTop)
        mPageMargins.leftMargin = mLeft * 56.7
        mPageMargins.topMargin = mTop * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(mPageMargins)
        ' The viewer is given the shared ReportToView object itself, so it must stay open until
        ' the preview form is done with it.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
    End Sub
    Private Sub Populate281()
        ' On Error Resume Next means a text object missing from the template, or a cell that
        ' cannot be converted, skips only that statement. The remaining fields are still filled.
        On Error Resume Next
        SetCrText(ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        ' Column 18 of the active challan row decides the payer type. Text starting with "020"
        ' ticks the company box with a check mark (U+2713). Anything else, including an empty
        ' cell, ticks the non-company box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") Then
            SetCrText(ReportToView, "txtCompanies", ChrW(&H2713))
            SetCrText(ReportToView, "txtPayerOnAccount", "Company Deductees")
        Else
            SetCrText(ReportToView, "txtNonCompanies", ChrW(&H2713))
            SetCrText(ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If
        SetCrText(ReportToView, "txtQuarter", cboQuarter.Text)
        SetCrText(ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The assessment year is the last four characters of lblFY, a dash, and that number plus
        ' one. For example, a label ending in "2024" gives "2024-2025". If those characters are
        ' not numeric, the addition fails and this field is skipped.
        SetCrText(ReportToView, "txtAssYear", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(CDbl(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)))
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtName", txtDeductorName.Text)
        ' The address is built one part at a time. Flat, premise, road, area and city are joined
        ' with ", ", and the state is added with " - ". An empty part is skipped. Trace: flat "",
        ' premise "A", road "", area "B", city "C", state "S" gives "A, B, C - S". If only the
        ' state is filled, the result is just "S".
        Dim mWork As String = txtFlatNo.Text
        If mWork <> "" Then
            If txtPremise.Text <> "" Then mWork = mWork & ", " & txtPremise.Text
        Else
            mWork = txtPremise.Text
        End If
        If mWork <> "" Then
            If txtRoad.Text <> "" Then
                mWork = mWork & ", " & txtRoad.Text
            End If
        Else
            mWork = txtRoad.Text
        End If
        If mWork <> "" Then
            If txtArea.Text <> "" Then
                mWork = mWork & ", " & txtArea.Text
            End If
        Else
            mWork = txtArea.Text
        End If
        If mWork <> "" Then
            If txtCity.Text <> "" Then
                mWork = mWork & ", " & txtCity.Text
            End If
        Else
            mWork = txtCity.Text
        End If
        If mWork <> "" Then
            If cboState.Text <> "" Then
                mWork = mWork & " - " & cboState.Text
            End If
        Else
            mWork = cboState.Text
        End If
        SetCrText(ReportToView, "txtAddress1", mWork)

        SetCrText(ReportToView, "txtTelNo", txtPhone.Text)


        ' The code field is written only when column 3 holds text. Otherwise the report keeps
        ' whatever its template shows.
        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text) <> "" Then
            SetCrText(ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If

        SetCrText(ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        SetCrText(ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)
        ' A code in column 3 starting with "400" ticks the 400 box. Any other code, or an empty
        ' cell, ticks the 200 box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") Then
            SetCrText(ReportToView, "txttds400", ChrW(&H2713))
        Else
            SetCrText(ReportToView, "txttds200", ChrW(&H2713))
        End If
        ' Val turns an empty or non-numeric cell into 0, so each amount box shows "0" rather than
        ' staying blank. The columns are: 4 income tax, 5 surcharge, 6 education cess, 7 interest,
        ' 8 fees, 9 others, 10 total. Penalty is always written as empty.
        SetCrText(ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString)
        SetCrText(ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        SetCrText(ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        SetCrText(ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        SetCrText(ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)
        SetCrText(ReportToView, "txtPenalty", "")
        SetCrText(ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)
        SetCrText(ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        ' The total is split into place-value groups: crores (10,000,000), lakhs (100,000),
        ' thousands, hundreds, tens and units, each written in words. Trace for 12,345,678: crores
        ' 1, leaving 2,345,678. Lakhs 23, leaving 45,678. Thousands 45, leaving 678. Hundreds 6,
        ' tens 7, units 8. The whole block is skipped when the total is zero or negative.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            Dim mPart As String
            Dim mPositionSatrt As Integer
            Dim lngAmountToConvert As Long
            Dim lngNumber As Long
            ' Assigning the Double from Val to a Long rounds any fraction to a whole number before
            ' the split.
            lngAmountToConvert = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)
            lngNumber = Int(lngAmountToConvert / 10000000)
            ' When there are no crores, nothing is written to the crore boxes. The lakh, thousand,
            ' hundred, ten and unit boxes get "--" when their group is zero.
            If lngNumber > 0 Then
                mPart = AmtPartToWords(lngNumber)
                ' If the words for a group contain a space, the text before the first space goes
                ' into the first box and the rest into the second. A single word goes entirely
                ' into the first box.
                mPositionSatrt = InStr(1, mPart, " ", CompareMethod.Text)
                If mPositionSatrt <> 0 Then
                    SetCrText(ReportToView, "txtCrores1", Microsoft.VisualBasic.Left(mPart, mPositionSatrt - 1))
                    SetCrText(ReportToView, "txtCrores2", Mid$(mPart, mPositionSatrt + 1))
                Else
                    SetCrText(ReportToView, "txtCrores1", mPart)
                End If
            End If
            ' Subtracting the crore part leaves only the value below 10,000,000 for the lakh
            ' group. Each later group is reduced the same way.
            lngAmountToConvert = lngAmountToConvert - (lngNumber * 10000000)
            lngNumber = Int(lngAmountToConvert / 100000)
            If lngNumber > 0 Then
                mPart = AmtPartToWords(lngNumber)
                mPositionSatrt = InStr(1, mPart, " ", CompareMethod.Text)
                If mPositionSatrt <> 0 Then
                    SetCrText(ReportToView, "txtLacs1", Microsoft.VisualBasic.Left(mPart, mPositionSatrt - 1))
                    SetCrText(ReportToView, "txtLacs2", Mid$(mPart, mPositionSatrt + 1))
                Else
                    SetCrText(ReportToView, "txtLacs1", mPart)
                End If
            Else
                SetCrText(ReportToView, "txtLacs1", "--")
            End If
            lngAmountToConvert = lngAmountToConvert - (lngNumber * 100000)
            lngNumber = Int(lngAmountToConvert / 1000)
            If lngNumber > 0 Then
                mPart = AmtPartToWords(lngNumber)
                mPositionSatrt = InStr(1, mPart, " ", CompareMethod.Text)
                If mPositionSatrt <> 0 Then
                    SetCrText(ReportToView, "txtThousand1", Microsoft.VisualBasic.Left(mPart, mPositionSatrt - 1))
                    SetCrText(ReportToView, "txtThousand2", Mid$(mPart, mPositionSatrt + 1))
                Else
                    SetCrText(ReportToView, "txtThousand1", mPart)
                End If
            Else
                SetCrText(ReportToView, "txtThousand1", "--")
            End If
            lngAmountToConvert = lngAmountToConvert - (lngNumber * 1000)
            ' Hundreds, tens and units are single digits, so their words are written whole into
            ' one box with no splitting.
            lngNumber = Int(lngAmountToConvert / 100)
            If lngNumber > 0 Then
                SetCrText(ReportToView, "txthundred", AmtPartToWords(lngNumber))
            Else
                SetCrText(ReportToView, "txthundred", "--")
            End If
            lngAmountToConvert = lngAmountToConvert - (lngNumber * 100)
            ' The tens group is passed to AmtPartToWords as the digit itself. For 78, it receives
            ' 7, not 70.
            lngNumber = Int(lngAmountToConvert / 10)
            If lngNumber > 0 Then
                SetCrText(ReportToView, "txtTen", AmtPartToWords(lngNumber))
            Else
                SetCrText(ReportToView, "txtTen", "--")
            End If
            lngAmountToConvert = lngAmountToConvert - (lngNumber * 10)
            If lngAmountToConvert > 0 Then
                SetCrText(ReportToView, "txtUnit", AmtPartToWords(lngAmountToConvert))
            Else
                SetCrText(ReportToView, "txtUnit", "--")
            End If
        End If
        ' Columns 26, 27, 28 and 25 of the active row hold the cheque number, cheque date, bank
        ' drawn on and challan date. They are copied as displayed text.
        SetCrText(ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        SetCrText(ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text)
        SetCrText(ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        SetCrText(ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        Dim mWords As String
        mWords = ""
        ' The amount in words for the payer's part is built by AmtToWords from the column-10
        ' total, with " only" appended. It stays empty when the total is zero or negative.
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            mWords = AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) & " only"
        End If
        ' The payer section repeats the TAN, name, cheque, total, bank and assessment year shown
        ' in the main section, using the same cells and labels.
        SetCrText(ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        SetCrText(ReportToView, "txtPayerName", txtDeductorName.Text)
        SetCrText(ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        SetCrText(ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        SetCrText(ReportToView, "txtPayerInWords", mWords)
        SetCrText(ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        SetCrText(ReportToView, "txtPayerAY", Microsoft.VisualBasic.Right(lblFY.Text, 4) & "-" & Val(CDbl(Microsoft.VisualBasic.Right(lblFY.Text, 4) + 1)))
        If (sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text) <> "" Then
            SetCrText(ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If
    End Sub


    Private Sub DeleteChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        Dim lngChallanID As Long = 0
        Dim strSql As String = ""
        Dim strTableName As String = ""

        ' A quarter must be chosen before deleting, and index 0 counts as no selection. The
        ' warning explains why: one challan can be linked to transactions in several quarters.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", MsgBoxStyle.Information, ResolveResString(100))
            cboQuarter.Focus()
            Exit Sub
        End If
        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", MsgBoxStyle.YesNo + MsgBoxStyle.Question, ResolveResString(100)) = MsgBoxResult.Yes Then
            ' The challan ID comes from column 1 of the active row. An empty or zero cell gives 0,
            ' and the method then ends with no message and no database change.
            lngChallanID = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)
            If lngChallanID > 0 Then
                strTableName = "TDS_ComputationChallan"
                ' The numeric ID is concatenated straight into the delete statement against
                ' TDS_ComputationChallan.
                strSql = "Delete From " & strTableName & " Where ChallanID=" & lngChallanID
                Call DataGateway.CheckDatabaseConnection()
                Call Connect.RunSql(strSql)

                ' Each tax year has its own transaction table, named from strTaxYear. For
                ' databases other than MySQL, the name is wrapped in square brackets. For MySQL it
                ' is used bare.
                If Not blnIsMySql Then
                    strTableName = "[" & "TDSForm138_SalaryTDSTransaction_" & strTaxYear & "]"
                Else
                    strTableName = "TDSForm138_SalaryTDSTransaction_" & strTaxYear
                End If
                ' The update has no quarter filter, so every transaction in that year's table
                ' tagged with this challan gets its tag reset to 0. This matches the warning that
                ' the challan may be used in other quarters.
                strSql = "Update " & strTableName & " Set TagedChallanID =0 Where TagedChallanID=" & lngChallanID
                ' The connection is checked before each statement, because the delete and the
                ' update are sent as two separate calls.
                Call DataGateway.CheckDatabaseConnection()
                Call Connect.RunSql(strSql)
                MsgBox("Deletion Process Completed Successfully.", MsgBoxStyle.OkOnly, ResolveResString(100))
                ' Both grids are reloaded so the removed challan and the cleared transaction tags
                ' are shown at once.
                Call LoadChallanDetails()
                Call LoadAllTransaction(False)
            End If
        End If
        Exit Sub
    End Sub


    Private Sub PreviewPrintTableToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        ' The print title is built from the deductor label, financial year, quarter and return
        ' type.
        Call PrintSpreadSheet(sprChallan, "Challan Details - Deductor : " & lblDeductorName.Text & " - F.Y. " & lblFY.Text & " - Quarter : " & cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")
    End Sub
    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' This menu item exports the transaction grid. The similarly named
        ' ExportToExcelToolStripMenuItem1 exports the challan grid.
        Call ExportSpreadsheetToExcel(Me.sprTransDetails)
    End Sub


    Private Sub ExportToExcelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        Call ExportSpreadsheetToExcel(Me.sprChallan)
    End Sub

    Private Sub sprEntry_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEntry.CellClick
        ' Clicking only row 4, column 1 of sprEntry resizes that cell's combo drop-down list.
        If e.Column = 1 And e.Row = 4 Then
            SetExistingComboDropDownWidth(sprEntry, sprEntry.ActiveSheet, 4, 1)
        End If
    End Sub



    Private Sub btnSalaryAnnexure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.Click
        ' The salary annexure button reuses the F12 handler and passes on the same sender and
        ' arguments.
        Call btnF12_Click(sender, e)
    End Sub

    Private Sub btnSalaryAnnexure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.MouseHover
        ' Hovering shows the image from frmAssesseeIndex.btnImage.Image. Leaving the button
        ' restores that control's BackgroundImage.
        btnSalaryAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSalaryAnnexure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.MouseLeave
        btnSalaryAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(sender As Object, e As EventArgs)
        Call DownLoadCINFileIE()
    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets the user type over the old value. Every field in the panel
    ''' does the same.
    ''' </summary>
    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub
    ''' <summary>
    ''' Key code 13 is Enter. Enter moves focus in this order: name, PAN, address 1, address 2,
    ''' address 3, PIN, status, branch, residential status, sex, date of birth, designation, joining
    ''' date, leaving date, and finally the Save button.
    ''' </summary>
    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = 13 Then
            Call txtDeducteePAN.Focus()
        End If
    End Sub
    Private Sub txtName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtDeducteePAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.Enter
        txtDeducteePAN.SelectAll()
    End Sub
    Private Sub txtDeducteePAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePAN.KeyDown
        If e.KeyCode = 13 Then
            Call txtAddress1.Focus()
        End If
    End Sub
    Private Sub txtDeducteePAN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.TextChanged

    End Sub

    Private Sub txtDeducteePIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePIN.Enter
        txtDeducteePIN.SelectAll()
    End Sub
    Private Sub txtDeducteePIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePIN.KeyDown
        If e.KeyCode = 13 Then
            Call cboDeducteeStatus.Focus()
        End If
    End Sub

    Private Sub txtAddress1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub
    Private Sub txtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = 13 Then
            Call txtAddress2.Focus()
        End If
    End Sub
    Private Sub txtAddress1_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged

    End Sub

    Private Sub txtAddress2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.Enter
        txtAddress2.SelectAll()
    End Sub
    Private Sub txtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = 13 Then
            Call txtAddress3.Focus()
        End If
    End Sub

    Private Sub txtAddress3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress3.Enter
        txtAddress3.SelectAll()
    End Sub
    ''' <summary>
    ''' After the third address line, Enter jumps to the PIN field, which then continues to the
    ''' status combo.
    ''' </summary>
    Private Sub txtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = 13 Then
            Call txtDeducteePIN.Focus()
        End If
    End Sub
    Private Sub txtAddress3_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAddress3.TextChanged

    End Sub

    Private Sub txtDeducteePIN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeducteePIN.TextChanged

    End Sub
    Private Sub cboDeducteeStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDeducteeStatus.KeyDown
        If e.KeyCode = 13 Then
            Call txtDeducteeBranch.Focus()
        End If
    End Sub

    Private Sub cboDeducteeStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeducteeStatus.SelectedIndexChanged

    End Sub

    Private Sub txtDeducteeBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteeBranch.Enter
        txtDeducteeBranch.SelectAll()
    End Sub
    Private Sub txtDeducteeBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteeBranch.KeyDown
        If e.KeyCode = 13 Then
            Call cboResStatus.Focus()
        End If
    End Sub
    Private Sub txtDeducteeBranch_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDeducteeBranch.TextChanged

    End Sub
    Private Sub cboResStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = 13 Then
            Call cboSex.Focus()
        End If
    End Sub

    Private Sub cboResStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResStatus.SelectedIndexChanged

    End Sub

    Private Sub cboSex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSex.KeyDown
        If e.KeyCode = 13 Then
            Call mskDOB.Focus()
        End If
    End Sub
    Private Sub cboSex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSex.SelectedIndexChanged

    End Sub

    Private Sub mskDOB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDOB.Enter
        mskDOB.SelectAll()
    End Sub
    Private Sub mskDOB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskDOB.KeyDown
        If e.KeyCode = 13 Then
            Call txtDesignation.Focus()
        End If
    End Sub
    Private Sub mskDOB_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskDOB.MaskInputRejected

    End Sub

    Private Sub txtDesignation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub
    Private Sub txtDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesignation.KeyDown
        If e.KeyCode = 13 Then
            Call mskDOJ.Focus()
        End If
    End Sub
    Private Sub txtDesignation_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.TextChanged

    End Sub

    Private Sub mskDOJ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDOJ.Enter
        mskDOJ.SelectAll()
    End Sub
    Private Sub mskDOJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskDOJ.KeyDown
        If e.KeyCode = 13 Then
            Call mskLeavingDate.Focus()
        End If
    End Sub

    Private Sub mskLeavingDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskLeavingDate.Enter
        mskLeavingDate.SelectAll()
    End Sub
    Private Sub mskLeavingDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskLeavingDate.KeyDown
        ' The last field in the chain moves focus to Save rather than saving directly, so the user
        ' still confirms with a press of the button.
        If e.KeyCode = 13 Then
            Call btnSaveDeductee.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Cancel only hides the panel. The typed values stay until the next ClearDeducteeMaster call.
    ''' </summary>
    Private Sub btnCancelDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.Click
        grpAddDeductee.Visible = False
        Exit Sub
    End Sub
    ''' <summary>
    ''' Resetting the panel sets the branch to the current cboBranch text, the residential status to
    ''' its first item, and PAN verification to No. The three dates are set to the "__/__/____" mask
    ''' placeholder.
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
        cboSex.SelectedIndex = -1
        mskDOB.Text = "__/__/____"
        txtDesignation.Text = ""
        mskDOJ.Text = "__/__/____"
        mskLeavingDate.Text = "__/__/____"
    End Sub


    ''' <summary>
    ''' Saving adds a 24Q deductee for the current assessee by appending a row to a table filled
    ''' from the same query. UpdateDataSet then writes that row back.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
        Dim tblMaster As New DataTable
        Dim tblMasterRow As DataRow
        Dim strSql As String


        Call DataGateway.CheckDatabaseConnection()

        ' When CheckPan accepts the PAN, the query is limited to that PAN so an existing entry can
        ' be found. Otherwise it loads all 24Q rows for the assessee, and the table serves only as
        ' the shape for the new row, with no duplicate check.
        If CheckPan(txtDeducteePAN.Text) Then
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q' And PAN='" & txtDeducteePAN.Text & "'"
        Else
            strSql = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q'"
        End If
        tblMaster = Connect.GetTable(strSql)

        ' An accepted PAN that already exists for this assessee and form stops the save with a
        ' message. Nothing is added.
        If CheckPan(txtDeducteePAN.Text) Then
            If tblMaster.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN", MsgBoxStyle.OkOnly, ResolveResString(100))
                Exit Sub
            End If
        End If
        tblMasterRow = tblMaster.NewRow

        ' The assessee number is read from the label with Val, so a non-numeric label stores 0.
        tblMasterRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' The Yes/No radio buttons are stored as 1 or 0 in PANVerified.
        If radYes.Checked = True Then
            tblMasterRow("PANVerified") = 1
        Else
            tblMasterRow("PANVerified") = 0
        End If
        tblMasterRow("Branch") = txtDeducteeBranch.Text
        ' DeducteeID is stored as an empty string.
        tblMasterRow("DeducteeID") = ""
        tblMasterRow("DeducteeName") = txtName.Text
        tblMasterRow("PAN") = txtDeducteePAN.Text
        tblMasterRow("Status") = cboDeducteeStatus.Text
        tblMasterRow("Address1") = txtAddress1.Text
        tblMasterRow("Address2") = txtAddress2.Text
        tblMasterRow("Address3") = txtAddress3.Text
        tblMasterRow("Pin") = txtDeducteePIN.Text
        tblMasterRow("DOB") = mskDOB.Text
        tblMasterRow("Sex") = cboSex.Text
        tblMasterRow("Designation") = txtDesignation.Text
        tblMasterRow("JoiningDate") = mskDOJ.Text
        tblMasterRow("LeavingDate") = mskLeavingDate.Text
        tblMasterRow("ResStatus") = cboResStatus.Text
        tblMasterRow("FormNo") = "24Q"

        tblMaster.Rows.Add(tblMasterRow)
        ' The same query text is passed to UpdateDataSet along with the table that now holds the
        ' added row.
        Call Connect.UpdateDataSet(strSql, tblMaster)

        grpAddDeductee.Visible = False
        LoadDeducteeMaster()
        ' After the master reloads, the entry grid's active cell is moved to row 2, column 1.
        sprEntry_Sheet1.SetActiveCell(2, 1)
    End Sub

    ''' <summary>
    ''' The panel is placed at a fixed position and size, brought in front of other controls, and
    ''' cleared before use.
    ''' </summary>
    Private Sub picMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaster.Click
        grpAddDeductee.Visible = True
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48
        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 362
        grpAddDeductee.BringToFront()
        Call ClearDeducteeMaster()
    End Sub

    ''' <summary>
    ''' The menu command opens the same add-deductee panel as the picture button.
    ''' </summary>
    Private Sub AddNewEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewEmployeeToolStripMenuItem.Click
        Call picMaster_Click(sender, e)
    End Sub
End Class
