' Handles part of the salary TDS computation form. It previews a tax challan for the active row of
' the challan grid, deletes a challan and clears its tag from the year's transactions, prints or
' exports the grids, and runs the pop-up panel for adding a deductee. For a preview, the shared
' Report.ReportToView is rebuilt, the challan layout is loaded, and Populate281 fills its text
' objects from the active challan row and the deductor fields before the viewer form shows it.
' Adding a deductee starts at picMaster_Click, which shows and clears the panel. Enter moves focus
' through the fields up to the save button, and btnSaveDeductee_Click writes one row to
' TDS_DeducteeDetails and reloads the deductee master.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports ICSharpCode.SharpZipLib.Zip
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread.CellType.NumberCellType
Imports System.Web
Partial Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Any report still held in the shared Report.ReportToView is closed and disposed before a
    ''' fresh ReportDocument replaces it, so each preview starts from an empty layout.
    ''' </summary>
    Private Sub PreviewChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewChallanToolStripMenuItem.Click
        ' With Resume Next, a failure such as a missing report file or a failed field write is
        ' skipped, and the viewer still opens with whatever was filled.
        On Error Resume Next

        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument

        ' The layout file is looked up in a Reports folder under the executable's folder.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Challan281.rpt")

        ' Must run after Load, because it writes into the text objects of the document just
        ' loaded.
        Populate281()

        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim PageMargins As CrystalDecisions.Shared.PageMargins
        Dim LM As Short
        Dim TM As Short

        ' LM and TM start at zero and are handed to Report.GetMargin together with the layout name
        ' "Challan281".
        Report.GetMargin("Challan281", LM, TM)

        ' Each stored margin is scaled by 56.7 before it is applied; for example, a stored value
        ' of 10 becomes 567.
        PageMargins.leftMargin = LM * 56.7
        PageMargins.topMargin = TM * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(PageMargins)

        ' The viewer is pointed at the same shared document that was just filled and sized, then
        ' shown without blocking this form.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

    End Sub

    ''' <summary>
    ''' Fills the challan layout's text objects from the active row of sprChallan_Sheet1 and from
    ''' this form's deductor fields. The columns used are 3 (code), 4 to 9 (tax, surcharge, cess,
    ''' interest, fees, others), 10 (total), 18 (deductee type), 25 (challan date), 26 to 27 (cheque
    ''' number and date) and 28 (bank).
    ''' </summary>
    Private Sub Populate281()
        ' Each SetCrText call that fails is skipped, so one missing text object in the layout does
        ' not stop the remaining fields from being filled.
        On Error Resume Next
        Report.SetCrText(Report.ReportToView, "txtFileNo", frmAssesseeIndex.txtFileNo.Text)
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)

        ' A type text in column 18 starting with "020" puts the mark in the Companies box; any
        ' other value, including empty, marks Non-Companies. Only one of the two boxes is set.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 18).Text.ToString.StartsWith("020") = True Then
            Report.SetCrText(Report.ReportToView, "txtCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Company Deductees")

        Else
            Report.SetCrText(Report.ReportToView, "txtNonCompanies", "ü")
            Report.SetCrText(Report.ReportToView, "txtPayerOnAccount", "Non-Company Deductees")
        End If

        Report.SetCrText(Report.ReportToView, "txtQuarter", cboQuarter.Text)
        Report.SetCrText(Report.ReportToView, "txtTAN", frmAssesseeIndex.txtTAN.Text)
        ' The year is built from the last four characters of lblFY followed by that number plus
        ' one, so a label ending in YYYY gives "YYYY-(YYYY+1)".
        Report.SetCrText(Report.ReportToView, "txtAssYear", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))
        Report.SetCrText(Report.ReportToView, "txtPAN", txtPAN.Text)
        Report.SetCrText(Report.ReportToView, "txtName", txtDeductorName.Text)

        Dim Address As String
        ' When a flat number is present, a non-empty premise is appended after ", ".
        Address = txtFlatNo.Text
        ' Each part after the first is joined with ", " only when something is already collected;
        ' otherwise that part starts the address. The state is joined with " - ". Flat "A", no
        ' premise or road, area "B", city "C" and state "D" gives "A, B, C - D".
        If Address <> "" Then
            If txtPremise.Text <> "" Then
                Address = Address + ", " + txtPremise.Text
            End If
        Else
            Address = txtPremise.Text
        End If
        If Address <> "" Then
            If txtRoad.Text <> "" Then
                Address = Address + ", " + txtRoad.Text
            End If
        Else
            Address = txtRoad.Text
        End If
        If Address <> "" Then
            If txtArea.Text <> "" Then
                Address = Address + ", " + txtArea.Text
            End If
        Else
            Address = txtArea.Text
        End If
        If Address <> "" Then
            If txtCity.Text <> "" Then
                Address = Address + ", " + txtCity.Text
            End If
        Else
            Address = txtCity.Text
        End If
        If Address <> "" Then
            If cboState.Text <> "" Then
                Address = Address + " - " + cboState.Text
            End If
        Else
            Address = cboState.Text
        End If
        Report.SetCrText(Report.ReportToView, "txtAddress1", Address)

        Report.SetCrText(Report.ReportToView, "txtTelNo", txtPhone.Text)

        ' The code is written only when present, so an empty cell leaves the layout's own text in
        ' place.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If

        Report.SetCrText(Report.ReportToView, "txtTANBarCode", frmAssesseeIndex.txtTAN.Text)
        '2. Challan/ Transfer Voucher
        Report.SetCrText(Report.ReportToView, "txtBCTAN", frmAssesseeIndex.txtTAN.Text)

        ' A code starting with "400" ticks the 400 box; every other code, including an empty one,
        ' ticks the 200 box.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text.StartsWith("400") = True Then
            Report.SetCrText(Report.ReportToView, "txttds400", "ü")
        Else
            Report.SetCrText(Report.ReportToView, "txttds200", "ü")
        End If

        ' Val turns an empty or non-numeric cell into 0, so these amount fields show "0" rather
        ' than blank.
        Report.SetCrText(Report.ReportToView, "txtIncomeTax", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 4).Value).ToString) 'Tax

        Report.SetCrText(Report.ReportToView, "txtFees", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 8).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtSC", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 5).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtEduCess", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 6).Value).ToString)
        Report.SetCrText(Report.ReportToView, "txtInterest", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 7).Value).ToString)

        ' Penalty is always written blank; no grid column feeds it.
        Report.SetCrText(Report.ReportToView, "txtPenalty", "")
        Report.SetCrText(Report.ReportToView, "txtOthers", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 9).Value).ToString)

        Report.SetCrText(Report.ReportToView, "txtTotal", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)

        ' The following block spells the total in Indian place groups: crores, lakhs, thousands,
        ' hundreds, tens and units. Each group's count is turned into words by
        ' GalreRen_TDS.AmtPartToWords.
        Dim mAmt As String
        Dim mIndex As Integer
        Dim mAmtPart As Long
        Dim mAmountTemp As Long
        ' The whole block runs only for a positive total. At zero or below, none of the group
        ' fields is written, not even "--".
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            ' Assigning to a Long rounds away any fraction. Trace for 12,345,678: crores 1, then
            ' lakhs 23, thousands 45, hundreds 6, tens 7, units 8.
            mAmountTemp = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)

            ' Int floors the quotient, and each later step subtracts the group just taken. The
            ' remaining group counts therefore stay at 99 or below, which fits CByte's range of 0
            ' to 255.
            mAmtPart = Int(mAmountTemp / 10000000)
            ' Unlike the lower groups, a zero crore count leaves the crore fields untouched
            ' instead of writing "--".
            If mAmtPart > 0 Then
                mAmt = GalreRen_TDS.AmtPartToWords(CByte(mAmtPart))
                ' InStr returns the 1-based position of the first space, or 0 when there is none.
                ' A non-zero result counts as True in the If below.
                mIndex = InStr(1, mAmt, " ", CompareMethod.Text)
                If mIndex Then
                    ' Words with a space are split across two fields: the text before the first
                    ' space goes to the first field and the rest to the second. A single word goes
                    ' only to the first field.
                    Report.SetCrText(Report.ReportToView, "txtCrores1", Strings.Left(mAmt, mIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtCrores2", Mid(mAmt, mIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtCrores1", mAmt)
                End If
            End If

            ' Removes the crores already spelled, leaving the amount below one crore for the lakh
            ' step.
            mAmountTemp = mAmountTemp - (mAmtPart * 10000000)
            mAmtPart = Int(mAmountTemp / 100000)
            If mAmtPart > 0 Then
                mAmt = GalreRen_TDS.AmtPartToWords(CByte(mAmtPart))
                mIndex = InStr(1, mAmt, " ", CompareMethod.Text)
                If mIndex Then
                    Report.SetCrText(Report.ReportToView, "txtLacs1", Strings.Left(mAmt, mIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtLacs2", Mid(mAmt, mIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtLacs1", mAmt)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtLacs1", "--")
            End If

            mAmountTemp = mAmountTemp - (mAmtPart * 100000)
            mAmtPart = Int(mAmountTemp / 1000)
            If mAmtPart > 0 Then
                mAmt = GalreRen_TDS.AmtPartToWords(CByte(mAmtPart))
                mIndex = InStr(1, mAmt, " ", CompareMethod.Text)
                If mIndex Then
                    Report.SetCrText(Report.ReportToView, "txtThousand1", Strings.Left(mAmt, mIndex - 1))
                    Report.SetCrText(Report.ReportToView, "txtThousand2", Mid(mAmt, mIndex + 1))
                Else
                    Report.SetCrText(Report.ReportToView, "txtThousand1", mAmt)
                End If
            Else
                Report.SetCrText(Report.ReportToView, "txtThousand1", "--")
            End If

            mAmountTemp = mAmountTemp - (mAmtPart * 1000)
            mAmtPart = Int(mAmountTemp / 100)
            If mAmtPart > 0 Then
                ' Hundreds, tens and units each go to a single field without splitting.
                Report.SetCrText(Report.ReportToView, "txthundred", GalreRen_TDS.AmtPartToWords(CByte(mAmtPart)))
            Else
                Report.SetCrText(Report.ReportToView, "txthundred", "--")
            End If

            mAmountTemp = mAmountTemp - (mAmtPart * 100)
            mAmtPart = Int(mAmountTemp / 10)
            If mAmtPart > 0 Then
                Report.SetCrText(Report.ReportToView, "txtTen", GalreRen_TDS.AmtPartToWords(CByte(mAmtPart)))
            Else
                Report.SetCrText(Report.ReportToView, "txtTen", "--")
            End If

            mAmountTemp = mAmountTemp - (mAmtPart * 10)
            ' Whatever remains after removing the tens is the units digit, so it is spelled
            ' directly without another division.
            If mAmountTemp > 0 Then
                Report.SetCrText(Report.ReportToView, "txtUnit", GalreRen_TDS.AmtPartToWords(CByte(mAmountTemp)))
            Else
                Report.SetCrText(Report.ReportToView, "txtUnit", "--")
            End If
        End If
        ' Column 26 also feeds the payer cheque number below, and column 28 also feeds the payer
        ' bank name.
        Report.SetCrText(Report.ReportToView, "txtChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text) 'ChequeDD
        Report.SetCrText(Report.ReportToView, "txtChqDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 27).Text) 'ChequeDate
        Report.SetCrText(Report.ReportToView, "txtDrawnOn", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text) 'BankBSR Code
        Report.SetCrText(Report.ReportToView, "txtChallanDate", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 25).Text)

        '3. Payer Details
        Dim mAmtWord As String
        ' The words stay empty unless the total is positive; otherwise the full amount is spelled
        ' and " only" is appended.
        mAmtWord = ""
        If Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value) > 0 Then
            mAmtWord = GalreRen_TDS.AmtToWords(Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value)) + " only"
        End If

        'txtPayerTAN
        Report.SetCrText(Report.ReportToView, "txtPayerTAN", frmAssesseeIndex.txtTAN.Text)
        'txtPayerName
        Report.SetCrText(Report.ReportToView, "txtPayerName", txtDeductorName.Text)
        'txtPayerChequeNo
        Report.SetCrText(Report.ReportToView, "txtPayerChequeNo", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 26).Text)
        'txtPayerRs
        Report.SetCrText(Report.ReportToView, "txtPayerRs", Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 10).Value).ToString)
        'txtPayerInWords
        Report.SetCrText(Report.ReportToView, "txtPayerInWords", mAmtWord)
        'txtPayerBankName
        Report.SetCrText(Report.ReportToView, "txtPayerBankName", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 28).Text)
        'txtPayerAY
        Report.SetCrText(Report.ReportToView, "txtPayerAY", Strings.Right(lblFY.Text, 4) & "-" & Val(Strings.Right(lblFY.Text, 4) + 1))

        ' As with txtCode, the payer code is written only when the grid cell is non-empty.
        If sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text <> "" Then
            Report.SetCrText(Report.ReportToView, "txtPayerCode", sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 3).Text)
        End If

    End Sub
    ''' <summary>
    ''' Deletes the challan on the active grid row, then resets every transaction in this financial
    ''' year's table that was tagged with it back to an ID of 0. The two statements run separately,
    ''' so an error in the update leaves the challan deleted and the tags unchanged.
    ''' </summary>
    Private Sub DeleteChallanToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteChallanToolStripMenuItem.Click
        On Error GoTo Err_Handler

        ' Or evaluates both tests. Selected index 0 counts as no quarter chosen, the same as an
        ' empty text.
        If cboQuarter.Text = "" Or cboQuarter.SelectedIndex = 0 Then
            MsgBox("Please select the Quarter before deleting any challan because one challan can be used in more than one quarter ", _
                         MsgBoxStyle.Information)
            cboQuarter.Focus()
            Exit Sub
        End If

        If MsgBox("This will delete Challan and also Taged Challan ID for the Related Transaction to this Challan will be clear (Challan may be used in this Quarter or in other quarter. Do you want to continue?", _
                      MsgBoxStyle.YesNo + MsgBoxStyle.Question) = MsgBoxResult.Yes Then
            Dim mChallanId As Long = 0
            ' The challan ID is read from column 1. A blank row gives 0, so nothing is deleted or
            ' updated.
            mChallanId = Val(sprChallan_Sheet1.Cells(sprChallan_Sheet1.ActiveRowIndex, 1).Value)

            If mChallanId > 0 Then
                Dim mSQLString As String = ""
                Dim mTableName As String = "TDS_ComputationChallan"
                ' The ID is numeric, so it is concatenated into the statement without quotes.
                mSQLString = "Delete From " & mTableName & " Where ChallanID=" & mChallanId

                DataGateway.CheckDatabaseConnection()

                Connect.RunSql(mSQLString)

                'Now clear setting for the transactions taged with this challan

                If blnIsMySql = False Then
                    ' Outside MySQL, the year label is kept as written and the whole name is
                    ' enclosed in square brackets.
                    mTableName = "[" & "TDS_SalaryTDSTransaction" & "_" & Me.lblFY.Text & "]"
                Else
                    ' For MySQL, hyphens in the year label are replaced with underscores, because
                    ' the name is used unquoted.
                    mTableName = "TDS_SalaryTDSTransaction" & "_" & Me.lblFY.Text.Replace("-", "_")
                End If

                mSQLString = "Update " & mTableName & " Set TagedChallanID =0 Where TagedChallanID=" & mChallanId

                ' The connection is checked again before the second statement, just as before the
                ' first.
                DataGateway.CheckDatabaseConnection()

                Connect.RunSql(mSQLString)

                MsgBox("Deletion Process Completed Successfully.", _
                      MsgBoxStyle.OkOnly)
                ' The challan grid is reloaded first and then the transactions, so both reflect
                ' the deleted challan and the cleared tags.
                LoadChallanDetails()

                LoadAllTransaction(False)

            End If
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        ' Errors from either statement land here, are reported together with the handler's name,
        ' and end the procedure.
        MsgBox("Error at frmSalaryTDSComputation : DeleteChallanToolStripMenuItem_Click " & vbCrLf & Err.Description, _
                       MsgBoxStyle.Information)
        Resume Exit_Handler

    End Sub

    Private Sub PreviewPrintTableToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintTableToolStripMenuItem1.Click
        ' Prints the challan grid under a title built from the deductor, financial year, quarter
        ' and return type shown on the form.
        PrintSpreadSheet(Me.sprChallan, "Challan Details - Deductor : " & Me.lblDeductorName.Text & " - F.Y. " & Me.lblFY.Text & _
                                                        " - Quarter : " & Me.cboQuarter.Text & " - " & cboReturnType.Text, "GalreRen e-TDS")
    End Sub

    Private Sub ExportToExcelToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem.Click
        ' Exports the transaction grid; the similarly named handler below exports the challan grid
        ' instead.
        ExportSpreadsheetToExcel(Me.sprTransDetails)
    End Sub

    Private Sub ExportToExcelToolStripMenuItem1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ExportToExcelToolStripMenuItem1.Click
        ExportSpreadsheetToExcel(Me.sprChallan)
    End Sub

    Private Sub sprEntry_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEntry.CellClick

    End Sub

    Private Sub btnSalaryAnnexure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.Click
        ' Runs the same code as the F12 button by calling its handler directly.
        btnF12_Click(sender, e)
    End Sub

    Private Sub btnSalaryAnnexure_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.MouseHover
        ' While hovered, the button borrows the Image of frmAssesseeIndex.btnImage; on leave it
        ' takes that control's BackgroundImage instead.
        Me.btnSalaryAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSalaryAnnexure_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSalaryAnnexure.MouseLeave
        Me.btnSalaryAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub DownloadChallanFileExternallyWithIEToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DownloadChallanFileExternallyWithIEToolStripMenuItem.Click
        ' Hands the challan-file download to DownLoadCINFileIE.
        DownLoadCINFileIE()

    End Sub

    ''' <summary>
    ''' Selecting all text on entry lets typing replace the old value. The same pattern is used for
    ''' the other text and masked fields of the deductee panel.
    ''' </summary>
    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()

    End Sub

    Private Sub txtName_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtName.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteePAN.Focus()

        End If

    End Sub

    Private Sub txtName_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.TextChanged

    End Sub

    Private Sub txtDeducteePAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.Enter
        txtDeducteePAN.SelectAll()

    End Sub

    Private Sub txtDeducteePAN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePAN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' After the PAN, focus goes to the address lines rather than to the PIN; the PIN
            ' follows the third address line.
            txtAddress1.Focus()

        End If

    End Sub

    Private Sub txtDeducteePAN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePAN.TextChanged

    End Sub

    Private Sub txtDeducteePIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePIN.Enter
        txtDeducteePIN.SelectAll()

    End Sub
    Private Sub txtDeducteePIN_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteePIN.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The combo boxes in this chain have no Enter handler that selects their text; they
            ' only pass focus on.
            cboDeducteeStatus.Focus()

        End If

    End Sub

    Private Sub txtAddress1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()

    End Sub

    Private Sub txtAddress1_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress1.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAddress2.Focus()

        End If

    End Sub

    Private Sub txtAddress1_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress1.TextChanged

    End Sub

    Private Sub txtAddress2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress2.Enter
        txtAddress2.SelectAll()

    End Sub

    Private Sub txtAddress2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress2.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtAddress3.Focus()

        End If


    End Sub
    Private Sub txtAddress3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress3.Enter
        txtAddress3.SelectAll()

    End Sub

    Private Sub txtAddress3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtAddress3.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteePIN.Focus()

        End If
    End Sub

    Private Sub txtAddress3_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress3.TextChanged

    End Sub

    Private Sub txtDeducteePIN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteePIN.TextChanged

    End Sub

    Private Sub cboDeducteeStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboDeducteeStatus.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDeducteeBranch.Focus()

        End If


    End Sub

    Private Sub cboDeducteeStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboDeducteeStatus.SelectedIndexChanged

    End Sub


    Private Sub txtDeducteeBranch_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteeBranch.Enter
        txtDeducteeBranch.SelectAll()

    End Sub

    Private Sub txtDeducteeBranch_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDeducteeBranch.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboResStatus.Focus()

        End If

    End Sub
    Private Sub txtDeducteeBranch_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeducteeBranch.TextChanged

    End Sub


    Private Sub cboResStatus_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboResStatus.KeyDown
        If e.KeyCode = Keys.Enter Then
            cboSex.Focus()

        End If


    End Sub

    Private Sub cboResStatus_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboResStatus.SelectedIndexChanged

    End Sub


    Private Sub cboSex_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cboSex.KeyDown
        If e.KeyCode = Keys.Enter Then
            mskDOB.Focus()

        End If


    End Sub
    Private Sub cboSex_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboSex.SelectedIndexChanged
    End Sub

    Private Sub mskDOB_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDOB.Enter
        mskDOB.SelectAll()

    End Sub
    Private Sub mskDOB_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskDOB.KeyDown
        If e.KeyCode = Keys.Enter Then
            txtDesignation.Focus()

        End If

    End Sub

    Private Sub mskDOB_MaskInputRejected(ByVal sender As Object, ByVal e As System.Windows.Forms.MaskInputRejectedEventArgs) Handles mskDOB.MaskInputRejected

    End Sub

    Private Sub txtDesignation_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()

    End Sub

    Private Sub txtDesignation_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtDesignation.KeyDown
        If e.KeyCode = Keys.Enter Then
            mskDOJ.Focus()

        End If

    End Sub
    Private Sub txtDesignation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.TextChanged

    End Sub

    Private Sub mskDOJ_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDOJ.Enter
        mskDOJ.SelectAll()

    End Sub

    Private Sub mskDOJ_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskDOJ.KeyDown
        If e.KeyCode = Keys.Enter Then
            mskLeavingDate.Focus()

        End If
    End Sub

    Private Sub mskLeavingDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskLeavingDate.Enter
        mskLeavingDate.SelectAll()


    End Sub

    Private Sub mskLeavingDate_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles mskLeavingDate.KeyDown
        If e.KeyCode = Keys.Enter Then
            ' The last field hands focus to the save button rather than to another input.
            Me.btnSaveDeductee.Focus()

        End If

    End Sub

    Private Sub btnCancelDeductee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelDeductee.Click
        ' Only hides the panel; the typed values stay until ClearDeducteeMaster runs on the next
        ' opening.
        grpAddDeductee.Visible = False

    End Sub

    ''' <summary>
    ''' Resets the panel for a new entry. The branch defaults to the form's current branch,
    ''' residential status to its first item, and PAN verification to No. The date masks are reset
    ''' to their empty placeholder pattern.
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
        Me.mskDOB.Text = "__/__/____"
        txtDesignation.Text = ""
        Me.mskDOJ.Text = "__/__/____"
        Me.mskLeavingDate.Text = "__/__/____"
    End Sub

    ''' <summary>
    ''' Adds one 24Q deductee for the current assessee to TDS_DeducteeDetails, then hides the panel
    ''' and reloads the deductee master.
    ''' </summary>
    Private Sub btnSaveDeductee_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveDeductee.Click
        On Error GoTo Err_Handler

        Dim dt As New DataTable
        Dim mRow As DataRow
        Dim mSQLString As String

        DataGateway.CheckDatabaseConnection()
        ' For a PAN that passes CheckPan, the query looks only for rows with that PAN so a
        ' duplicate can be detected. Otherwise it selects all of the assessee's 24Q deductees and
        ' no duplicate check follows. Single quotes in the PAN are doubled before it is placed in
        ' the query.
        If CheckPan(txtDeducteePAN.Text) = True Then
            mSQLString = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q' And PAN='" & Replace(Me.txtDeducteePAN.Text, "'", "''") & "'"
        Else
            mSQLString = "Select * From TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q'"

        End If

        ' The table returned here supplies both the duplicate test and the column layout for the
        ' new row.
        dt = Connect.GetTable(mSQLString)

        If CheckPan(txtDeducteePAN.Text) = True Then
            ' Any existing row with the same valid PAN stops the save and leaves the panel open
            ' for correction.
            If dt.Rows.Count > 0 Then
                MsgBox("Already Entry for this PAN is Present in Nonsalary Master. Please check PAN", MsgBoxStyle.OkOnly)
                Exit Sub
            End If

        End If

        ' NewRow takes its columns from the selected table, so each column named below must exist
        ' in TDS_DeducteeDetails.
        mRow = dt.NewRow()
        mRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        If Me.radYes.Checked = True Then
            mRow.Item("PANVerified") = 1
        Else
            mRow.Item("PANVerified") = 0
        End If
        mRow.Item("Branch") = Me.txtDeducteeBranch.Text
        ' The deductee ID is stored as an empty string.
        mRow.Item("DeducteeID") = ""
        mRow.Item("DeducteeName") = txtName.Text
        mRow.Item("PAN") = Me.txtDeducteePAN.Text
        mRow.Item("Status") = Me.cboDeducteeStatus.Text
        mRow.Item("Address1") = Me.txtAddress1.Text
        mRow.Item("Address2") = Me.txtAddress2.Text
        mRow.Item("Address3") = Me.txtAddress3.Text
        mRow.Item("Pin") = Me.txtDeducteePIN.Text
        ' The masked texts are stored as typed, so a date left unfilled is saved as the
        ' placeholder pattern.
        mRow.Item("DOB") = Me.mskDOB.Text
        mRow.Item("Sex") = cboSex.Text
        mRow.Item("Designation") = Me.txtDesignation.Text
        mRow.Item("JoiningDate") = Me.mskDOJ.Text
        mRow.Item("LeavingDate") = Me.mskLeavingDate.Text
        mRow.Item("ResStatus") = Me.cboResStatus.Text
        mRow.Item("FormNo") = "24Q"
        dt.Rows.Add(mRow)
        ' The same select text that filled dt is passed back with the table, so
        ' Connect.UpdateDataSet can write the added row.
        Connect.UpdateDataSet(mSQLString, dt)
        grpAddDeductee.Visible = False
        LoadDeducteeMaster()
        ' After the reload, the entry grid's active cell is set to row 2, column 1.
        sprEntry_Sheet1.SetActiveCell(2, 1)

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : btnSaveDeductee_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler

    End Sub


    Private Sub picMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picMaster.Click
        On Error GoTo Err_Handler
        ' The panel is shown at a fixed position and size and brought to the front so it covers
        ' the grids, then cleared for a new entry.
        grpAddDeductee.Visible = True
        grpAddDeductee.Left = 108
        grpAddDeductee.Top = 48
        grpAddDeductee.Width = 581
        grpAddDeductee.Height = 362
        grpAddDeductee.BringToFront()

        ClearDeducteeMaster()

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmSalaryTDSComputation : picMaster_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler

    End Sub

    Private Sub AddNewEmployeeToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles AddNewEmployeeToolStripMenuItem.Click
        ' The menu item opens the same panel by calling the picture's click handler directly.
        picMaster_Click(sender, e)

    End Sub

End Class
