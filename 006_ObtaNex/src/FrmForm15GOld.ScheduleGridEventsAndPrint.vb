' Event handlers for a Form 15G declaration screen. They fill the declarant and deductor fields
' from the client form frmAssesseeIndex, delete a saved declaration with its schedule rows, and
' print the declaration through a Crystal Reports document. They also keep each schedule grid's
' total box in step with edits and print any one schedule grid. lblID holds the key of the loaded
' declaration, and frmAssesseeIndex supplies the client details and the button images. Typing in
' the margin boxes only raises blnMarginChange; the margins are saved to storage the next time
' Print is pressed.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Unchecked copies the declarant's details from the client record and blanks the deductor
    ''' fields. Checked fills only the deductor fields and leaves the declarant fields as they are.
    ''' </summary>
    Private Sub chkCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorporate.CheckedChanged
        ' In both branches the two declaration dates are reset to today in dd/MM/yyyy form. Going
        ' from checked back to unchecked rewrites the declarant fields from the client record, so
        ' any manual edits to them are lost.
        If chkCorporate.Checked = False Then
            txtFlat.Text = frmAssesseeIndex.txtFlat.Text
            txtPremises.Text = frmAssesseeIndex.txtPremises.Text
            txtArea.Text = frmAssesseeIndex.txtArea.Text
            txtRoad.Text = frmAssesseeIndex.txtRoad.Text
            txtNameOfBusiness.Text = frmAssesseeIndex.txtOfficeName.Text
            txtWard.Text = frmAssesseeIndex.cboWard.Text
            txtLastAssessement.Text = lblFY.Text
            ' The declarant name is trimmed here, but PopulateDeductorInfo copies strAssesseeName
            ' without trimming.
            txtName.Text = Trim(strAssesseeName)
            txtresi.Text = frmAssesseeIndex.cboResStatus.Text
            cmbStatus.Text = frmAssesseeIndex.cboStatus.Text

            cmbState.Text = frmAssesseeIndex.cboState.Text
            txtCity.Text = frmAssesseeIndex.txtCity.Text
            txtPIN.Text = frmAssesseeIndex.mskPIN.Text
            txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
            txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
            txtTelephone.Text = frmAssesseeIndex.txtPhone1.Text
            txtMobile.Text = frmAssesseeIndex.txtMobile1.Text

            txtNameOfPerson.Text = ""
            txtPanOfPerson.Text = ""
            txtTANOfPerson.Text = ""
            txtAddress.Text = ""
            txtEmail2.Text = ""
            txtSTD2.Text = ""
            txtTelephone2.Text = ""
            ' An index of -1 clears the combo's selection instead of choosing an item.
            cmbStatus2.SelectedIndex = -1
            txtmobile2.Text = ""

            txtDateofdeclaration.Text = Date.Today.ToString("dd/MM/yyyy")
            txtDate2.Text = Date.Today.ToString("dd/MM/yyyy")
            ' The place of declaration is left blank here, while the checked branch fills it with
            ' the client's city.
            txtplace2.Text = ""

        Else
            ' The declarant fields keep whatever they held before the box was checked, whether
            ' copied earlier or typed by hand.
            PopulateDeductorInfo()
        End If

    End Sub

    ''' <summary>
    ''' Fills the deductor block from the same client record that the unchecked branch uses for the
    ''' declarant, so one client ends up on both sides of the form.
    ''' </summary>
    Private Sub PopulateDeductorInfo()
        ' If every address part is empty, the result is an empty string. If only State is set, no
        ' ", " is added, so the result keeps its leading space as " (S )".
        Dim strAddress As String = ""
        txtNameOfPerson.Text = strAssesseeName
        txtPanOfPerson.Text = frmAssesseeIndex.txtPAN.Text
        txtTANOfPerson.Text = frmAssesseeIndex.txtTAN.Text
        ' Flat is taken as it stands, and each later non-empty part is appended after ", ". PIN
        ' gets a "Pincode: " label and State goes in parentheses. Flat A, Area B, PIN P and State
        ' S give "A, B, Pincode: P (S )". An empty Flat's leading ", " is dropped.
        strAddress = frmAssesseeIndex.txtFlat.Text
        If frmAssesseeIndex.txtPremises.Text <> "" Then strAddress = strAddress & ", " & frmAssesseeIndex.txtPremises.Text
        If frmAssesseeIndex.txtArea.Text <> "" Then strAddress = strAddress & ", " & frmAssesseeIndex.txtArea.Text
        If frmAssesseeIndex.txtRoad.Text <> "" Then strAddress = strAddress & ", " & frmAssesseeIndex.txtRoad.Text

        If frmAssesseeIndex.txtCity.Text <> "" Then strAddress = strAddress & ", " & frmAssesseeIndex.txtCity.Text
        If frmAssesseeIndex.mskPIN.Text <> "" Then strAddress = strAddress & ", Pincode: " & frmAssesseeIndex.mskPIN.Text
        If frmAssesseeIndex.cboState.Text <> "" Then strAddress = strAddress & " (" & frmAssesseeIndex.cboState.Text & " )"
        ' Only the first two characters are removed, which happens only when Flat was empty and at
        ' least one later part added a separator.
        If strAddress.StartsWith(", ") Then strAddress = strAddress.Substring(2)
        txtAddress.Text = strAddress
        txtEmail2.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD2.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephone2.Text = frmAssesseeIndex.txtPhone1.Text
        cmbStatus2.Text = frmAssesseeIndex.cboStatus.Text
        txtmobile2.Text = frmAssesseeIndex.txtMobile1.Text
        txtDateofdeclaration.Text = Date.Today.ToString("dd/MM/yyyy")
        txtDate2.Text = Date.Today.ToString("dd/MM/yyyy")
        ' The place is taken from the client's city, the same value that goes into the address.
        txtplace2.Text = frmAssesseeIndex.txtCity.Text
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDeleteForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteForm.Click
        ' Any failing statement jumps to L1, shows the error and leaves through L0, so the
        ' remaining deletes and the refresh are skipped.
        On Error GoTo L1
        Dim strQuery As String = ""

        ' Nothing is removed unless the user answers Yes.
        Dim ans As MsgBoxResult = MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo)
        If ans = vbYes Then
            'Delete Form15G table
            strQuery = "Delete From TDS_Form15G Where ID=" & CLng(Val(lblID.Text))
            ' The connection is checked again before each of the six statements, not only once
            ' before the first.
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            'Delete Form15GAccounts
            strQuery = "Delete From TDS_Form15GAccounts Where ParentID=" & CLng(Val(lblID.Text))
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            'Delete From15GSecurities
            strQuery = "Delete From TDS_Form15GSecurities Where ParentID=" & CLng(Val(lblID.Text))
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            'Delete Form15GShares 
            strQuery = "Delete From TDS_Form15GShares Where ParentID=" & CLng(Val(lblID.Text))
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            'Delete Form15GSums
            strQuery = "Delete From TDS_Form15GSums Where ParentID=" & CLng(Val(lblID.Text))
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            'Delete Form15GUnits
            strQuery = "Delete From TDS_Form15GUnits Where ParentID=" & CLng(Val(lblID.Text))
            Call DataGateway.CheckDatabaseConnection()
            Call Connect.RunSql(strQuery)
            MsgBox("Declaration Deleted Successfully")
            ' FillCombo runs only after all six deletes have succeeded.
            FillCombo()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15G : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' Any error while loading or preparing the report is shown in a message box and the
        ' handler exits through L0 without showing frmPrint.
        On Error GoTo L1
        Dim ReportMargin As PageMargins
        ' Printing is refused only when all three hold: blnETDSStandard is False, the licence type
        ' is LIC_VERSION and the licensed product is ETDS_STANDARD. Every other combination falls
        ' through to printing.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Forms in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Margins typed since the last print are saved under the "Form15G" key before the report
        ' is built. Clearing the flag stops later prints from saving again until a margin box
        ' changes.
        If blnMarginChange = True Then
            AddUpdateMargin("Form15G", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' A fresh ReportDocument replaces whatever ReportToView held, so each print starts from
        ' the report file on disk.
        ReportToView = Nothing
        ReportToView = New ReportDocument

        ' The report path is built from the application's startup folder, so the Reports subfolder
        ' must sit beside the executable.
        ReportToView.Load(Application.StartupPath & "\Reports\Form15G.rpt", OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait

        ' Populate15G runs after Load and orientation, and before paper size and margins are
        ' applied.
        Call Populate15G()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Each margin box is scaled by 56.7, so "10" in txtLeft gives a left margin of 567 and a
        ' blank box gives 0.
        ReportMargin.leftMargin = (56.7 * Val(txtLeft.Text))
        ReportMargin.topMargin = (56.7 * Val(txtTop.Text))
        ReportToView.PrintOptions.ApplyPageMargins(ReportMargin)

        ' frmPrint is shown only after loading, population and margin setup have all completed
        ' without error.
        frmPrint.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15G : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Events with a -1 row or column index exit before any total is recomputed.
    ''' </summary>
    Private Sub SprAccount_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles SprAccount_Sheet1.CellChanged
        Dim intCount As Integer
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        ' Only edits in column 2 trigger a rebuild, and the sum then covers rows 0 through
        ' NonEmptyRowCount - 1.
        If e.Column = 2 Then
            txtAccountsAmtTotal.Text = ""
            For intCount = 0 To SprAccount_Sheet1.NonEmptyRowCount - 1
                ' The total box itself is the running sum. It starts as "", which Val reads as 0,
                ' so cells holding 100 and 250.5 leave "350.5"; a non-numeric cell adds 0.
                txtAccountsAmtTotal.Text = Val(txtAccountsAmtTotal.Text) + Val(SprAccount_Sheet1.Cells(intCount, 2).Value)
            Next intCount
        End If
    End Sub

    Private Sub sprSecurities_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprSecurities_Sheet1.CellChanged
        Dim i As Integer
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Securities are totalled from column 3, using the same running-sum method as the accounts
        ' grid.
        If e.Column = 3 Then
            txtSecuritiesAmtTotal.Text = ""
            For i = 0 To sprSecurities_Sheet1.NonEmptyRowCount - 1
                txtSecuritiesAmtTotal.Text = Val(txtSecuritiesAmtTotal.Text) + Val(sprSecurities_Sheet1.Cells(i, 3).Value)
            Next i
        End If
    End Sub

    Private Sub sprShares_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprShares_Sheet1.CellChanged
        Dim intCount As Integer
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Share face values are totalled from column 2 of the shares grid.
        If e.Column = 2 Then
            txtFaceValueTotal.Text = ""
            For intCount = 0 To sprShares_Sheet1.NonEmptyRowCount - 1
                txtFaceValueTotal.Text = Val(txtFaceValueTotal.Text) + Val(sprShares_Sheet1.Cells(intCount, 2).Value)
            Next intCount
        End If
    End Sub

    Private Sub sprSums_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprSums_Sheet1.CellChanged
        Dim intCount As Integer
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Sums given on interest are totalled from column 1.
        If e.Column = 1 Then
            txtSumsAmtTotal.Text = ""
            For intCount = 0 To sprSums_Sheet1.NonEmptyRowCount - 1
                txtSumsAmtTotal.Text = Val(txtSumsAmtTotal.Text) + Val(sprSums_Sheet1.Cells(intCount, 1).Value)
            Next intCount
        End If
    End Sub

    Private Sub sprUnits_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprUnits_Sheet1.CellChanged
        Dim intCount As Integer
        ' Units income is totalled from column 4. Unlike the other grids, this handler has no -1
        ' index check before the column test.
        If e.Column = 4 Then
            txtUnitsIncomeTotal.Text = ""
            For intCount = 0 To sprUnits_Sheet1.NonEmptyRowCount - 1
                txtUnitsIncomeTotal.Text = Val(txtUnitsIncomeTotal.Text) + Val(sprUnits_Sheet1.Cells(intCount, 4).Value)
            Next intCount
        End If
    End Sub

    ''' <summary>
    ''' Any edit, even a re-typed identical value, marks the margins for saving on the next print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub cmdPrintSchedule1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSchedule1.Click
        PrintSpreadSheet(sprShares, txtName.Text & "/" & lblFY.Text & "/-Schedule-I-Details of Investments in respect of which declaration is being made", "GalreRen e-TDS")
    End Sub

    Private Sub cmdPrintSchedule2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSchedule2.Click
        PrintSpreadSheet(sprSecurities, txtName.Text & "/" & lblFY.Text & "/-Schedule-II-(Details of Securities held in the name of declarant and benificially owned by him)", "GalreRen e-TDS")
    End Sub

    Private Sub cmdPrintSchedule3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSchedule3.Click
        PrintSpreadSheet(sprSums, txtName.Text & "/" & lblFY.Text & "/-Schedule-III-(Details of sums given by the declarant on interest)", "GalreRen e-TDS")
    End Sub

    Private Sub cmdPrintSchedule4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSchedule4.Click
        PrintSpreadSheet(sprUnits, txtName.Text & "/" & lblFY.Text & "/-Schedule-IV-(Details of mutual funds held in the name of declarant and benificially owned by him)", "GalreRen e-TDS")
    End Sub

    Private Sub cmdPrintSchedule5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdPrintSchedule5.Click
        PrintSpreadSheet(SprAccount, txtName.Text & "/" & lblFY.Text & "/-Schedule-V-(Details of withdrawal made from National Saving Scheme)", "GalreRen e-TDS")
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text only when that cell is selected and not
    ''' locked, so locked cells keep their values.
    ''' </summary>
    Private Sub SprAccount_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles SprAccount.KeyDown
        Dim intRow As Integer
        Dim intCol As Integer
        intRow = SprAccount_Sheet1.ActiveRowIndex
        intCol = SprAccount_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If SprAccount_Sheet1.IsSelected(intRow, intCol) And SprAccount_Sheet1.Cells(intRow, intCol).Locked = False Then
                ' ResetText changes the cell content, which can raise this sheet's CellChanged
                ' handler and rebuild the total.
                SprAccount_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        Else
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as the accounts grid, applied to the securities grid.
    ''' </summary>
    Private Sub sprSecurities_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSecurities.KeyDown
        Dim intRow As Integer
        Dim intCol As Integer
        intRow = sprSecurities_Sheet1.ActiveRowIndex
        intCol = sprSecurities_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSecurities_Sheet1.IsSelected(intRow, intCol) And sprSecurities_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprSecurities_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        Else
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule, applied to the shares grid.
    ''' </summary>
    Private Sub sprShares_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprShares.KeyDown
        Dim intRow As Integer
        Dim intCol As Integer
        intRow = sprShares_Sheet1.ActiveRowIndex
        intCol = sprShares_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprShares_Sheet1.IsSelected(intRow, intCol) And sprShares_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprShares_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        Else
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule, applied to the sums grid.
    ''' </summary>
    Private Sub sprSums_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprSums.KeyDown
        Dim intRow As Integer
        Dim intCol As Integer
        intRow = sprSums_Sheet1.ActiveRowIndex
        intCol = sprSums_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprSums_Sheet1.IsSelected(intRow, intCol) And sprSums_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprSums_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        Else
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule, applied to the units grid.
    ''' </summary>
    Private Sub sprUnits_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprUnits.KeyDown
        Dim intRow As Integer
        Dim intCol As Integer
        intRow = sprUnits_Sheet1.ActiveRowIndex
        intCol = sprUnits_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprUnits_Sheet1.IsSelected(intRow, intCol) And sprUnits_Sheet1.Cells(intRow, intCol).Locked = False Then
                sprUnits_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        Else
            If e.KeyCode = Keys.Enter Or e.KeyCode = Keys.Return Then
            End If
        End If
    End Sub

    ''' <summary>
    ''' Hover shows btnImage.Image, and leaving restores btnImage.BackgroundImage. Every button here
    ''' borrows this same pair of images from frmAssesseeIndex, so changing that button changes the
    ''' look of all of them.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

End Class
