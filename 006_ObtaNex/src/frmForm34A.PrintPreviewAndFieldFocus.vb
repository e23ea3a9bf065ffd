' Fills, saves, previews and prints a Form 34A entry screen for the assessee chosen on
' frmAssesseeIndex, and adds small handlers that restyle buttons and select field text. On load it
' copies the financial year, name, address, status and place from frmAssesseeIndex, and binds F2
' to start editing in both grids. It then calls the Load routines and reads the saved margins.
' Preview and print both rebuild the shared Report.ReportToView from Form34A.rpt, fill it through
' Populate34A, and apply A4 paper and margins in twips. The blnMarginChange flag is set by edits
' to txtLeft or txtTop and cleared at the end of load; it decides whether margins are stored
' again.
Imports System.Runtime.InteropServices
Imports System.ComponentModel
Imports mshtml
Imports OpenQA.Selenium
Imports OpenQA.Selenium.Interactions
Imports OpenQA.Selenium.Support.UI
Imports OpenQA.Selenium.Firefox

Partial Public Class frmForm34A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Replaces the stored particulars-9 row for this assessee and financial year with the seven
    ''' year and amount pairs now in sprPerticular9, then reloads that grid. The filter is built by
    ''' concatenation, and single quotes in lblFY are doubled so a quote in the year text cannot end
    ''' the literal early. Any runtime error jumps to Err_Renamed, which shows the procedure name
    ''' with Err.Description and leaves through Exit_Renamed.
    ''' </summary>
    Private Sub SaveForm34AsprPerticular9()
        On Error GoTo Err_Renamed
        Dim strSql As String
        Dim dtSprPerticular6 As New DataTable
        Dim drSprPerticular6 As DataRow
        Call DataGateway.CheckDatabaseConnection()
        ' Deleting first means this method leaves at most one row per AssesseeNo and FY, because
        ' the single row added below is the only one it writes.
        strSql = "delete From TDS_Form34AsprPerticular9 Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY='" & lblFY.Text.Replace("'", "''") & "'"
        Call Connect.RunSql(strSql)
        ' Run right after the delete, this select returns no rows for the pair; it supplies the
        ' table's columns and is also the command UpdateDataSet works from.
        strSql = "Select * From TDS_Form34AsprPerticular9 Where AssesseeNo = " & lnAssesseeNo.ToString & " And FY='" & lblFY.Text.Replace("'", "''") & "'"
        dtSprPerticular6 = Connect.GetTable(strSql)
        drSprPerticular6 = dtSprPerticular6.NewRow
        drSprPerticular6("AssesseeNo") = lnAssesseeNo.ToString
        drSprPerticular6("FY") = lblFY.Text
        ' Grid rows 0 to 6 map to AY1 to AY7 and Amount1 to Amount7, so cell (3, 1) fills AY4.
        ' Years are stored as the cell's display text, exactly as typed.
        drSprPerticular6("AY1") = sprPerticular9_Sheet1.Cells(0, 1).Text
        drSprPerticular6("AY2") = sprPerticular9_Sheet1.Cells(1, 1).Text
        drSprPerticular6("AY3") = sprPerticular9_Sheet1.Cells(2, 1).Text
        drSprPerticular6("AY4") = sprPerticular9_Sheet1.Cells(3, 1).Text
        drSprPerticular6("AY5") = sprPerticular9_Sheet1.Cells(4, 1).Text
        drSprPerticular6("AY6") = sprPerticular9_Sheet1.Cells(5, 1).Text
        drSprPerticular6("AY7") = sprPerticular9_Sheet1.Cells(6, 1).Text
        ' Amounts go through Val, which reads the leading number and stops at the first character
        ' it can't parse: "1500" gives 1500, "1,500" gives 1, and a non-numeric text gives 0.
        drSprPerticular6("Amount1") = Val(sprPerticular9_Sheet1.Cells(0, 2).Value)
        drSprPerticular6("Amount2") = Val(sprPerticular9_Sheet1.Cells(1, 2).Value)
        drSprPerticular6("Amount3") = Val(sprPerticular9_Sheet1.Cells(2, 2).Value)
        drSprPerticular6("Amount4") = Val(sprPerticular9_Sheet1.Cells(3, 2).Value)
        drSprPerticular6("Amount5") = Val(sprPerticular9_Sheet1.Cells(4, 2).Value)
        drSprPerticular6("Amount6") = Val(sprPerticular9_Sheet1.Cells(5, 2).Value)
        drSprPerticular6("Amount7") = Val(sprPerticular9_Sheet1.Cells(6, 2).Value)
        dtSprPerticular6.Rows.Add(drSprPerticular6)
        ' Writes the added row back using the same select, then LoadsprPerticular9 refreshes the
        ' grid from what was stored.
        Call Connect.UpdateDataSet(strSql, dtSprPerticular6)
        LoadsprPerticular9()
Exit_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm34A : SaveForm34AsprPerticular9 " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    ''' <summary>
    ''' Hover swaps the button to btnImage.Image from frmAssesseeIndex, and MouseLeave restores
    ''' btnImage.BackgroundImage, the same image Load gives every button; the Preview, Print and
    ''' Close buttons use the same pair.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Builds a fresh report from Form34A.rpt, fills it, sets A4 paper and margins, and shows it in
    ''' frmPreview's viewer. An error shows a message with the procedure name and ends the handler.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo Err_Renamed
        ' Blocks preview only when blnETDSStandard is False, LicenseType is LIC_VERSION and
        ' LicenseProduct equals ETDS_STANDARD; any other product falls into the empty first Case
        ' and carries on. Because this uses And, both conditions are evaluated even when the first
        ' is False.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case Is <> License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim pages As CrystalDecisions.Shared.PageMargins
        ' Margins are stored under the "Form34A" key only when txtLeft or txtTop changed after
        ' load, so an untouched form does not rewrite them.
        If blnMarginChange = True Then
            Report.AddUpdateMargin("Form34A", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' The previous document, kept in the shared Report.ReportToView, is closed and disposed
        ' before a new one replaces it, so each preview releases the copy loaded last.
        If Not Report.ReportToView Is Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The .rpt is read from the Reports folder beside the executable. Populate34A must run
        ' after Load because it writes into this newly loaded document.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form34A.rpt")
        Populate34A()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' The text boxes hold millimetres and the margins are set in twips. One millimetre is
        ' about 56.7 twips, so a left entry of 10 gives 567, and 12 gives 680.4, which becomes 680
        ' in the integer field. Val turns a blank or non-numeric entry into a zero margin, and the
        ' right and bottom margins are not assigned here.
        pages.leftMargin = Val(txtLeft.Text) * 56.7
        pages.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pages)
        ' The viewer is given the same document object held in Report.ReportToView, which the next
        ' preview closes and disposes before replacing it.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

Exit_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm34A : btnPreview_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Prepares the report the same way preview does, with the same license check and margin
    ''' handling, then shows frmPrint instead of a viewer.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo Err_Renamed

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case Is <> License_Product.ETDS_STANDARD
                Case Else
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        Dim pages As CrystalDecisions.Shared.PageMargins
        If blnMarginChange = True Then
            ' The margin is saved under "Form34A", as in preview, and Load reads "Form34A".
            Report.AddUpdateMargin("Form34A", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        Report.ReportToView = Nothing
        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form34A.rpt")
        Populate34A()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Uses the same millimetre-to-twip conversion as preview, so the same entries give the
        ' same page setup on both paths.
        pages.leftMargin = Val(txtLeft.Text) * 56.7
        pages.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(pages)
        ' No viewer source is set in this handler; the prepared document stays in the shared
        ' Report.ReportToView when frmPrint is shown.
        frmPrint.Show()

Exit_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm34A : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

    ''' <summary>
    ''' Copies each form value into the report text object of the same name through SetCrText, then
    ''' the seven rows of both grids. On Error Resume Next lets the remaining fields still be filled
    ''' when one call fails, for example when the report lacks a named object, so one failure skips
    ''' only that field.
    ''' </summary>
    Private Sub Populate34A()
        On Error Resume Next

        Call SetCrText(Report.ReportToView, "txtAssessingOfficer", txtAssessingOfficer.Text)
        Call SetCrText(Report.ReportToView, "txtName", txtName.Text)
        Call SetCrText(Report.ReportToView, "txtAdd", txtAdd.Text)
        Call SetCrText(Report.ReportToView, "txtStatus", txtStatus.Text)
        Call SetCrText(Report.ReportToView, "txtFatherName", txtFatherName.Text)
        Call SetCrText(Report.ReportToView, "txtAssessmentMade", txtAssessmentMade.Text)
        Call SetCrText(Report.ReportToView, "txtNoAssessment", txtNoAssessment.Text)
        Call SetCrText(Report.ReportToView, "txtNameAddFirm", txtNameAddFirm.Text)
        Call SetCrText(Report.ReportToView, "txtNameAddCompany", txtNameAddCompany.Text)
        Call SetCrText(Report.ReportToView, "txtNatureOfDoc", txtNatureOfDoc.Text)
        Call SetCrText(Report.ReportToView, "txtNatureOfApplicant", txtNatureOfApplicant.Text)
        Call SetCrText(Report.ReportToView, "txtTranceferor", txtTranceferor.Text)
        Call SetCrText(Report.ReportToView, "txtPropHeld", txtPropHeld.Text)
        Call SetCrText(Report.ReportToView, "txtDate", txtDate.Text)
        Call SetCrText(Report.ReportToView, "txtCostOfAcq", txtCostOfAcq.Text)
        Call SetCrText(Report.ReportToView, "txtPerticulars", txtPerticulars.Text)
        Call SetCrText(Report.ReportToView, "txtOnDistribution", txtOnDistribution.Text)
        Call SetCrText(Report.ReportToView, "txtGift", txtGift.Text)
        Call SetCrText(Report.ReportToView, "txtSuccession", txtSuccession.Text)
        Call SetCrText(Report.ReportToView, "txtDistribution1", txtDistribution1.Text)
        Call SetCrText(Report.ReportToView, "txtDistribution2", txtDistribution2.Text)
        Call SetCrText(Report.ReportToView, "txtTrancefer", txtTrancefer.Text)
        Call SetCrText(Report.ReportToView, "txtOtherMode", txtOtherMode.Text)
        Call SetCrText(Report.ReportToView, "txtNameOfTranc", txtNameOfTranc.Text)
        Call SetCrText(Report.ReportToView, "txtFulValue", txtFulValue.Text)
        Call SetCrText(Report.ReportToView, "txtStampDuity", txtStampDuity.Text)
        Call SetCrText(Report.ReportToView, "txtPerticularsOfProp", txtPerticularsOfProp.Text)
        Call SetCrText(Report.ReportToView, "txtDesignation", txtDesignation.Text)
        Call SetCrText(Report.ReportToView, "txtPertOfProp18", txtPertOfProp18.Text)
        Call SetCrText(Report.ReportToView, "txtNameAdd18", txtNameAdd18.Text)
        Call SetCrText(Report.ReportToView, "txtConsideration18", txtConsideration18.Text)
        Call SetCrText(Report.ReportToView, "txtDate18", txtDate18.Text)
        Call SetCrText(Report.ReportToView, "txtPlace1", txtPlace1.Text)
        Call SetCrText(Report.ReportToView, "mskDate1", mskDate1.Text)
        Call SetCrText(Report.ReportToView, "txtRegister", txtRegister.Text)
        Call SetCrText(Report.ReportToView, "mskDate", mskDate.Text)

        ' Rows 0 to 6 of the particulars-6 grid become txtAY1 to txtAY7 (row index plus one), with
        ' column 1 giving the year and column 2 the amount.
        Call SetCrText(Report.ReportToView, "txtAY1", sprPerticular6_Sheet1.Cells(0, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY2", sprPerticular6_Sheet1.Cells(1, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY3", sprPerticular6_Sheet1.Cells(2, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY4", sprPerticular6_Sheet1.Cells(3, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY5", sprPerticular6_Sheet1.Cells(4, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY6", sprPerticular6_Sheet1.Cells(5, 1).Text)
        Call SetCrText(Report.ReportToView, "txtAY7", sprPerticular6_Sheet1.Cells(6, 1).Text)

        ' Amounts are sent as the cell's display text rather than through Val as in saving, so the
        ' report shows the grid's own formatting.
        Call SetCrText(Report.ReportToView, "txtAmount1", sprPerticular6_Sheet1.Cells(0, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount2", sprPerticular6_Sheet1.Cells(1, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount3", sprPerticular6_Sheet1.Cells(2, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount4", sprPerticular6_Sheet1.Cells(3, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount5", sprPerticular6_Sheet1.Cells(4, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount6", sprPerticular6_Sheet1.Cells(5, 2).Text)
        Call SetCrText(Report.ReportToView, "txtAmount7", sprPerticular6_Sheet1.Cells(6, 2).Text)

        ' Perticular 9
        Call SetCrText(Report.ReportToView, "txt9AY1", sprPerticular9_Sheet1.Cells(0, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY2", sprPerticular9_Sheet1.Cells(1, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY3", sprPerticular9_Sheet1.Cells(2, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY4", sprPerticular9_Sheet1.Cells(3, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY5", sprPerticular9_Sheet1.Cells(4, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY6", sprPerticular9_Sheet1.Cells(5, 1).Text)
        Call SetCrText(Report.ReportToView, "txt9AY7", sprPerticular9_Sheet1.Cells(6, 1).Text)

        ' The particulars-9 grid follows the same row-to-name rule with a txt9 prefix, so cell (6,
        ' 2) fills txt9Amount7.
        Call SetCrText(Report.ReportToView, "txt9Amount1", sprPerticular9_Sheet1.Cells(0, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount2", sprPerticular9_Sheet1.Cells(1, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount3", sprPerticular9_Sheet1.Cells(2, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount4", sprPerticular9_Sheet1.Cells(3, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount5", sprPerticular9_Sheet1.Cells(4, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount6", sprPerticular9_Sheet1.Cells(5, 2).Text)
        Call SetCrText(Report.ReportToView, "txt9Amount7", sprPerticular9_Sheet1.Cells(6, 2).Text)
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Closing the form does not save anything; saving happens only in the save routines.
    ''' </summary>
    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' Selecting all text on focus lets a typed entry replace the whole field; every text and
    ''' masked box below has the same one-line handler.
    ''' </summary>
    Private Sub txtAssessingOfficer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessingOfficer.GotFocus
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAdd_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAdd.GotFocus
        txtAdd.SelectAll()
    End Sub

    Private Sub txtStatus_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStatus.GotFocus
        txtStatus.SelectAll()
    End Sub

    Private Sub txtFatherName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherName.GotFocus
        txtFatherName.SelectAll()
    End Sub

    Private Sub txtAssessmentMade_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessmentMade.GotFocus
        txtAssessmentMade.SelectAll()
    End Sub

    Private Sub txtNoAssessment_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoAssessment.GotFocus
        txtNoAssessment.SelectAll()
    End Sub

    Private Sub txtNameAddFirm_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameAddFirm.GotFocus
        txtNameAddFirm.SelectAll()
    End Sub

    Private Sub txtNameAddCompany_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameAddCompany.GotFocus
        txtNameAddCompany.SelectAll()
    End Sub

    Private Sub txtNatureOfDoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNatureOfDoc.GotFocus
        txtNatureOfDoc.SelectAll()
    End Sub

    Private Sub txtNatureOfApplicant_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNatureOfApplicant.GotFocus
        txtNatureOfApplicant.SelectAll()
    End Sub

    Private Sub txtTranceferor_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTranceferor.GotFocus
        txtTranceferor.SelectAll()
    End Sub

    Private Sub txtPropHeld_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPropHeld.GotFocus
        txtPropHeld.SelectAll()
    End Sub

    Private Sub txtDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus
        txtDate.SelectAll()
    End Sub

    Private Sub txtCostOfAcq_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCostOfAcq.GotFocus
        txtCostOfAcq.SelectAll()
    End Sub

    Private Sub txtPerticulars_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPerticulars.GotFocus
        txtPerticulars.SelectAll()
    End Sub

    Private Sub txtOnDistribution_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOnDistribution.GotFocus
        txtOnDistribution.SelectAll()
    End Sub

    Private Sub txtGift_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtGift.GotFocus
        txtGift.SelectAll()
    End Sub

    Private Sub txtSuccession_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSuccession.GotFocus
        txtSuccession.SelectAll()
    End Sub

    Private Sub txtDistribution1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDistribution1.GotFocus
        txtDistribution1.SelectAll()
    End Sub

    Private Sub txtDistribution2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDistribution2.GotFocus
        txtDistribution2.SelectAll()
    End Sub

    Private Sub txtTrancefer_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTrancefer.GotFocus
        txtTrancefer.SelectAll()
    End Sub

    Private Sub txtOtherMode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherMode.GotFocus
        txtOtherMode.SelectAll()
    End Sub

    Private Sub txtNameOfTranc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfTranc.GotFocus
        txtNameOfTranc.SelectAll()
    End Sub

    Private Sub txtFulValue_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFulValue.GotFocus
        txtFulValue.SelectAll()
    End Sub

    Private Sub txtStampDuity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtStampDuity.GotFocus
        txtStampDuity.SelectAll()
    End Sub

    Private Sub txtPerticularsOfProp_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPerticularsOfProp.GotFocus
        txtPerticularsOfProp.SelectAll()
    End Sub

    Private Sub txtDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDesignation.GotFocus
        txtDesignation.SelectAll()
    End Sub

    Private Sub txtPertOfProp18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPertOfProp18.GotFocus
        txtPertOfProp18.SelectAll()
    End Sub

    Private Sub txtNameAdd18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameAdd18.GotFocus
        txtNameAdd18.SelectAll()
    End Sub

    Private Sub txtConsideration18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtConsideration18.GotFocus
        txtConsideration18.SelectAll()
    End Sub

    Private Sub txtDate18_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate18.GotFocus
        txtDate18.SelectAll()
    End Sub

    Private Sub mskDate1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDate1.GotFocus
        mskDate1.SelectAll()
    End Sub

    Private Sub txtPlace1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace1.GotFocus
        txtPlace1.SelectAll()
    End Sub

    Private Sub txtRegister_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegister.GotFocus
        txtRegister.SelectAll()
    End Sub

    Private Sub mskDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDate.GotFocus
        mskDate.SelectAll()
    End Sub

#Region " Printer Margin settings "
    ''' <summary>
    ''' Any edit marks the margins as changed, including the assignment made during load; Load
    ''' clears the flag afterwards so only later edits count.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
#End Region

    ''' <summary>
    ''' Order matters here. lblFY is set before the Check and Load calls because the save query
    ''' filters on lblFY.Text. Defaults for name, address, status, place and dates are filled before
    ''' LoadForm34A runs, so anything that routine writes into the same boxes replaces them.
    ''' </summary>
    Private Sub frmForm34A_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim shpLeft As Short
        Dim shpTop As Short
        On Error GoTo Err_Renamed

        ' The form opens as an MDI child and takes its colour and stretched background image from
        ' frmAssesseeIndex.
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch

        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch

        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        lblFY.Text = frmAssesseeIndex.cboFY.Text
        Call CheckForm34A()
        Call ChecksprPerticular6()
        Call ChecksprPerticular9()

        ' F2 is mapped to StartEditing for each grid while that grid has focus, so the keyboard
        ' can open the current cell for editing.
        Dim imSpr As New FarPoint.Win.Spread.InputMap
        imSpr = sprPerticular6.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imSpr.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        imSpr = sprPerticular9.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        imSpr.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        ' The address joins Flat, Premises, Road and Area, adding ", " only when text is already
        ' present, so empty parts leave no stray separators: Flat "12", empty Premises and Road
        ' "Park St" give "12, Park St".
        txtName.Text = strAssesseeName
        txtAdd.Text = ""
        If frmAssesseeIndex.txtFlat.Text <> "" Then txtAdd.Text = frmAssesseeIndex.txtFlat.Text
        If frmAssesseeIndex.txtPremises.Text <> "" Then
            If txtAdd.Text = "" Then
                txtAdd.Text = frmAssesseeIndex.txtPremises.Text
            Else
                txtAdd.Text = txtAdd.Text & ", " & frmAssesseeIndex.txtPremises.Text
            End If
        End If
        If frmAssesseeIndex.txtRoad.Text <> "" Then
            If txtAdd.Text = "" Then
                txtAdd.Text = frmAssesseeIndex.txtRoad.Text
            Else
                txtAdd.Text = txtAdd.Text & ", " & frmAssesseeIndex.txtRoad.Text
            End If
        End If
        If frmAssesseeIndex.txtArea.Text <> "" Then
            If txtAdd.Text = "" Then
                txtAdd.Text = frmAssesseeIndex.txtArea.Text
            Else
                txtAdd.Text = txtAdd.Text & ", " & frmAssesseeIndex.txtArea.Text
            End If
        End If
        ' City and district are added only when a PIN is entered, and "______" counts as an empty
        ' mask. They are joined by a comma with no space, so City "X", District "Y" and PIN
        ' "123456" add "X,Y, Pin-123456".
        If frmAssesseeIndex.mskPIN.Text <> "" And frmAssesseeIndex.mskPIN.Text <> "______" Then
            If txtAdd.Text = "" Then
                txtAdd.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
            Else
                txtAdd.Text = txtAdd.Text & ", " & frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text & ", Pin-" & frmAssesseeIndex.mskPIN.Text
            End If
        End If
        txtStatus.Text = frmAssesseeIndex.cboStatus.Text
        ' The father's name is copied only for status "Individual", matched exactly; any other
        ' status leaves the box as it is.
        If frmAssesseeIndex.cboStatus.Text = "Individual" Then
            txtFatherName.Text = frmAssesseeIndex.txtFatherName.Text
        End If

        txtPlace1.Text = frmAssesseeIndex.txtCity.Text
        ' Both dates default to today's date, written as dd/MM/yyyy text.
        mskDate1.Text = Date.Today.ToString("dd/MM/yyyy")
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        Call LoadForm34A()
        Call LoadsprPerticular6()
        Call LoadsprPerticular9()

        ' Saved margins for "Form34A" are read into the two Short variables and shown as text.
        ' These assignments raise TextChanged, which sets blnMarginChange.
        Call Report.GetMargin("Form34A", shpLeft, shpTop)
        txtLeft.Text = shpLeft
        txtTop.Text = shpTop
        ' Clearing the flag last keeps the values just loaded from counting as user edits, so
        ' preview or print stores margins only after a real change.
        blnMarginChange = False

        ' The assessee name is appended to the existing caption after "- ".
        Me.Text = Me.Text & "- " & strAssesseeName
Exit_Renamed:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmForm34A:frmForm34A_Load" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Renamed
    End Sub

End Class
