' Fills the declarant and deductor fields from the assessee index form, keeps a running total
' under each of five schedule grids, prints those grids, and swaps button images on hover. The
' corporate check box decides how the deductor block is filled. When unchecked, the assessee's
' address and contact details go into the declarant fields and the deductor fields are blanked.
' When checked, PopulateDeductorInfo fills the deductor block from the same assessee data. Each
' grid's CellChanged handler rebuilds its total from the cells whenever its amount column is
' edited. Most values are read live from frmAssesseeIndex, lblFY and lblAY, so those must already
' hold the current assessee and year.
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' When unchecked, the declarant block is copied from the assessee index form and every
    ''' deductor field is cleared or reset. The three declaration dates become today's date in
    ''' dd/MM/yyyy, so a date typed earlier is overwritten each time the box is turned off.
    ''' </summary>
    Private Sub chkCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkCorporate.CheckedChanged
        If chkCorporate.Checked = False Then
            txt15Hflat.Text = frmAssesseeIndex.txtFlat.Text
            txtNameOfPremises.Text = frmAssesseeIndex.txtPremises.Text
            txt15HArea.Text = frmAssesseeIndex.txtArea.Text
            txt15HRoad.Text = frmAssesseeIndex.txtRoad.Text
            txt15HNameOfBusiness.Text = frmAssesseeIndex.txtOfficeName.Text
            txt15HWard.Text = frmAssesseeIndex.cboWard.Text
            txt15HLastAssessement.Text = lblFY.Text
            ' Trim strips leading and trailing spaces from the shared assessee name here, while
            ' PopulateDeductorInfo copies strAssesseeName untrimmed.
            txt15HName.Text = Trim(strAssesseeName)
            cmb15HState.Text = frmAssesseeIndex.cboState.Text
            txt15HTown.Text = frmAssesseeIndex.txtCity.Text
            txt15HPIN.Text = frmAssesseeIndex.mskPIN.Text
            txt15HEmail.Text = frmAssesseeIndex.txtEmail1.Text
            txt15HSTD.Text = frmAssesseeIndex.txtSTD1.Text
            txt15HTelephone.Text = frmAssesseeIndex.txtPhone1.Text
            txt15HMobile.Text = frmAssesseeIndex.txtMobile1.Text

            txt15HNameOfPerson.Text = ""
            txt15HPANOfPerson.Text = ""
            txt15hTAN.Text = ""
            txt15HAddress.Text = ""
            txt15HEmail2.Text = ""
            txt15HSTD2.Text = ""
            txt15HTelephone2.Text = ""
            ' Setting SelectedIndex to -1 clears the status selection itself, not only the text
            ' shown.
            cmb15HStatus2.SelectedIndex = -1
            txt15HMobile2.Text = ""
            txtDateOfDeclaration2.Text = Date.Today.ToString("dd/MM/yyyy")
            txt15HNSCDateOfDeclaration.Text = Date.Today.ToString("dd/MM/yyyy")
            txt15hDate2.Text = Date.Today.ToString("dd/MM/yyyy")
            txt15HPlace2.Text = ""
        Else
            ' The checked branch fills only the deductor block; the declarant fields keep whatever
            ' they already held.
            PopulateDeductorInfo()
        End If
    End Sub

    ''' <summary>
    ''' Fills the deductor block, the previous-year and assessment-year fields, and the place and
    ''' date fields from frmAssesseeIndex, lblFY and lblAY. In this file it is called only from the
    ''' checked branch of chkCorporate_CheckedChanged.
    ''' </summary>
    Private Sub PopulateDeductorInfo()
        txt15HNameOfPerson.Text = strAssesseeName
        txt15HPANOfPerson.Text = frmAssesseeIndex.txtPAN.Text
        txt15hTAN.Text = frmAssesseeIndex.txtTAN.Text
        Dim strDeductor As String = ""

        ' The flat is always the first part; when it is empty, the leading ", " is dropped below.
        ' Each later part is added only when it is non-empty. For example, flat 12, area Old Town
        ' and PIN 400001 give "12, Old Town, Pincode: 400001".
        strDeductor = frmAssesseeIndex.txtFlat.Text
        If frmAssesseeIndex.txtPremises.Text <> "" Then strDeductor = strDeductor & ", " & frmAssesseeIndex.txtPremises.Text
        If frmAssesseeIndex.txtArea.Text <> "" Then strDeductor = strDeductor & ", " & frmAssesseeIndex.txtArea.Text
        If frmAssesseeIndex.txtRoad.Text <> "" Then strDeductor = strDeductor & ", " & frmAssesseeIndex.txtRoad.Text
        If frmAssesseeIndex.txtCity.Text <> "" Then strDeductor = strDeductor & ", " & frmAssesseeIndex.txtCity.Text
        If frmAssesseeIndex.mskPIN.Text <> "" Then strDeductor = strDeductor & ", Pincode: " & frmAssesseeIndex.mskPIN.Text
        If frmAssesseeIndex.cboState.Text <> "" Then strDeductor = strDeductor & " (" & frmAssesseeIndex.cboState.Text & " )"
        ' Only the leading separator left by an empty flat is removed. The state suffix is written
        ' as " (State )", with a space before the closing bracket.
        If strDeductor.StartsWith(", ") Then strDeductor = strDeductor.Substring(2)
        txt15HAddress.Text = strDeductor

        txt15HEmail2.Text = frmAssesseeIndex.txtEmail1.Text
        txt15HSTD2.Text = frmAssesseeIndex.txtSTD1.Text
        txt15HTelephone2.Text = frmAssesseeIndex.txtPhone1.Text
        cmb15HStatus2.Text = frmAssesseeIndex.cboStatus.Text
        txt15HMobile2.Text = frmAssesseeIndex.txtMobile1.Text
        txt15HNSCDateOfDeclaration.Text = Date.Today.ToString("dd/MM/yyyy")
        txt15hDate2.Text = Date.Today.ToString("dd/MM/yyyy")
        txt15HPlace2.Text = frmAssesseeIndex.txtCity.Text


        ' Takes four characters starting at index 5 of the financial-year label, so the label must
        ' be at least nine characters long or Substring throws. For example, "2010-2011" gives
        ' "31/03/2011".
        txt15HPreviousYear.Text = "31/03/" + lblFY.Text.Substring(5, 4)
        txt15HAssessementYear.Text = lblAY.Text
        txt15HPlace.Text = frmAssesseeIndex.txtCity.Text
        txt15HDate11.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub

    Private Sub spr15HAccount_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles spr15HAccount_Sheet1.CellChanged
        ' A row or column of -1 marks a header or whole-sheet change, which carries no amount to
        ' add.
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Only edits in column 2, the summed column, trigger a recount. The total is rebuilt from
        ' scratch, with the text box itself used as the accumulator.
        If e.Column = 2 Then
            txt15HAccountsAmtTotal.Text = ""
            Dim lngROW As Integer
            ' The loop covers rows 0 to NonEmptyRowCount - 1, so blank rows inside that range add
            ' 0 and rows after the last filled row are never read. Val reads the leading number of
            ' each value and gives 0 for empty or non-numeric text; cells of 100 and 250.5 give a
            ' total of "350.5".
            For lngROW = 0 To spr15HAccount_Sheet1.NonEmptyRowCount - 1
                txt15HAccountsAmtTotal.Text = CStr(Val(txt15HAccountsAmtTotal.Text) + Val(spr15HAccount_Sheet1.Cells(lngROW, 2).Value))
            Next lngROW
        End If
    End Sub

    Private Sub spr15HSecurities_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles spr15HSecurities_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Same recount as the accounts grid, but the summed column is 3.
        If e.Column = 3 Then
            txt15HSecuritiesAmtTotal.Text = ""
            Dim lngROW As Integer
            For lngROW = 0 To spr15HSecurities_Sheet1.NonEmptyRowCount - 1
                txt15HSecuritiesAmtTotal.Text = CStr(Val(txt15HSecuritiesAmtTotal.Text) + Val(spr15HSecurities_Sheet1.Cells(lngROW, 3).Value))
            Next lngROW
        End If
    End Sub

    Private Sub spr15HShares_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles spr15HShares_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Same recount as the accounts grid, summing column 2 into the face-value total.
        If e.Column = 2 Then
            txt15HFaceValueTotal.Text = ""
            Dim lngROW As Integer
            For lngROW = 0 To spr15HShares_Sheet1.NonEmptyRowCount - 1
                txt15HFaceValueTotal.Text = CStr(Val(txt15HFaceValueTotal.Text) + Val(spr15HShares_Sheet1.Cells(lngROW, 2).Value))
            Next lngROW
        End If
    End Sub

    Private Sub spr15HSums_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles spr15HSums_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Same recount, summing column 1 into the sums total.
        If e.Column = 1 Then
            txt15HSumsAmtTotal.Text = ""
            Dim lngROW As Integer
            For lngROW = 0 To spr15HSums_Sheet1.NonEmptyRowCount - 1
                txt15HSumsAmtTotal.Text = CStr(Val(txt15HSumsAmtTotal.Text) + Val(spr15HSums_Sheet1.Cells(lngROW, 1).Value))
            Next lngROW
        End If
    End Sub

    Private Sub spr15HUnits_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles spr15HUnits_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then Exit Sub
        ' Same recount, summing column 4 into the units income total.
        If e.Column = 4 Then
            txt15HUnitsIncomeTotal.Text = ""
            Dim lngROW As Integer
            For lngROW = 0 To spr15HUnits_Sheet1.NonEmptyRowCount - 1
                txt15HUnitsIncomeTotal.Text = CStr(Val(txt15HUnitsIncomeTotal.Text) + Val(spr15HUnits_Sheet1.Cells(lngROW, 4).Value))
            Next lngROW
        End If
    End Sub

    ''' <summary>
    ''' Each print button passes one schedule grid to PrintSpreadSheet, along with a fixed caption
    ''' and a title built as name/financial year/schedule description. The name is read from
    ''' txt15HName at the moment of the click, so an edit made there shows in the printed title.
    ''' </summary>
    Private Sub cmd15HPrintSchedule1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd15HPrintSchedule1.Click
        PrintSpreadSheet(spr15HShares, txt15HName.Text & "/" & lblFY.Text & "/-Schedule-I-(Details shares which stands in the name of declarant and benificially owned by him)", "TaxPro e-TDS")
    End Sub

    Private Sub cmd15HPrintSchedule2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd15HPrintSchedule2.Click
        PrintSpreadSheet(spr15HSecurities, txt15HName.Text & "/" & lblFY.Text & "/-Schedule-II-(Details of Securities held in the name of declarant and benificially owned by him)", "TaxPro e-TDS")
    End Sub

    Private Sub cmd15HShedule3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd15HShedule3.Click
        PrintSpreadSheet(spr15HSums, txt15HName.Text & "/" & lblFY.Text & "/-Schedule-III-(Details of sums given by the declarant on interest)", "TaxPro e-TDS")
    End Sub

    Private Sub cmd15HShedule4_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd15HShedule4.Click
        PrintSpreadSheet(spr15HUnits, txt15HName.Text & "/" & lblFY.Text & "/-Schedule-IV-(Details of mutual funds held in the name of declarant and benificially owned by him)", "TaxPro e-TDS")
    End Sub

    Private Sub cmd15HShedule5_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmd15HShedule5.Click
        ' Schedule V prints the accounts grid, whose total is kept by
        ' spr15HAccount_Sheet1_CellChanged.
        PrintSpreadSheet(spr15HAccount, txt15HName.Text & "/" & lblFY.Text & "/-Schedule-V-(Details of withdrawal made from National Saving Scheme)", "TaxPro e-TDS")
    End Sub

    ''' <summary>
    ''' Each hover and leave pair borrows both images from the button on frmAssesseeIndex. Its Image
    ''' is shown on hover and its BackgroundImage is restored on leave, so all six buttons here
    ''' share that one look.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnDeleteForm_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseHover
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnDeleteForm_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteForm.MouseLeave
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnNew_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Same hover and leave pair as the buttons above, applied to the save button.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
