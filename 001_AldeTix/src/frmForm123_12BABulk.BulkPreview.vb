' Builds the print preview of the bulk Form 12BA report and handles the small interactions on its
' form. On a Preview click, the form loads a fresh report document into the shared ReportToView
' field, then Populate12BABulk queries the master and detail tables and fills the report's text
' fields, and finally margins are applied and the report is shown. That order is required, because
' Populate12BABulk writes into whatever document ReportToView holds at the time. A cell-change
' handler keeps the total row of the perquisites grid in step with the rows above it, and the
' remaining handlers swap button images on hover and select a text box's contents when it gets
' focus.
Imports QUATAZA.TDSTools
Imports FarPoint.Win.Spread
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmForm123_12BABulk
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' A row index of 0 or more limits both queries to the LinkId read from column 0 of that row of
    ''' sprPerquisitesMaster_Sheet1. The default of -1 loads every LinkId for the assessee and year.
    ''' Val turns an empty or non-numeric cell into 0, so such a row queries LinkId 0.
    ''' </summary>
    Private Sub Populate12BABulk(Optional ByVal int12BARow As Integer = -1)
        Dim strQuery As String
        Dim mydtFormMaster12BA As New DataTable
        Dim mydtFormDetail12BA As New DataTable
        ' Single quotes are doubled so the year can sit inside the quoted SQL literals below.
        Dim strFY As String = Replace(txtFY.Text, "'", "''")

        If int12BARow >= 0 Then
            strQuery = "SELECT * From TDS_Form123_12BABulkMaster as Form12BA WHERE AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & strFY & "' And LinkId =" & Val(sprPerquisitesMaster_Sheet1.Cells(int12BARow, 0).Value) & " Order BY LinkId ;"
        Else
            strQuery = "SELECT * From TDS_Form123_12BABulkMaster as Form12BA WHERE AssesseeNo =" & lblAssesseeNo.Text & " And FY = '" & strFY & "' Order BY LinkId ;"
        End If

        mydtFormMaster12BA = GetTable(strQuery)

        If int12BARow >= 0 Then
            strQuery = "SELECT  * from TDS_Form123_12BABulkDetails as Form12BADetails  Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & strFY & "' And LinkID=" & Val(sprPerquisitesMaster_Sheet1.Cells(int12BARow, 0).Value) & " Order by LinkId,SrNo "
        Else
            strQuery = "SELECT  * from TDS_Form123_12BABulkDetails as Form12BADetails  Where AssesseeNo = " & lblAssesseeNo.Text & " And FY ='" & strFY & "'Order by LinkId,SrNo "
        End If

        mydtFormDetail12BA = GetTable(strQuery)

        ' Both tables are ordered by LinkId. The master rows feed the main report and the detail
        ' rows feed the subreport named "12BADetails", which must exist in the loaded .rpt.
        ReportToView.SetDataSource(mydtFormMaster12BA)
        ReportToView.OpenSubreport("12BADetails").SetDataSource(mydtFormDetail12BA)

        ' The period is cut from the year text. For "2023-2024" the first four characters give
        ' 01/04/2023 and the last four give 31/03/2024.
        SetCrText(ReportToView, "txtPeriodFrom", "01/04/" & Microsoft.VisualBasic.Left(txtFY.Text, 4))
        SetCrText(ReportToView, "txtPeriodTo", "31/03/" & Microsoft.VisualBasic.Right(txtFY.Text, 4))
        SetCrText(ReportToView, "txtEmployerName", txtEmployerName.Text)
        ' The report carries the employer name, person's name and designation in two places each,
        ' so each value is written to both text objects.
        SetCrText(ReportToView, "txtEmployerName2", txtEmployerName.Text)
        SetCrText(ReportToView, "txtTDSRange", txtRangeOfEmployer.Text)
        SetCrText(ReportToView, "txtEmployerAddress", txtEmployerAddress.Text)
        SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtPAN1", txtPAN1.Text)
        SetCrText(ReportToView, "txtPRName", txtPRName.Text)
        SetCrText(ReportToView, "txtPRFatherName", txtPRFatherName.Text)
        SetCrText(ReportToView, "txtDesignation", txtDesignation.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(ReportToView, "txtDate", mskDate.Text)
        SetCrText(ReportToView, "txtPRName2", txtPRName.Text)
        SetCrText(ReportToView, "txtDesignation2", txtDesignation.Text)
        SetCrText(ReportToView, "txtFY", txtFY.Text)

    End Sub

    Private Sub sprDetailsOfPerquisites_Sheet1_CellChanged(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprDetailsOfPerquisites_Sheet1.CellChanged
        ' An index of -1 means the change is not on a single cell, so there is nothing to total.
        If e.Column = -1 Or e.Row = -1 Then Exit Sub

        ' The total row is the second-last: row 20 of the designer's 22 ("Total value of
        ' perquisites", below "Other benifits or amenities" at 19), row 19 of the 21 the fills save.
        Dim intTotalRow As Integer = sprDetailsOfPerquisites_Sheet1.RowCount - 2
        Select Case e.Column
            ' Only columns 2, 3 and 4 are totalled. Other columns can change without affecting the
            ' total row.
            Case 2, 3, 4
                ' Only edits in the rows above the total row start a recount, so writes into the
                ' total row never trigger one.
                If e.Row >= 0 AndAlso e.Row < intTotalRow Then
                    ' The total is rebuilt from zero over every row above it rather than adjusted
                    ' by the change. A stale total therefore never survives an edit. Blank cells
                    ' count as 0, so rows holding 5, 10 and nothing give 15.
                    sprDetailsOfPerquisites_Sheet1.Cells(intTotalRow, e.Column).Value = 0
                    For i As Integer = 0 To intTotalRow - 1
                        ' Each write to the total cell raises CellChanged again, but with e.Row
                        ' equal to intTotalRow, which the guard above filters out.
                        sprDetailsOfPerquisites_Sheet1.Cells(intTotalRow, e.Column).Value = Val(sprDetailsOfPerquisites_Sheet1.Cells(intTotalRow, e.Column).Value) + Val(sprDetailsOfPerquisites_Sheet1.Cells(i, e.Column).Value)
                    Next
                    ' The total row is shaded after each recount so it stands apart from the
                    ' editable rows.
                    sprDetailsOfPerquisites_Sheet1.Rows(intTotalRow).BackColor = Color.FromArgb(195, 225, 255)
                End If
        End Select

    End Sub

    Private Sub btnPreview_Click_1(sender As System.Object, e As System.EventArgs) Handles btnPreview.Click

        ' A licensed standard product is refused preview and print. Any other product or licence
        ' type continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub

            End Select
        End If


        Dim rptMargin As CrystalDecisions.Shared.PageMargins

        If blnMarginChange = True Then
            ' Changed margins are saved under this form's name. The text values are converted to
            ' Short, so a value outside that range fails here.
            AddUpdateMargin("Form123_12BABulk", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' The previous document is closed and disposed before a new one is made, so each click
        ' starts from a freshly loaded report.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument

        ' The .rpt is read from the Reports folder under the program's start-up path and must be
        ' loaded before Populate12BABulk sets its data sources and subreport.
        ReportToView.Load(Application.StartupPath & "\Reports\Form123_12BA.rpt")


        ' No row index is passed, so every LinkId for the assessee and year goes into the report.
        Populate12BABulk()

        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        ' Crystal margins are in twips, and 56.7 twips is about one millimetre, so a value of 10
        ' gives 567. The right and bottom margins are never assigned and so stay at 0.
        rptMargin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        rptMargin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(rptMargin)

        ' The report goes to the default instance of frmPreview, so repeated clicks reuse that
        ' same viewer with the newly built document.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

    End Sub

    ''' <summary>
    ''' Every hover handler borrows its picture from frmAssesseeIndex.btnImage. Hover shows its
    ''' Image and leaving restores its BackgroundImage, so both images must be set on that button.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDetailsClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailsClose.MouseHover
        btnDetailsClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDetailsClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailsClose.MouseLeave
        btnDetailsClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDetailsSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailsSave.MouseHover
        btnDetailsSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDetailsSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetailsSave.MouseLeave
        btnDetailsSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnFillForm_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillForm.MouseHover
        btnFillForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnFillForm_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillForm.MouseLeave
        btnFillForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Selecting the whole text on entry means typing replaces the old value instead of inserting
    ''' into it.
    ''' </summary>
    Private Sub txtDesignation_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtDesignation.Enter
        txtDesignation.SelectAll()
    End Sub

    Private Sub txtEmployerAddress_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerAddress.Enter
        txtEmployerAddress.SelectAll()
    End Sub

    Private Sub txtEmployerName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtEmployerName.Enter
        txtEmployerName.SelectAll()
    End Sub

    Private Sub txtFY_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFY.Enter
        txtFY.SelectAll()
    End Sub

    ''' <summary>
    ''' The margin boxes get the same select-on-entry behaviour. Their text is read with Val, so a
    ''' non-numeric entry becomes a 0 margin.
    ''' </summary>
    Private Sub txtLeft_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    Private Sub txtPAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtPAN1_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPAN1.Enter
        txtPAN1.SelectAll()
    End Sub

    Private Sub txtPlace_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub

    Private Sub txtPRFatherName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRFatherName.Enter
        txtPRFatherName.SelectAll()
    End Sub

    Private Sub txtPRName_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPRName.Enter
        txtPRName.SelectAll()
    End Sub

    Private Sub txtTAN_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTop_Enter(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

End Class
