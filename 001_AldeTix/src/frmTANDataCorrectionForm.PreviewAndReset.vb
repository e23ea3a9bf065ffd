' Previews a TAN correction report and clears the correction form for a new entry. The preview
' handler checks the license, can save the left and top margins, replaces the shared
' Report.ReportToView document, fills it through PopulateTANCorrection and passes it to
' frmPreview. ResetForm blanks or unchecks every field except the verification date and place,
' which it prefills.
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

#Region "Preview"
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click

        ' Any runtime error below jumps to PreviewError, which shows the message and then exits
        ' through PreviewOK instead of raising the error to the caller.
        On Error GoTo PreviewError

        Dim Margin As PageMargins

        ' Preview stops here only when blnETDSStandard is False, the product is ETDS_STANDARD and
        ' LicenseType is LIC_VERSION; every other combination goes on to build the report.
        If blnETDSStandard = False Then

            Select Case LicenseProduct

                Case License_Product.ETDS_STANDARD
                    If LicenseType = License_Type.LIC_VERSION Then
                        MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                        Exit Sub
                    End If

                Case Else

            End Select
        End If

        If blnMarginChange = True Then
            ' Val returns 0 for non-numeric text, so a blank box stores a margin of 0. A value
            ' beyond the Short range makes CShort fail and sends control to PreviewError.
            Call Report.AddUpdateMargin("TANCorrection", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' The old document is closed before it is replaced because frmPreview reads the same
        ' shared object. The new one is loaded before PopulateTANCorrection is called.
        If Not Report.ReportToView Is Nothing Then Report.ReportToView.Close()
        Report.ReportToView = Nothing
        Report.ReportToView = New ReportDocument
        Report.ReportToView.Load(Application.StartupPath & "\Reports\TANCorrection.rpt")
        Call PopulateTANCorrection()

        Report.ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' The boxes hold millimetres, and multiplying by 56.7 gives twips, so 10 becomes 567. The
        ' right and bottom margins keep the structure's default of 0.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        Report.ReportToView.PrintOptions.ApplyPageMargins(Margin)
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
PreviewOK:
        Exit Sub
PreviewError:
        MsgBox("Error at frmTANDataCorrection : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume PreviewOK
    End Sub

#End Region
#Region "Reset Form"
    Private Sub ResetForm()

        ' Assigning the Integer -1 to Text stores it through implicit conversion as the string
        ' "-1".
        lblID.Text = -1
        txtTAN.Text = ""
        chk1.Checked = False

        chkDeductorCG.Checked = False
        chkDeductorStatutory.Checked = False
        chkDeductorCompany.Checked = False
        chkDeductorCoBranch.Checked = False
        chkDeductorIndividual.Checked = False
        chkDeductorIndividualBuss.Checked = False
        chkDeductorFirm.Checked = False
        chkDeductorFirmBranch.Checked = False

        chk2.Checked = False
        chk3.Checked = False
        chkCentralStateGovt1.Checked = False
        chkCentralStateGovt3.Checked = False
        chkCentralStateGovt2.Checked = False
        chkCentralStateGovt4.Checked = False
        txtGovtOrgansation.Text = ""
        txtGovtOffice.Text = ""
        txtGovtDept.Text = ""
        txtGovtMinistry.Text = ""
        txtGovtPersonResponsible.Text = ""

        chkStatutoryAutonomous1.Checked = False
        chkStatutoryAutonomous2.Checked = False
        txtSAOffice.Text = ""
        txtSAOrganisation.Text = ""
        txtSAPersonResponsible.Text = ""

        chkCompany1.Checked = False
        chkCompany2.Checked = False
        chkCompany3.Checked = False
        chkCompany4.Checked = False
        txtCoName.Text = ""
        txtCoPersonResponsible.Text = ""

        chkCoBranchDivision1.Checked = False
        chkCoBranchDivision2.Checked = False
        chkCoBranchDivision3.Checked = False
        chkCoBranchDivision4.Checked = False
        txtBranchCoName.Text = ""
        txtBranchCoDivision.Text = ""
        txtBranchLocation.Text = ""
        txtBranchPersonResponsible.Text = ""

        chkIndividualHUF1.Checked = False
        chkIndividualHUF2.Checked = False
        chkIndividualPrefixTick1.Checked = False
        chkIndividualPrefixTick2.Checked = False
        chkIndividualPrefixTick3.Checked = False
        txtIndividualLastName.Text = ""
        txtIndividualFirstName.Text = ""
        txtIndividualMiddleName.Text = ""

        chkIndividualHUFBranch1.Checked = False
        chkIndividualHUFBranch2.Checked = False
        chkIndividualBranchPrefixTick1.Checked = False
        chkIndividualBranchPrefixTick2.Checked = False
        chkIndividualBranchPrefixTick3.Checked = False
        txtBussLastName.Text = ""
        txtBussFirstName.Text = ""
        txtBussMiddleName.Text = ""
        txtBussLocation.Text = ""

        txtFirmName.Text = ""
        txtFirmBranchName.Text = ""
        txtFirmBranchLocation.Text = ""

        txtFlat.Text = ""
        txtRoad.Text = ""
        txtCity.Text = ""
        txtPIN.Text = ""
        txtEmail1.Text = ""
        txtEmail2.Text = ""
        txtPremises.Text = ""
        txtArea.Text = ""
        ' A SelectedIndex of -1 clears the chosen state but keeps the list items.
        cboState.SelectedIndex = -1
        txtSTDNo.Text = ""
        txtTelNo.Text = ""

        chk4.Checked = False
        chkNationality1.Checked = False
        chkNationality2.Checked = False
        chk5.Checked = False
        txtPAN.Text = ""

        chk6.Checked = False
        txtTAN1.Text = ""
        txtTAN3.Text = ""
        txtTAN2.Text = ""
        txtTAN4.Text = ""

        txtVerificationName.Text = ""
        txtVerificationCapacity.Text = ""
        ' Unlike the other fields, the date is prefilled with today in day/month/year form. The
        ' place is copied from the city box on frmAssesseeIndex at the moment of the reset.
        txtVerificationDay.Text = Date.Today.ToString("dd/MM/yyyy")
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
    End Sub
#End Region
End Class
