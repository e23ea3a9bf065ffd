' Fills, clears and saves a Form 15H declaration, lists the saved declarations and builds the
' Crystal Reports document for preview or print. FillFromMaster copies assessee details from
' frmAssesseeIndex. ResetForm blanks every field and sets lblID to -1, the marker btnSave_Click
' reads as a new record. Saving calls SaveForm15H and then SaveForm15HIncome, and FillCombo then
' reloads cbo15HSaved. Preview and print share one flow: license check, store the margins if they
' were edited, load the report, Populate15H, apply the margins. The shared flag blnLoadList is
' raised while a list is rebound and lowered on every exit path.
Imports CrystalDecisions.Shared
Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads the controls of the frmAssesseeIndex default instance directly, so that form's values
    ''' must already be loaded. Status index 0 takes the name from strAssesseeName; any other status
    ''' takes txtPRNAme.
    ''' </summary>
    Private Sub FillFromMaster()
        'Fill data from Master form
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
        ' Takes the four characters starting at index 5 of lblFY. A text such as "2023-2024" gives
        ' "2024", so the field becomes "31/03/2024". Text shorter than 9 characters throws, and
        ' this method has no error handler.
        txt15HPreviousYear.Text = "31/03/" & lblFY.Text.Substring(5, 4)
        txt15HAssessementYear.Text = lblAY.Text
        txt15HMobile.Text = frmAssesseeIndex.txtMobile1.Text
        ' This field gets strAssesseeName whatever the status, unlike txt15HName above.
        txtNameOfAssessee.Text = strAssesseeName

        txt15HDOB.Text = frmAssesseeIndex.mskDOB.Text
    End Sub

    ''' <summary>
    ''' strTempID is an ID to reselect after the reload. With no ID the selection is cleared.
    ''' </summary>
    Private Sub FillCombo(Optional ByVal strTempID As String = "")

        'FILLCOMBO() - It fills the combo box named cbo15HSaved with the
        '              list of saved Form 15H declarations

        On Error GoTo FillCombo_Error
        Dim strSql As String
        Dim tb As New DataTable
        ' Stays True until FillCombo_Exit, which both the normal path and the error path (through
        ' Resume) reach.
        blnLoadList = True

        CheckDatabaseConnection()
        checkForm15HTable()

        ' Lists only declarations for the current lnAssesseeNo and the exact FY text in lblFY.
        ' Each entry is shown as name and PAN joined by " - ".
        strSql = "Select ID,concat(NameOfAssessee , ' - ', + PAN) as Name From TDS_Form15HNew where AssesseeNo=" & lnAssesseeNo.ToString & " And FY ='" & lblFY.Text & "'"
        tb = Connect.GetTable(strSql)

        ' With no rows the combo keeps whatever DataSource it had before.
        If tb.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource, so the binding uses the
            ' right columns from the start.
            cbo15HSaved.DisplayMember = "Name"
            cbo15HSaved.ValueMember = "ID"
            cbo15HSaved.DataSource = tb
            If strTempID <> "" Then
                ' IDs are compared as strings. If none matches, the combo keeps the index the
                ' binding gave it.
                For i As Integer = 0 To tb.Rows.Count - 1 Step 1
                    If strTempID = tb.Rows(i).Item("ID").ToString Then
                        cbo15HSaved.SelectedIndex = i
                    End If
                Next
            Else
                ' -1 leaves the combo showing no saved declaration.
                cbo15HSaved.SelectedIndex = -1
            End If
        End If

FillCombo_Exit:
        blnLoadList = False
        Exit Sub

FillCombo_Error:
        MsgBox("Error at frmForm15H : Fillcombo " & vbNewLine & Err.Description, vbInformation)
        Resume FillCombo_Exit
    End Sub

    Private Sub ResetForm()


        ' -1 marks the form as a new, unsaved declaration; btnSave_Click checks for this value.
        lblID.Text = -1
        txtNameOfAssessee.Text = ""

        txt15HPAN.Text = ""
        txt15HName.Text = ""
        txt15HArea.Text = ""
        txt15Hflat.Text = ""
        txt15HRoad.Text = ""
        txt15HPIN.Text = ""
        txtNameOfPremises.Text = ""
        cboAssessedTax.SelectedIndex = -1
        txtLatestAYAssessed.Text = ""
        txtEstimatedDeclarationIncome.Text = ""
        txtEstimatedTotalPIIncome.Text = ""
        txtTotalNoOf15H.Text = ""
        txtAgrAmtOfIncome15H.Text = ""
        txtAmountOfIncomePaid.Text = ""
        cmb15HState.SelectedIndex = -1
        txt15HRoad.Text = ""
        txt15HTown.Text = ""
        txt15HTelephone.Text = ""
        txt15HSTD.Text = ""
        txt15HMobile.Text = ""
        txt15HEmail.Text = ""
        txt15HPreviousYear.Text = ""
        txt15HPlace.Text = ""
        txt15HNameOfPerson.Text = ""
        txt15HPANOfPerson.Text = ""
        txt15HAddress.Text = ""
        txt15hTAN.Text = ""
        txt15HEmail2.Text = ""
        txt15HSTD2.Text = ""
        txt15HTelephone2.Text = ""
        txt15HMobile2.Text = ""
        txtAmountOfIncomePaid.Text = ""
        txt15HPlace2.Text = ""
        txtEstimatedDeclarationIncome.Text = ""
        txt15HAssessementYear.Text = ""
        ' Date fields get the mask's empty pattern rather than an empty string.
        txtDateOfDeclarationReceived.Text = "__/__/____"
        txtDateOfIncomecredited.Text = "__/__/____"
        txt15hDate2.Text = "__/__/____"
        txt15HDate11.Text = "__/__/____"
        txt15HDOB.Text = "__/__/____"
        ' Clears the income sheet from row 0, column 0 across its full row and column count.
        sprIncome_Sheet1.ClearRange(0, 0, sprIncome_Sheet1.RowCount, sprIncome_Sheet1.ColumnCount, True)
    End Sub
    ''' <summary>
    ''' Each GotFocus handler below selects the whole text, so typing replaces the value instead of
    ''' inserting into it.
    ''' </summary>
    Private Sub txt15HPAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPAN.GotFocus
        txt15HPAN.SelectAll()
    End Sub
    Private Sub txt15HDOB_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HDOB.GotFocus
        txt15HDOB.SelectAll()
    End Sub

    Private Sub txt15Hflat_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15Hflat.GotFocus
        txt15Hflat.SelectAll()
    End Sub
    Private Sub txtNameOfPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfPremises.GotFocus
        txtNameOfPremises.SelectAll()
    End Sub
    Private Sub txt15HRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HRoad.GotFocus
        txt15HRoad.SelectAll()
    End Sub
    Private Sub txt15HArea_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HArea.GotFocus
        txt15HArea.SelectAll()
    End Sub
    Private Sub txt15HTown_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HTown.GotFocus
        txt15HTown.SelectAll()
    End Sub
    Private Sub txt15HPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPIN.GotFocus
        txt15HPIN.SelectAll()
    End Sub
    Private Sub txt15HSTD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HSTD.GotFocus
        txt15HSTD.SelectAll()
    End Sub
    Private Sub txt15HTelephone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HTelephone.GotFocus
        txt15HTelephone.SelectAll()
    End Sub

    ''' <summary>
    ''' The Handles clause binds this to txtEstimatedDeclarationIncome; the method name does not
    ''' decide which control it serves. The same holds for the handlers at 202, 206 and 210.
    ''' </summary>
    Private Sub txtEstimatedTotalIncomeFromSources_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstimatedDeclarationIncome.GotFocus
        txtEstimatedDeclarationIncome.SelectAll()
    End Sub
    Private Sub txt15HName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HName.GotFocus
        txt15HName.SelectAll()
    End Sub
    Private Sub txt15HPreviousYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPreviousYear.GotFocus
        txt15HPreviousYear.SelectAll()
    End Sub


    Private Sub txt15HAssessementYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HAssessementYear.GotFocus
        txt15HAssessementYear.SelectAll()
    End Sub
    Private Sub txt15HPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPlace.GotFocus
        txt15HPlace.SelectAll()
    End Sub

    Private Sub txt15HDate11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HDate11.GotFocus
        txt15HDate11.SelectAll()
    End Sub
    Private Sub txt15HNameOfPerson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HNameOfPerson.GotFocus
        txt15HNameOfPerson.SelectAll()
    End Sub
    Private Sub txt15HPANOfPerson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPANOfPerson.GotFocus
        txt15HPANOfPerson.SelectAll()
    End Sub
    Private Sub txt15HAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HAddress.GotFocus
        txt15HAddress.SelectAll()
    End Sub
    Private Sub txt15hTAN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15hTAN.GotFocus
        txt15hTAN.SelectAll()
    End Sub
    Private Sub txt15HEmail2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HEmail2.GotFocus
        txt15HEmail2.SelectAll()
    End Sub
    Private Sub txt15HSTD2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HSTD2.GotFocus
        txt15HSTD2.SelectAll()
    End Sub

    Private Sub txt15HTelephone2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HTelephone2.GotFocus
        txt15HTelephone2.SelectAll()
    End Sub
    Private Sub txt15HMobile2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HMobile2.GotFocus
        txt15HMobile2.SelectAll()
    End Sub
    Private Sub txt15HMobile_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HMobile.GotFocus
        txt15HMobile.SelectAll()
    End Sub

    Private Sub txtDateOfDeclaration2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateOfDeclarationReceived.GotFocus
        txtDateOfDeclarationReceived.SelectAll()
    End Sub

    Private Sub txtAmountOfIncome2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountOfIncomePaid.GotFocus
        txtAmountOfIncomePaid.SelectAll()
    End Sub

    Private Sub txt15HNSCDateOfDeclaration2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateOfIncomecredited.GotFocus
        txtDateOfIncomecredited.SelectAll()
    End Sub
    Private Sub txt15HPlace2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15HPlace2.GotFocus
        txt15HPlace2.SelectAll()
    End Sub
    Private Sub txt15hDate2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txt15hDate2.GotFocus
        txt15hDate2.SelectAll()
    End Sub

    ''' <summary>
    ''' Only clears the fields. cbo15HSaved is not reloaded, so the saved list stays as it was.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetForm()
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        On Error GoTo btnSave_Click_Error
        Dim strID As String
        ' Disabled so a second click cannot start another save while this one runs.
        ' btnSave_Click_Exit re-enables it on both the success and error paths.
        btnSave.Enabled = False
        ' The declaration is saved before its income rows. An error in either jumps to the
        ' handler, skipping the list refresh and the success message.
        SaveForm15H()
        SaveForm15HIncome()

        strID = lblID.Text
        ' An empty or "-1" lblID is treated as a newly added declaration.
        If lblID.Text = "" Or lblID.Text = "-1" Then

            FillCombo()

            ' Selects the last row the query returned, taken here to be the declaration just
            ' added.
            cbo15HSaved.SelectedIndex = cbo15HSaved.Items.Count - 1

        Else
            ' For an existing declaration, the list is reloaded and the same ID is reselected.
            FillCombo(strID)
        End If
        btnSave.Enabled = True
        MsgBox("Data Saved Successfully")

btnSave_Click_Exit:
        btnSave.Enabled = True
        Exit Sub

btnSave_Click_Error:
        MsgBox("Error at frmForm15H : btnSave_Click " & vbNewLine & Err.Description, vbInformation)
        Resume btnSave_Click_Exit

    End Sub
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        'preview Section
        On Error GoTo btnPreview_Click_Error

        ' The check applies only when blnETDSStandard is False and the license type is
        ' LIC_VERSION. Within that case, only the ETDS_STANDARD product is stopped, with a
        ' message.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", vbInformation)
                    Exit Sub
            End Select
        End If

        ' Margins are stored under "Form15HNew" only after txtLeft or txtTop has changed since the
        ' last preview or print. Val turns non-numeric text into 0.
        If blnMarginChange Then
            AddUpdateMargin("Form15HNew", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        ' PageMargins is a structure, so fields never set here (right and bottom) stay 0.
        Dim rptPaperSetings As CrystalDecisions.Shared.PageMargins

        'Populate Report
        'CREATE INSTANCE OF REPORT DOCUMENT
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ' The report file is expected in a Reports folder beside the executable.
        ReportToView.Load(Application.StartupPath & "\Reports\Form15HNew.rpt", OpenReportMethod.OpenReportByDefault)
        ' Called after Load so it works on the freshly loaded document held in ReportToView.
        Populate15H()

        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        ' Multiplies by 56.7, roughly 1440 twips ÷ 25.4 mm, which turns millimetres into twips.
        ' For example, 10 becomes 567.
        rptPaperSetings.leftMargin = Val(txtLeft.Text) * 56.7
        rptPaperSetings.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(rptPaperSetings)
        ' The viewer on frmPreview is bound to the prepared report before the form is shown.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView

        frmPreview.Show()

btnPreview_Click_Exit:
        Exit Sub

btnPreview_Click_Error:
        MsgBox("Error at frmForm15H : btnPreview_Click " & vbNewLine & Err.Description, vbInformation)
        Resume btnPreview_Click_Exit

    End Sub

    ''' <summary>
    ''' Any edit, including one that restores the old value, flags the margins for saving on the
    ''' next preview or print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Same flow as btnPreview_Click, but no viewer is bound here. frmPrint is shown with
    ''' ReportToView already loaded, populated and sized.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        'Print Section
        On Error GoTo btnPrint_Click_Error
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. You can not Preview Or Print Certificate generated in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", vbInformation)
                    Exit Sub
            End Select
        End If

        If blnMarginChange Then
            AddUpdateMargin("Form15HNew", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If

        Dim rptPaperSetings As CrystalDecisions.Shared.PageMargins

        'Populate Report
        'CREATE INSTANCE OF REPORT DOCUMENT
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form15HNew.rpt", OpenReportMethod.OpenReportByDefault)
        ReportToView.PrintOptions.PaperOrientation = PaperOrientation.Portrait
        Populate15H()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        rptPaperSetings.leftMargin = Val(txtLeft.Text) * 56.7
        rptPaperSetings.topMargin = Val(txtTop.Text) * 56.7

        ReportToView.PrintOptions.ApplyPageMargins(rptPaperSetings)

        frmPrint.Show()

btnPrint_Click_Exit:
        Exit Sub

btnPrint_Click_Error:
        MsgBox("Error at frmForm15H : btnPrint_Click" & vbNewLine & Err.Description, vbInformation)
        Resume btnPrint_Click_Exit
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    ''' <summary>
    ''' CheckedChanged fires when the option is cleared as well as when it is set, so this reload
    ''' also runs as the user switches to optAssessee.
    ''' </summary>
    Private Sub optDeductee_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optDeductee.CheckedChanged

        'OPTDEDUCTEE_CHECKEDCHANGED() - It Fills Deductee List

        On Error GoTo optDeductee_CheckedChanged_Error

        Dim strSql As String
        Dim tb As New DataTable

        ' Returns before blnLoadList is raised, so no reset is needed on this path.
        If lblAssesseeNo.Text = "" Then Exit Sub

        blnLoadList = True
        ' Unbinding first means a failed or empty query leaves the combo empty rather than holding
        ' the previous list.
        cbo15HNameOfAssessee.DataSource = Nothing

        'Open Database Connection
        CheckDatabaseConnection()

        'Populating Deductee List

        If blnIsMySql = False Then
            ' ISNULL serves SQL Server and IFNULL serves MySQL. Both treat a null HideFlag as 0,
            ' so rows with no flag are listed. Distinct drops repeated PAN/name pairs.
            strSql = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And ISNULL(HideFlag,0) = 0  Order by DeducteeName"
        Else
            strSql = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text & " And IFNULL(HideFlag,0) = 0  Order by DeducteeName"
        End If

        tb = Connect.GetTable(strSql)

        If tb.Rows.Count > 0 Then
            cbo15HNameOfAssessee.DataSource = tb
            ' The combo shows the deductee name and returns the PAN as SelectedValue.
            cbo15HNameOfAssessee.DisplayMember = tb.Columns("DeducteeName").ColumnName
            cbo15HNameOfAssessee.ValueMember = tb.Columns("PAN").ColumnName
            ' No deductee is preselected after binding.
            cbo15HNameOfAssessee.SelectedIndex = -1
        End If


optDeductee_CheckedChanged_Exit:
        blnLoadList = False
        Exit Sub

optDeductee_CheckedChanged_Error:
        MsgBox("Error at frmForm15H  : optDeductee_CheckedChanged " & vbNewLine & Err.Description, vbInformation)
        Resume optDeductee_CheckedChanged_Exit
    End Sub

    ''' <summary>
    ''' Also runs when the option is cleared, because CheckedChanged fires both ways.
    ''' </summary>
    Private Sub optAssessee_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles optAssessee.CheckedChanged

        'OPTASSESSEE_CHECKEDCHANGED() -  It Fills Assessee List

        On Error GoTo optAssessee_CheckedChanged_Error
        Dim strSql As String
        Dim tb As New DataTable

        ' Cleared before the lblAssesseeNo check, so the text is blanked even when no list is
        ' loaded.
        cbo15HNameOfAssessee.Text = ""

        If lblAssesseeNo.Text = "" Then Exit Sub

        blnLoadList = True
        cbo15HNameOfAssessee.DataSource = Nothing

        'Open Database Connection
        CheckDatabaseConnection()

        'Populating Assessee's list
        If blnIsMySql = False Then
            ' Lists every assessee whose HideFlag is not set; lblAssesseeNo only gates the reload
            ' and does not filter it. Nulls are handled as in the deductee query.
            strSql = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0   Order by Assessee_Name"
        Else
            strSql = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where IFnull(HideFlag,0)=0   Order by Assessee_Name"
        End If
        tb = Connect.GetTable(strSql)

        If tb.Rows.Count > 0 Then
            cbo15HNameOfAssessee.DisplayMember = tb.Columns("Assessee_Name").ColumnName
            ' In this mode SelectedValue is an AssesseeNo. In deductee mode it is a PAN, so code
            ' reading the value must know which option is checked.
            cbo15HNameOfAssessee.ValueMember = tb.Columns("AssesseeNo").ColumnName
            cbo15HNameOfAssessee.DataSource = tb
            ' Leaves no assessee selected once the list is bound.
            cbo15HNameOfAssessee.SelectedIndex = -1
        End If

optAssessee_CheckedChanged_Exit:
        ' Lowered on both the normal and error exits, since Resume returns here.
        blnLoadList = False
        Exit Sub

optAssessee_CheckedChanged_Error:
        MsgBox("Error at frmForm15H  : optAssessee_CheckedChanged " & vbNewLine & Err.Description, vbInformation)
        Resume optAssessee_CheckedChanged_Exit

    End Sub

End Class
