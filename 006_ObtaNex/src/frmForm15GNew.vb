' Fills Form 15G deductor fields from the assessee index form, deletes a saved declaration with
' its income rows, prints it through a Crystal Reports document, and handles keys and row growth
' in the income grid. The margin text boxes raise a shared flag that the print handler checks, so
' margins are stored before the report is built. Printing loads the report file, calls Populate15G
' to fill it, sets A4 paper and margins, then shows the print form. The buttons swap their
' background between the two images held by the index form's image button on hover and leave.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmForm15G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills the deductor fields from the assessee index form. The address adds each non-empty part
    ''' after a comma, the flat first; an empty flat's leading comma is dropped. The PIN is
    ''' labelled, and the state goes in brackets at the end.
    ''' </summary>
    Private Sub PopulateDeductorInfo()
        txtNameOfPerson.Text = strAssesseeName
        txtPanOfPerson.Text = frmAssesseeIndex.txtPAN.Text
        txtTANOfPerson.Text = frmAssesseeIndex.txtTAN.Text
        Dim strAddress As String = ""
        strAddress = frmAssesseeIndex.txtFlat.Text
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtPremises.Text
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtArea.Text
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtRoad.Text
        End If
        If frmAssesseeIndex.txtCity.Text <> "" Then
            strAddress = strAddress & ", " & frmAssesseeIndex.txtCity.Text
        End If
        If frmAssesseeIndex.mskPIN.Text <> "" Then
            strAddress = strAddress & ", Pincode: " & frmAssesseeIndex.mskPIN.Text
        End If
        If frmAssesseeIndex.cboState.Text <> "" Then
            strAddress = strAddress & " (" & frmAssesseeIndex.cboState.Text & " )"
        End If
        ' Only a leading ", " is removed. For example, an empty flat with city "Pune" and PIN
        ' "411001" gives ", Pune, Pincode: 411001", which becomes "Pune, Pincode: 411001". An
        ' address with only a state starts with " (", so it is kept as it is.
        If strAddress.StartsWith(", ") Then strAddress = strAddress.Substring(2)
        txtAddress.Text = strAddress
        txtEmail2.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTD2.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephone2.Text = frmAssesseeIndex.txtPhone1.Text
        txtMobile2.Text = frmAssesseeIndex.txtMobile1.Text
        ' Both date boxes default to today's date. The place defaults to the assessee's city.
        txtDateOfDeclarationReceived.Text = DateTime.Today.ToString("dd/MM/yyyy")
        txtDate2.Text = DateTime.Today.ToString("dd/MM/yyyy")
        txtPlace2.Text = frmAssesseeIndex.txtCity.Text
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnDeleteForm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDeleteForm.Click
        On Error GoTo Err_Handler
        Dim strSQL As String = ""
        If MsgBox("This will delete all the data of selected certificate. Do you want to continue?", MsgBoxStyle.YesNo + vbQuestion) = MsgBoxResult.Yes Then
            ' Val returns 0 for non-numeric label text, so ID 0 is used when no declaration is
            ' loaded. The parent row is deleted first and the income rows after it, matched by
            ' ParentID. If the first delete raises an error, the handler skips the second delete.
            strSQL = "Delete From TDS_Form15GNew Where ID=" & CLng(Val(lblID.Text))
            CheckDatabaseConnection()
            RunSql(strSQL)
            strSQL = "Delete From TDS_Form15GIncome Where ParentID=" & CLng(Val(lblID.Text))
            CheckDatabaseConnection()
            RunSql(strSQL)
            MsgBox("Declaration Deleted Successfully")
            ' Reloads the declaration list after the delete, so the removed declaration no longer
            ' appears in it.
            FillCombo("")
        End If
Exit_Here:
        Exit Sub
' Any error in the steps above is shown with Err.Description. Resume Exit_Here then leaves the sub
' without running the remaining steps.
Err_Handler:
        MsgBox("Error at frmForm15G : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub

    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo Err_Handler
        ' Blocks preview and print only when the copy is a licensed, non-standard one whose
        ' product is one of the two listed. Every other case falls through to printing.
        If Not blnETDSStandard And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_PROFESSIONAL, License_Product.ETDS_CORPORATE
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Forms in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Margins are saved only if a margin box has changed since the last print. The TextChanged
        ' handlers below set this flag.
        If blnMarginChange = True Then
            AddUpdateMargin("Form15GNew", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
            blnMarginChange = False
        End If
        ' A fresh report document is created on every print. Populate15G must run after Load
        ' because it fills the report that was just loaded.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form15GNew.rpt", OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Populate15G()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        Dim pMargin As PageMargins
        ' 56.7 converts millimetres to twips, since 1 mm is 1440 / 25.4 ≈ 56.7 twips. For example,
        ' an entry of 10 gives 567. Non-numeric text becomes 0.
        pMargin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        pMargin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(pMargin)
        ' The print form shows ReportToView, which was built in the steps above.
        frmPrint.Show()
Exit_Here:
        Exit Sub
Err_Handler:
        MsgBox("Error at frmForm15G : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub

    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Marks the margins as changed so the next print saves them.
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        ' Each hover and leave pair swaps the button's background between the index form button's
        ' Image and its BackgroundImage.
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

    Private Sub sprIncome_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprIncome.Advance
        If e.AdvanceNext Then
            ' Each forward advance adds one row, so entry can continue past the last row.
            sprIncome_Sheet1.RowCount = sprIncome_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprIncome_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprIncome.KeyDown
        Dim intRow As Integer = sprIncome_Sheet1.ActiveRowIndex
        Dim intCol As Integer = sprIncome_Sheet1.ActiveColumnIndex
        ' Delete or Escape clears only the active cell, and only if it is selected and not locked.
        ' Return does nothing.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprIncome_Sheet1.IsSelected(intRow, intCol) And Not sprIncome_Sheet1.Cells(intRow, intCol).Locked Then
                sprIncome_Sheet1.Cells(intRow, intCol).ResetText()
            End If
            Exit Sub
        ElseIf e.KeyCode = Keys.Return Then
        End If
    End Sub

    Private Sub sprIncome_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprIncome.CellClick
    End Sub

    Private Sub PreviewPrintSheetToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PreviewPrintSheetToolStripMenuItem.Click
        ' Sends the income grid to print, with a title built from the financial year label and the
        ' assessee name.
        PrintSpreadSheet(sprIncome, "Form 15G - FY " & lblFY.Text & " - Income Details of " & txtNameOfAssessee.Text, "TaxPro e-TDS")
    End Sub
End Class
