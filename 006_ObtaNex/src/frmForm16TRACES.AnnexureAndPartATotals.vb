' Keeps the form's totals in step with what the user enters, and opens the Crystal Reports preview
' of the certificate. Edits to column 0 of either annexure sheet re-sum that column into its total
' box. Each group of four amount-paid, tax-deducted and tax-deposited boxes recomputes its own
' grand total on every TextChanged. CalculateAnnexureTotal repeats both annexure sums and also
' rounds them to two places, which the cell handlers do not do. The preview handler saves pending
' margin edits, reloads the report, fills it through Populate16Traces and hands it to the shared
' preview form.
Imports System.Windows.Forms
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class frmForm16TRACES
    Inherits System.Windows.Forms.Form

    Private Sub sprAnnexureI_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureI_Sheet1.CellChanged
        ' A row or column of -1 does not name a single cell, so nothing is summed.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' Only column 0 feeds the total. The box is blanked so that Val reads 0, and the running
        ' sum is then kept in Text itself: for cells 100 and 250.5 the box reads "", then 100,
        ' then 350.5.
        If e.Column = 0 Then
            txtTotalDepositedI.Text = ""
            ' NonEmptyRowCount bounds the loop, so no row past the last non-empty one is read. A
            ' cell whose value does not start with a number adds 0 through Val.
            For i As Integer = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
            Next
        End If
    End Sub

    Private Sub sprAnnexureII_Sheet1_CellChanged(sender As Object, e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprAnnexureII_Sheet1.CellChanged
        If e.Column = -1 Or e.Row = -1 Then Exit Sub
        If e.Column = 0 Then
            txtTotalDepositedII.Text = ""
            For i As Integer = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
                txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Recomputes both annexure totals at once without waiting for a cell edit, and rounds them at
    ''' the end.
    ''' </summary>
    Private Sub CalculateAnnexureTotal()

        txtTotalDepositedI.Text = ""
        For i As Integer = 0 To sprAnnexureI_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedI.Text = Val(txtTotalDepositedI.Text) + Val(sprAnnexureI_Sheet1.Cells(i, 0).Value)
        Next

        txtTotalDepositedII.Text = ""
        For i As Integer = 0 To sprAnnexureII_Sheet1.NonEmptyRowCount - 1
            txtTotalDepositedII.Text = Val(txtTotalDepositedII.Text) + Val(sprAnnexureII_Sheet1.Cells(i, 0).Value)
        Next


        ' Rounding comes only after the whole sum is built, so each added cell keeps full
        ' precision. For example, 0.1 + 0.2 sums to 0.30000000000000004 and is shown as 0.3.
        txtTotalDepositedI.Text = Math.Round(Val(txtTotalDepositedI.Text), 2)
        txtTotalDepositedII.Text = Math.Round(Val(txtTotalDepositedII.Text), 2)
    End Sub
    Private Sub cmdBrowse_Click(sender As Object, e As EventArgs) Handles cmdBrowse.Click
        ' txtPath receives SelectedPath only when the dialog is closed with OK.
        On Error Resume Next
        ' Because of On Error Resume Next, a failure while showing the dialog leaves txtPath as it
        ' was.
        Dim dlg As New FolderBrowserDialog
        If dlg.ShowDialog() = DialogResult.OK Then
            txtPath.Text = dlg.SelectedPath
        End If
    End Sub

    Private Sub cmdExit_Click(sender As Object, e As EventArgs) Handles cmdExit.Click
        ' This only hides the panel, so the values in its controls stay for the next time it
        ' opens.
        grpExportAndMerge.Visible = False
    End Sub

    Private Sub btnExportCertificate_Click(sender As Object, e As EventArgs) Handles btnExportCertificate.Click
        grpExportAndMerge.Visible = True
        grpExportAndMerge.BringToFront()
        ' The size and position are reset to these fixed values on every open, overriding any
        ' earlier layout.
        grpExportAndMerge.Width = 702
        grpExportAndMerge.Height = 534
        grpExportAndMerge.Left = 79
        grpExportAndMerge.Top = 78

        frBulkExport.Visible = True
        frBulkExport.BringToFront()
    End Sub

    Private Sub txtAmtPaid1_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid1.TextChanged
        ' All four amount-paid handlers use the same formula, so editing any one of the boxes
        ' refreshes the total. For inputs "1000", "", "abc" and "250.456" the sum is 1000 + 0 + 0
        ' + 250.456, which is shown as 1250.46.
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid2_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid2.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid3_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid3.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtAmtPaid4_TextChanged(sender As Object, e As EventArgs) Handles txtAmtPaid4.TextChanged
        txtAmtPaid5.Text = Math.Round(Val(txtAmtPaid1.Text) + Val(txtAmtPaid2.Text) + Val(txtAmtPaid3.Text) + Val(txtAmtPaid4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted1.TextChanged
        ' The four tax-deducted boxes share this sum. The tax-deposited boxes have their own
        ' handlers feeding txtTotalOfTotalTaxDeposited.
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited1_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited1.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted2.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted3.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeducted4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeducted4.TextChanged
        txtTotalOfTotalTaxDeducted.Text = Math.Round(Val(txtTotalTaxDeducted1.Text) + Val(txtTotalTaxDeducted2.Text) + Val(txtTotalTaxDeducted3.Text) + Val(txtTotalTaxDeducted4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited2_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited2.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited3_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited3.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub txtTotalTaxDeposited4_TextChanged(sender As Object, e As EventArgs) Handles txtTotalTaxDeposited4.TextChanged
        txtTotalOfTotalTaxDeposited.Text = Math.Round(Val(txtTotalTaxDeposited1.Text) + Val(txtTotalTaxDeposited2.Text) + Val(txtTotalTaxDeposited3.Text) + Val(txtTotalTaxDeposited4.Text), 2)
    End Sub

    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        ' Any run-time error jumps to L1, which shows the message and resumes at L0 to leave the
        ' handler.
        On Error GoTo L1
        Dim pm As PageMargins

        ' Preview is refused only when blnETDSStandard is False, the license type is LIC_VERSION
        ' and the product is ETDS_STANDARD. Every other product falls through to the Case Else and
        ' continues.
        If TaxPro_TDS.blnETDSStandard = False And TaxPro_TDS.LicenseType = TaxPro_TDS.License_Type.LIC_VERSION Then
            Select Case TaxPro_TDS.LicenseProduct
                Case TaxPro_TDS.License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else

            End Select

        End If

        ' Margins are saved under "TRACES16" only when flagged as changed. The flag is then
        ' cleared, so a second preview does not save them again.
        If blnMarginChange = True Then
            AddUpdateMargin("TRACES16", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' The old document is disposed before it is replaced, so the shared Report.ReportToView
        ' holds only one loaded report at a time.
        If Report.ReportToView IsNot Nothing Then Report.ReportToView.Dispose()
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\TRACESForm16.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Populate16Traces is called after Load, and before the print options are set and the
        ' report is handed to the viewer.
        Populate16Traces()
        Report.ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Portrait
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' The margin box values are scaled by 56.7 before they are applied. For example, an entry
        ' of 10 becomes 567, and a blank or non-numeric entry gives 0.
        pm.leftMargin = Val(txtLeft.Text) * 56.7
        pm.topMargin = Val(txtTop.Text) * 56.7

        Report.ReportToView.PrintOptions.ApplyPageMargins(pm)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm16Traces : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
