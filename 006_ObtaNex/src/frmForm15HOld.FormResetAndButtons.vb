' Handles the Form 15H declaration screen's reset, save, list loading, report output and grid key
' behaviour. FillFromMaster copies details from the frmAssesseeIndex form into the declaration
' fields, and FillCombo loads this assessee's saved declarations into cbo15HSaved. ResetForm
' blanks every field and grid and sets lblID to -1, which btnSave_Click reads as a new record;
' after saving a new record, btnSave_Click reloads the saved list through FillCombo. Preview and
' print both rebuild the shared ReportToView from Form15H.rpt and fill it through Populate15H.
' They apply margins from txtLeft and txtTop, storing those margins first when blnMarginChange is
' set.
Partial Public Class frmForm15HOld
    Inherits Form

    ''' <summary>
    ''' Overwrites the declaration fields with the master form's current values, replacing anything
    ''' the user typed, and has no error handler, so an exception reaches the caller. For an lblFY
    ''' of "2023-2024", Substring(5, 4) yields "2024", giving "31/03/2024"; a label shorter than
    ''' nine characters makes Substring throw.
    ''' </summary>
    Private Sub FillFromMaster()
        ' A status index of 0 takes the name from strAssesseeName; any other index, including -1
        ' when nothing is selected, takes txtPRNAme from the master form instead.
        If frmAssesseeIndex.cboStatus.SelectedIndex = 0 Then
            txt15HName.Text = strAssesseeName
        Else
            txt15HName.Text = frmAssesseeIndex.txtPRNAme.Text
        End If
        txt15HPAN.Text = frmAssesseeIndex.txtPAN.Text
        txt15HPIN.Text = frmAssesseeIndex.mskPIN.Text
        txt15HTelephone.Text = frmAssesseeIndex.txtPhone1.Text
        txt15HSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txt15HEmail.Text = frmAssesseeIndex.txtEmail1.Text
        cmb15HState.Text = frmAssesseeIndex.cboState.Text
        txt15HTown.Text = frmAssesseeIndex.txtCity.Text
        txt15Hflat.Text = frmAssesseeIndex.txtFlat.Text
        txtNameOfPremises.Text = frmAssesseeIndex.txtPremises.Text
        txt15HArea.Text = frmAssesseeIndex.txtArea.Text
        txt15HRoad.Text = frmAssesseeIndex.txtRoad.Text
        ' The previous year is 31 March of the year's end; the last assessment year below comes
        ' from the master's financial-year combo.
        txt15HPreviousYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txt15HAssessementYear.Text = lblAY.Text
        txt15HMobile.Text = frmAssesseeIndex.txtMobile1.Text
        txtNameOfAssessee.Text = strAssesseeName
        txt15HDOB.Text = frmAssesseeIndex.mskDOB.Text
        txt15HWard.Text = frmAssesseeIndex.cboWard.Text
        txt15HLastAssessement.Text = frmAssesseeIndex.cboFY.Text
    End Sub
    ''' <summary>
    ''' Binds cbo15HSaved to every TDS_Form15H row of the current assessee (lnAssesseeNo), with the
    ''' row ID as the value. blnLoadList stays True for the whole load and is cleared at L0 whether
    ''' the load succeeds or fails, because the error path shows a message and resumes there.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo L1
        Dim strSQL As String
        Dim dtTemp As New DataTable

        blnLoadList = True
        DataGateway.CheckDatabaseConnection()
        checkForm15HTable()
        ' The non-MySQL query joins text with + while MySQL needs concat; either way a declaration
        ' with name X and PAN Y is listed as "X - Y".
        If blnIsMySql = False Then
            strSQL = "Select ID,(NameOfAssessee + ' - ' + PAN) as Name From TDS_Form15H where AssesseeNo=" & lnAssesseeNo.ToString & ""
        Else
            strSQL = "Select ID,concat(NameOfAssessee , ' - ' , PAN) as Name From TDS_Form15H where AssesseeNo=" & lnAssesseeNo.ToString & ""
        End If

        dtTemp = GetTable(strSQL)
        ' With no rows the combo keeps whatever it was bound to before, so an empty result does
        ' not clear an earlier list.
        If dtTemp.Rows.Count > 0 Then
            cbo15HSaved.DisplayMember = dtTemp.Columns("Name").ColumnName
            cbo15HSaved.ValueMember = dtTemp.Columns("ID").ColumnName
            cbo15HSaved.DataSource = dtTemp
            ' Index -1 leaves no declaration selected after binding, instead of the first row
            ' being picked by default.
            cbo15HSaved.SelectedIndex = -1
        End If

L0:     blnLoadList = False
        Exit Sub
L1:     MsgBox("Error at frmForm15H : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Returns the screen to a blank declaration: text boxes empty, combos unselected, checkboxes
    ''' cleared and every grid cell blanked. The -1 in lblID is what btnSave_Click later reads as a
    ''' new record, so this must run before entering a fresh declaration.
    ''' </summary>
    Private Sub ResetForm()
        lblID.Text = -1
        txtNameOfAssessee.Text = ""
        txt15HPAN.Text = ""
        txt15HName.Text = ""
        txt15HAONo.Text = ""
        txt15HArea.Text = ""
        txt15Hflat.Text = ""
        txt15HAge.Text = ""
        txt15HRoad.Text = ""
        txt15HPIN.Text = ""
        txtNameOfPremises.Text = ""
        cmb15HState.SelectedIndex = -1
        txt15HRoad.Text = ""
        txt15HWard.Text = ""
        txt15HTown.Text = ""
        txt15HTelephone.Text = ""
        txt15HSTD.Text = ""
        txt15HMobile.Text = ""
        txt15HEmail.Text = ""
        txt15HPresentWard.Text = ""
        txt15HLastAssessement.Text = ""
        txt15HNameOfBusiness.Text = ""
        txt15HAreaCode.Text = ""
        txt15HAOType.Text = ""
        txt15HRangeCode.Text = ""
        txt15HPAreaCode.Text = ""
        txt15HPAOType.Text = ""
        txt15HPRangeCode.Text = ""
        txt15HPAONo.Text = ""
        txtEstimatedIncome.Text = ""
        txt15HPreviousYear.Text = ""
        txt15HPlace.Text = ""
        txtJurisdictional.Text = ""
        txt15HNameOfPerson.Text = ""
        txt15HPANOfPerson.Text = ""
        txt15HAddress.Text = ""
        txt15hTAN.Text = ""
        txt15HEmail2.Text = ""
        txt15HSTD2.Text = ""
        txt15HTelephone2.Text = ""
        txt15HMobile2.Text = ""
        cmb15HStatus2.SelectedIndex = -1
        txtAmountOfIncome2.Text = ""
        txt15HAccountNo2.Text = ""
        txt15HCommissioner.Text = ""
        txt15HPlace2.Text = ""
        txtPeriod2.Text = ""
        txtEstimatedTotalIncomeFromSources.Text = ""
        txt15HAssessementYear.Text = ""
        txtDateOfDeclaration2.Text = "__/__/____"
        txtDateOfIncome.Text = "__/__/____"
        txt15HNSCDateOfDeclaration.Text = "__/__/____"
        txt15hDate2.Text = "__/__/____"
        txt15HDate11.Text = "__/__/____"
        txt15HDOB.Text = "__/__/____"
        Check1.Checked = False
        Check2.Checked = False
        Check3.Checked = False
        Check4.Checked = False
        Check5.Checked = False

        ' Each ClearRange starts at cell (0,0) and spans the sheet's current RowCount and
        ' ColumnCount, so the grids keep their size and only the cell contents go.
        spr15HShares_Sheet1.ClearRange(0, 0, spr15HShares_Sheet1.RowCount, spr15HShares_Sheet1.ColumnCount, True)
        spr15HSecurities_Sheet1.ClearRange(0, 0, spr15HSecurities_Sheet1.RowCount, spr15HSecurities_Sheet1.ColumnCount, True)
        spr15HSums_Sheet1.ClearRange(0, 0, spr15HSums_Sheet1.RowCount, spr15HSums_Sheet1.ColumnCount, True)
        spr15HUnits_Sheet1.ClearRange(0, 0, spr15HUnits_Sheet1.RowCount, spr15HUnits_Sheet1.ColumnCount, True)
        spr15HAccount_Sheet1.ClearRange(0, 0, spr15HAccount_Sheet1.RowCount, spr15HAccount_Sheet1.ColumnCount, True)
    End Sub
    ''' <summary>
    ''' Each GotFocus handler below selects all of its box's text on entry, so typing replaces the
    ''' old value instead of inserting into it.
    ''' </summary>
    Private Sub txt15HPAN_GotFocus(sender As Object, e As EventArgs) Handles txt15HPAN.GotFocus
        Me.txt15HPAN.SelectAll()
    End Sub

    Private Sub txt15HDOB_GotFocus(sender As Object, e As EventArgs) Handles txt15HDOB.GotFocus
        Me.txt15HDOB.SelectAll()
    End Sub

    Private Sub txt15HAge_GotFocus(sender As Object, e As EventArgs) Handles txt15HAge.GotFocus
        Me.txt15HAge.SelectAll()
    End Sub

    Private Sub txt15Hflat_GotFocus(sender As Object, e As EventArgs) Handles txt15Hflat.GotFocus
        Me.txt15Hflat.SelectAll()
    End Sub

    Private Sub txtNameOfPremises_GotFocus(sender As Object, e As EventArgs) Handles txtNameOfPremises.GotFocus
        Me.txtNameOfPremises.SelectAll()
    End Sub

    Private Sub txt15HRoad_GotFocus(sender As Object, e As EventArgs) Handles txt15HRoad.GotFocus
        Me.txt15HRoad.SelectAll()
    End Sub

    Private Sub txt15HArea_GotFocus(sender As Object, e As EventArgs) Handles txt15HArea.GotFocus
        Me.txt15HArea.SelectAll()
    End Sub

    Private Sub txt15HTown_GotFocus(sender As Object, e As EventArgs) Handles txt15HTown.GotFocus
        Me.txt15HTown.SelectAll()
    End Sub

    Private Sub txt15HPIN_GotFocus(sender As Object, e As EventArgs) Handles txt15HPIN.GotFocus
        Me.txt15HPIN.SelectAll()
    End Sub

    Private Sub txt15HSTD_GotFocus(sender As Object, e As EventArgs) Handles txt15HSTD.GotFocus
        Me.txt15HSTD.SelectAll()
    End Sub

    Private Sub txt15HTelephone_GotFocus(sender As Object, e As EventArgs) Handles txt15HTelephone.GotFocus
        Me.txt15HTelephone.SelectAll()
    End Sub

    Private Sub txt15HWard_GotFocus(sender As Object, e As EventArgs) Handles txt15HWard.GotFocus
        Me.txt15HWard.SelectAll()
    End Sub

    Private Sub txt15HNameOfBusiness_GotFocus(sender As Object, e As EventArgs) Handles txt15HNameOfBusiness.GotFocus
        Me.txt15HNameOfBusiness.SelectAll()
    End Sub

    Private Sub txt15HLastAssessement_GotFocus(sender As Object, e As EventArgs) Handles txt15HLastAssessement.GotFocus
        Me.txt15HLastAssessement.SelectAll()
    End Sub

    Private Sub txt15HEmail_GotFocus(sender As Object, e As EventArgs) Handles txt15HEmail.GotFocus
        Me.txt15HEmail.SelectAll()
    End Sub

    Private Sub txt15HPresentWard_GotFocus(sender As Object, e As EventArgs) Handles txt15HPresentWard.GotFocus
        Me.txt15HPresentWard.SelectAll()
    End Sub

    Private Sub txtJurisdictional_GotFocus(sender As Object, e As EventArgs) Handles txtJurisdictional.GotFocus
        Me.txtJurisdictional.SelectAll()
    End Sub

    Private Sub txt15HAreaCode_GotFocus(sender As Object, e As EventArgs) Handles txt15HAreaCode.GotFocus
        Me.txt15HAreaCode.SelectAll()
    End Sub

    Private Sub txt15HAOType_GotFocus(sender As Object, e As EventArgs) Handles txt15HAOType.GotFocus
        Me.txt15HAOType.SelectAll()
    End Sub

    Private Sub txt15HAONo_GotFocus(sender As Object, e As EventArgs) Handles txt15HAONo.GotFocus
        Me.txt15HAONo.SelectAll()
    End Sub

    Private Sub txt15HRangeCode_GotFocus(sender As Object, e As EventArgs) Handles txt15HRangeCode.GotFocus
        Me.txt15HRangeCode.SelectAll()
    End Sub

    Private Sub txt15HPAreaCode_GotFocus(sender As Object, e As EventArgs) Handles txt15HPAreaCode.GotFocus
        Me.txt15HPAreaCode.SelectAll()
    End Sub

    Private Sub txt15HPAOType_GotFocus(sender As Object, e As EventArgs) Handles txt15HPAOType.GotFocus
        Me.txt15HPAOType.SelectAll()
    End Sub

    Private Sub txt15HPAONo_GotFocus(sender As Object, e As EventArgs) Handles txt15HPAONo.GotFocus
        Me.txt15HPAONo.SelectAll()
    End Sub

    Private Sub txt15HPRangeCode_GotFocus(sender As Object, e As EventArgs) Handles txt15HPRangeCode.GotFocus
        Me.txt15HPRangeCode.SelectAll()
    End Sub

    Private Sub txtEstimatedTotalIncomeFromSources_GotFocus(sender As Object, e As EventArgs) Handles txtEstimatedTotalIncomeFromSources.GotFocus
        Me.txtEstimatedTotalIncomeFromSources.SelectAll()
    End Sub

    Private Sub txtEstimatedIncome_GotFocus(sender As Object, e As EventArgs) Handles txtEstimatedIncome.GotFocus
        Me.txtEstimatedIncome.SelectAll()
    End Sub

    Private Sub txt15HName_GotFocus(sender As Object, e As EventArgs) Handles txt15HName.GotFocus
        Me.txt15HName.SelectAll()
    End Sub

    Private Sub txt15HPreviousYear_GotFocus(sender As Object, e As EventArgs) Handles txt15HPreviousYear.GotFocus
        Me.txt15HPreviousYear.SelectAll()
    End Sub

    Private Sub txt15HAssessementYear_GotFocus(sender As Object, e As EventArgs) Handles txt15HAssessementYear.GotFocus
        Me.txt15HAssessementYear.SelectAll()
    End Sub

    Private Sub txt15HPlace_GotFocus(sender As Object, e As EventArgs) Handles txt15HPlace.GotFocus
        Me.txt15HPlace.SelectAll()
    End Sub

    Private Sub txt15HDate11_GotFocus(sender As Object, e As EventArgs) Handles txt15HDate11.GotFocus
        Me.txt15HDate11.SelectAll()
    End Sub

    Private Sub txt15HNameOfPerson_GotFocus(sender As Object, e As EventArgs) Handles txt15HNameOfPerson.GotFocus
        Me.txt15HNameOfPerson.SelectAll()
    End Sub

    Private Sub txt15HPANOfPerson_GotFocus(sender As Object, e As EventArgs) Handles txt15HPANOfPerson.GotFocus
        Me.txt15HPANOfPerson.SelectAll()
    End Sub

    Private Sub txt15HAddress_GotFocus(sender As Object, e As EventArgs) Handles txt15HAddress.GotFocus
        Me.txt15HAddress.SelectAll()
    End Sub

    Private Sub txt15hTAN_GotFocus(sender As Object, e As EventArgs) Handles txt15hTAN.GotFocus
        Me.txt15hTAN.SelectAll()
    End Sub

    Private Sub txt15HEmail2_GotFocus(sender As Object, e As EventArgs) Handles txt15HEmail2.GotFocus
        Me.txt15HEmail2.SelectAll()
    End Sub

    Private Sub txt15HSTD2_GotFocus(sender As Object, e As EventArgs) Handles txt15HSTD2.GotFocus
        Me.txt15HSTD2.SelectAll()
    End Sub

    Private Sub txt15HTelephone2_GotFocus(sender As Object, e As EventArgs) Handles txt15HTelephone2.GotFocus
        Me.txt15HTelephone2.SelectAll()
    End Sub

    Private Sub txt15HMobile2_GotFocus(sender As Object, e As EventArgs) Handles txt15HMobile2.GotFocus
        Me.txt15HMobile2.SelectAll()
    End Sub

    Private Sub txt15HMobile_GotFocus(sender As Object, e As EventArgs) Handles txt15HMobile.GotFocus
        Me.txt15HMobile.SelectAll()
    End Sub

    Private Sub txtDateOfDeclaration2_GotFocus(sender As Object, e As EventArgs) Handles txtDateOfDeclaration2.GotFocus
        Me.txtDateOfDeclaration2.SelectAll()
    End Sub

    Private Sub txtAmountOfIncome2_GotFocus(sender As Object, e As EventArgs) Handles txtAmountOfIncome2.GotFocus
        Me.txtAmountOfIncome2.SelectAll()
    End Sub

    Private Sub txtDateOfIncome_GotFocus(sender As Object, e As EventArgs) Handles txtDateOfIncome.GotFocus
        Me.txtDateOfIncome.SelectAll()
    End Sub

    Private Sub txtPeriod2_GotFocus(sender As Object, e As EventArgs) Handles txtPeriod2.GotFocus
        Me.txtPeriod2.SelectAll()
    End Sub

    ''' <summary>
    ''' The name ends in 2 but the Handles clause binds this handler to txt15HNSCDateOfDeclaration;
    ''' the Handles clause, not the name, decides which control it serves.
    ''' </summary>
    Private Sub txt15HNSCDateOfDeclaration2_GotFocus(sender As Object, e As EventArgs) Handles txt15HNSCDateOfDeclaration.GotFocus
        Me.txt15HNSCDateOfDeclaration.SelectAll()
    End Sub

    Private Sub txt15HAccountNo2_GotFocus(sender As Object, e As EventArgs) Handles txt15HAccountNo2.GotFocus
        Me.txt15HAccountNo2.SelectAll()
    End Sub

    Private Sub txt15HCommissioner_GotFocus(sender As Object, e As EventArgs) Handles txt15HCommissioner.GotFocus
        Me.txt15HCommissioner.SelectAll()
    End Sub

    Private Sub txt15HPlace2_GotFocus(sender As Object, e As EventArgs) Handles txt15HPlace2.GotFocus
        Me.txt15HPlace2.SelectAll()
    End Sub

    Private Sub txt15hDate2_GotFocus(sender As Object, e As EventArgs) Handles txt15hDate2.GotFocus
        Me.txt15hDate2.SelectAll()
    End Sub

    ''' <summary>
    ''' Only clears the screen and deletes nothing; because lblID becomes -1, the next save is
    ''' treated as a new declaration.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        ResetForm()
    End Sub

    ''' <summary>
    ''' Saves the header first and then each grid in a fixed order, with the button disabled so a
    ''' second click cannot start another save meanwhile. On any error the message shows and
    ''' execution resumes at L0, which re-enables the button; the remaining saves are skipped and no
    ''' success message appears.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo L1
        btnSave.Enabled = False
        ' Read before any save call runs; a blank label and a "-1" label both count as new, for
        ' instance right after ResetForm.
        Dim blnNewRecord As Boolean = (lblID.Text = "" Or lblID.Text = "-1")
        SaveForm15H()
        SaveForm15HShares()
        SaveForm15HSecurities()
        SaveForm15HSums()
        SaveForm15HUnits()
        SaveForm15HAccounts()
        ' An lblID of "" or "-1" before the save meant a new declaration (SaveForm15H has set lblID
        ' since). The saved list is then reloaded and its last item selected.
        If blnNewRecord Then
            FillCombo()
            ' Picks the final entry of the reloaded list; with three saved declarations that is
            ' index 2.
            cbo15HSaved.SelectedIndex = cbo15HSaved.Items.Count - 1
        End If
        btnSave.Enabled = True
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
L0:     btnSave.Enabled = True
        Exit Sub
L1:     MsgBox("Error at frmForm15H : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Builds a fresh report from Reports\Form15H.rpt under the program folder, fills it through
    ''' Populate15H and shows it in frmPreview's viewer. The earlier ReportToView is discarded, not
    ''' reused, so each preview is built anew at the click.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        Dim pageMargins As CrystalDecisions.Shared.PageMargins

        ' The block applies only when blnETDSStandard is False and the license type is
        ' LIC_VERSION; even then only the ETDS_STANDARD product is stopped, and every other
        ' product falls through the empty Case Else and continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If
        ' The typed margins are stored under the key "Form15H" only when a margin box changed
        ' since the last store. Clearing the flag keeps the next preview or print from writing the
        ' same values again.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form15H", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        ReportToView.Load(Application.StartupPath & "\Reports\Form15H.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Populate15H()
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        ' Val reads the leading number of each box and gives 0 when there is none, so "10" becomes
        ' 567 and "abc" becomes 0. The right and bottom margins are never set here and keep the
        ' structure's default of zero.
        With pageMargins
            .leftMargin = Val(txtLeft.Text) * 56.7
            .topMargin = Val(txtTop.Text) * 56.7
        End With
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)
        ' The viewer gets its source before frmPreview is shown, so the window opens with the
        ' report already loaded.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:     Exit Sub
L1:     MsgBox("Error at frmForm15H : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' A change in either margin box marks the margins as unstored; the next preview or print saves
    ''' them once and clears the flag.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Runs the same license check, margin store, load and margin setup as the preview, but sets
    ''' the orientation before Populate15H. No report source is handed to frmPrint here; the loaded
    ''' document stays in ReportToView.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        Dim pageMargins As CrystalDecisions.Shared.PageMargins

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form15H", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument()
        ReportToView.Load(Application.StartupPath & "\Reports\Form15H.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.[Shared].PaperOrientation.Portrait
        Populate15H()
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.[Shared].PaperSize.PaperA4
        With pageMargins
            .leftMargin = Val(txtLeft.Text) * 56.7
            .topMargin = Val(txtTop.Text) * 56.7
        End With
        ReportToView.PrintOptions.ApplyPageMargins(pageMargins)
        frmPrint.Show()
L0:     Exit Sub
L1:     MsgBox("Error at frmForm15H : btnPrint_Click" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Loads cbo15HNameOfAssessee with this assessee's deductees, one item per distinct PAN and
    ''' name pair, shown by name with the PAN as the value. It skips rows whose HideFlag is set, and
    ''' a null HideFlag counts as 0. CheckedChanged fires on both checking and unchecking, and the
    ''' handler never tests Checked, so the list reloads either way.
    ''' </summary>
    Private Sub optDeductee_CheckedChanged(sender As Object, e As EventArgs) Handles optDeductee.CheckedChanged
        On Error GoTo L1
        Dim strSQL As String
        Dim dtTemp As DataTable = New DataTable

        ' With no assessee number the handler leaves before blnLoadList is set or the combo is
        ' cleared, so the current list stays. A non-numeric label makes CLng fail, which lands in
        ' the error message.
        If lblAssesseeNo.Text = "" Then Exit Sub
        blnLoadList = True
        ' Clearing the source first means a query with no rows leaves the combo empty rather than
        ' showing the previous list.
        cbo15HNameOfAssessee.DataSource = Nothing
        DataGateway.CheckDatabaseConnection()
        ' ISNULL and IFNULL are the non-MySQL and MySQL spellings of the same test that turns a
        ' null HideFlag into 0.
        If blnIsMySql = False Then
            strSQL = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & CLng(lblAssesseeNo.Text).ToString & " And ISNULL(HideFlag,0) = 0  Order by DeducteeName"
        Else
            strSQL = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & CLng(lblAssesseeNo.Text).ToString & " And IFNULL(HideFlag,0) = 0  Order by DeducteeName"
        End If

        dtTemp = GetTable(strSQL)
        If dtTemp.Rows.Count > 0 Then
            cbo15HNameOfAssessee.DisplayMember = dtTemp.Columns("DeducteeName").ColumnName
            cbo15HNameOfAssessee.ValueMember = dtTemp.Columns("PAN").ColumnName
            cbo15HNameOfAssessee.DataSource = dtTemp
            cbo15HNameOfAssessee.SelectedIndex = -1
        End If
L0:     blnLoadList = False
        Exit Sub
L1:     MsgBox("Error at frmForm15H  : optDeductee_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the same combo with every assessee whose HideFlag is 0 or null, ordered by name, with
    ''' AssesseeNo as the value. Unlike the deductee list, it is not filtered by lblAssesseeNo; the
    ''' label only decides whether to load at all.
    ''' </summary>
    Private Sub optAssessee_CheckedChanged(sender As Object, e As EventArgs) Handles optAssessee.CheckedChanged
        On Error GoTo L1
        Dim strSQL As String
        Dim dtTemp As DataTable = New DataTable

        ' The typed text is cleared even when the handler exits on the next line.
        cbo15HNameOfAssessee.Text = ""
        If lblAssesseeNo.Text = "" Then Exit Sub
        blnLoadList = True
        cbo15HNameOfAssessee.DataSource = Nothing
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            strSQL = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0   Order by Assessee_Name"
        Else
            strSQL = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Ifnull(HideFlag,0)=0   Order by Assessee_Name"
        End If

        dtTemp = GetTable(strSQL)
        If dtTemp.Rows.Count > 0 Then
            cbo15HNameOfAssessee.DisplayMember = dtTemp.Columns("Assessee_Name").ColumnName
            cbo15HNameOfAssessee.ValueMember = dtTemp.Columns("AssesseeNo").ColumnName
            cbo15HNameOfAssessee.DataSource = dtTemp
            cbo15HNameOfAssessee.SelectedIndex = -1
        End If
L0:     blnLoadList = False
        Exit Sub
L1:     MsgBox("Error at frmForm15H  : optAssessee_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell's text only when that cell is selected and not
    ''' locked, so locked cells keep their content. Enter and every other key are left to the grid's
    ''' own handling. The four grids below repeat the same logic for their own sheets.
    ''' </summary>
    Private Sub spr15HAccount_KeyDown(sender As Object, e As KeyEventArgs) Handles spr15HAccount.KeyDown
        Dim intRow, intCol As Integer

        intRow = spr15HAccount_Sheet1.ActiveRowIndex
        intCol = spr15HAccount_Sheet1.ActiveColumnIndex

        ' Escape is handled exactly like Delete here, so it blanks the cell rather than only
        ' ending an edit.
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If spr15HAccount_Sheet1.IsSelected(intRow, intCol) And Not spr15HAccount_Sheet1.Cells(intRow, intCol).Locked Then
                spr15HAccount_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'do nothing
        End If

    End Sub

    Private Sub spr15HSecurities_KeyDown(sender As Object, e As KeyEventArgs) Handles spr15HSecurities.KeyDown
        Dim intRow, intCol As Integer

        intRow = spr15HSecurities_Sheet1.ActiveRowIndex
        intCol = spr15HSecurities_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If spr15HSecurities_Sheet1.IsSelected(intRow, intCol) And Not spr15HSecurities_Sheet1.Cells(intRow, intCol).Locked Then
                spr15HSecurities_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'do nothing
        End If
    End Sub

    Private Sub spr15HShares_KeyDown(sender As Object, e As KeyEventArgs) Handles spr15HShares.KeyDown
        Dim intRow, intCol As Integer

        intRow = spr15HShares_Sheet1.ActiveRowIndex
        intCol = spr15HShares_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If spr15HShares_Sheet1.IsSelected(intRow, intCol) And Not spr15HShares_Sheet1.Cells(intRow, intCol).Locked Then
                spr15HShares_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'do nothing
        End If
    End Sub

    Private Sub spr15HSums_KeyDown(sender As Object, e As KeyEventArgs) Handles spr15HSums.KeyDown
        Dim intRow, intCol As Integer

        intRow = spr15HSums_Sheet1.ActiveRowIndex
        intCol = spr15HSums_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If spr15HSums_Sheet1.IsSelected(intRow, intCol) And Not spr15HSums_Sheet1.Cells(intRow, intCol).Locked Then
                spr15HSums_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'do nothing
        End If
    End Sub

    Private Sub spr15HUnits_KeyDown(sender As Object, e As KeyEventArgs) Handles spr15HUnits.KeyDown
        Dim intRow, intCol As Integer

        intRow = spr15HUnits_Sheet1.ActiveRowIndex
        intCol = spr15HUnits_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If spr15HUnits_Sheet1.IsSelected(intRow, intCol) And Not spr15HUnits_Sheet1.Cells(intRow, intCol).Locked Then
                spr15HUnits_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        ElseIf e.KeyCode = Keys.Enter Then
            'do nothing
        End If
    End Sub
End Class
