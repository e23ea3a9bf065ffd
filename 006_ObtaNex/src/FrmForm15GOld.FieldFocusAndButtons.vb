' Handles focus and button events on a Form 15G entry screen. Every text box selects its whole
' contents when it gets focus, so typing replaces the old value. lblID carries the record state
' between the buttons: New sets it to "-1", and Save treats "" or "-1" as a new record. Save then
' runs SaveForm15G and five further save routines in a fixed order, and reloads the saved list for
' a new record. Preview stores changed margins, loads and fills the report and shows it in
' frmPreview, while the two option buttons rebind cboNameOfAssessee to either the current
' assessee's deductees (value PAN) or all assessees (value AssesseeNo), keeping blnListLoad True
' during the rebind.
Partial Public Class FrmForm15GOld
    Inherits System.Windows.Forms.Form

    Private Sub txtPremises_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPremises.GotFocus
        txtPremises.SelectAll()
    End Sub

    Private Sub txtArea_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.GotFocus
        txtArea.SelectAll()
    End Sub

    ''' <summary>
    ''' The Handles clause, not the method name, decides which box a handler serves, so this one
    ''' serves txtCity.
    ''' </summary>
    Private Sub txtCityt_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub

    Private Sub txtPIN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPIN.GotFocus
        txtPIN.SelectAll()
    End Sub

    Private Sub txtRoad_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.GotFocus
        txtRoad.SelectAll()
    End Sub


    Private Sub txtEmail_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtNameOfBusiness_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfBusiness.GotFocus
        txtNameOfBusiness.SelectAll()
    End Sub

    Private Sub txtSTD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTD.GotFocus
        txtSTD.SelectAll()
    End Sub

    Private Sub txtTelephone_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelephone.GotFocus
        txtTelephone.SelectAll()
    End Sub

    Private Sub txtWard_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWard.GotFocus
        txtWard.SelectAll()
    End Sub

    Private Sub txtMobile_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobile.GotFocus
        txtMobile.SelectAll()
    End Sub

    Private Sub txtPresentWard_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPresentWard.GotFocus
        txtPresentWard.SelectAll()
    End Sub

    Private Sub txtresi_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtresi.GotFocus
        txtresi.SelectAll()
    End Sub

    Private Sub txtLastAssessement_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastAssessement.GotFocus
        txtLastAssessement.SelectAll()
    End Sub

    Private Sub txtAOCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAOCode.GotFocus
        txtAOCode.SelectAll()
    End Sub

    Private Sub txtAONo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAONo.GotFocus
        txtAONo.SelectAll()
    End Sub

    Private Sub txtAOType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAOType.GotFocus
        txtAOType.SelectAll()
    End Sub

    Private Sub txtRangeCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRangeCode.GotFocus
        txtRangeCode.SelectAll()
    End Sub

    Private Sub txtPAOCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAOCode.GotFocus
        txtPAOCode.SelectAll()
    End Sub

    Private Sub txtPAONo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAONo.GotFocus
        txtPAONo.SelectAll()
    End Sub

    Private Sub txtPAOType_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAOType.GotFocus
        txtPAOType.SelectAll()
    End Sub

    Private Sub txtPRangeCode_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPRangeCode.GotFocus
        txtPRangeCode.SelectAll()
    End Sub

    Private Sub txtEstimatedTotalIncomeFromSources_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEstimatedTotalIncomeFromSources.GotFocus
        txtEstimatedTotalIncomeFromSources.SelectAll()
    End Sub

    Private Sub txtJurisdictional_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtJurisdictional.GotFocus
        txtJurisdictional.SelectAll()
    End Sub

    Private Sub txtETotalIncome_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtETotalIncome.GotFocus
        txtETotalIncome.SelectAll()
    End Sub

    Private Sub txtName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtEndingYear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEndingYear.GotFocus
        txtEndingYear.SelectAll()
    End Sub

    Private Sub txtAssessementYear2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessementYear2.GotFocus
        txtAssessementYear2.SelectAll()
    End Sub

    Private Sub txtAssessementyearD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAssessementyearD.GotFocus
        txtAssessementyearD.SelectAll()
    End Sub

    Private Sub txtPreviousyear_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPreviousyear.GotFocus
        txtPreviousyear.SelectAll()
    End Sub

    Private Sub txtplace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtplace.GotFocus
        txtplace.SelectAll()
    End Sub

    Private Sub txtDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate.GotFocus
        txtDate.SelectAll()
    End Sub

    Private Sub txtNameOfPerson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfPerson.GotFocus
        txtNameOfPerson.SelectAll()
    End Sub

    Private Sub txtPanOfPerson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPanOfPerson.GotFocus
        txtPanOfPerson.SelectAll()
    End Sub

    Private Sub txtAddress_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.GotFocus
        txtAddress.SelectAll()
    End Sub

    Private Sub txtTANOfPerson_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTANOfPerson.GotFocus
        txtTANOfPerson.SelectAll()
    End Sub

    Private Sub txtAmountOfIncome_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAmountOfIncome.GotFocus
        txtAmountOfIncome.SelectAll()
    End Sub

    Private Sub txtDateofdeclaration_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateofdeclaration.GotFocus
        txtDateofdeclaration.SelectAll()
    End Sub

    Private Sub txtSTD2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTD2.GotFocus
        txtSTD2.SelectAll()
    End Sub

    Private Sub txtTelephone2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelephone2.GotFocus
        txtTelephone2.SelectAll()
    End Sub

    Private Sub txtEmail2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail2.GotFocus
        txtEmail2.SelectAll()
    End Sub

    Private Sub txtmobile2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtmobile2.GotFocus
        txtmobile2.SelectAll()
    End Sub

    Private Sub txtdateofdeclaration2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtdateofdeclaration2.GotFocus
        txtdateofdeclaration2.SelectAll()
    End Sub

    Private Sub txtDateofIncomecredited_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDateofIncomecredited.GotFocus
        txtDateofIncomecredited.SelectAll()
    End Sub

    Private Sub txtperiod_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtperiod.GotFocus
        txtperiod.SelectAll()
    End Sub

    Private Sub txtaccountnumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtaccountnumber.GotFocus
        txtaccountnumber.SelectAll()
    End Sub

    Private Sub txtcom2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtcom2.GotFocus
        txtcom2.SelectAll()
    End Sub

    Private Sub txtplace2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtplace2.GotFocus
        txtplace2.SelectAll()
    End Sub

    Private Sub txtDate2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDate2.GotFocus
        txtDate2.SelectAll()
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ' Setting "-1" before ResetForm marks the next save as an insert, because btnSave_Click
        ' reads "" and "-1" alike as a new record.
        lblID.Text = "-1"
        ResetForm()
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Any failure in the saves jumps to L1, shows the message and resumes at L0, so the button
        ' is re-enabled on every path; saves that finished before the failure are not undone here.
        On Error GoTo L1
        ' While disabled the button ignores further clicks, until one of the paths below enables
        ' it again.
        btnSave.Enabled = False
        ' Must be read before the saves run, because once they have run lblID no longer shows
        ' whether the record was new.
        Dim blnNewRecord As Boolean = (lblID.Text = "" Or lblID.Text = "-1")
        ' An error in any of these six calls skips every call after it, so the order decides which
        ' parts were written when a save fails.
        SaveForm15G()
        SaveForm15GShares()
        SaveForm15GSecurities()
        SaveForm15GSums()
        SaveForm15GUnits()
        SaveForm15GAccounts()
        ' An empty or "-1" ID marked a form that was new before this save (SaveForm15G has set
        ' lblID since). The list is reloaded, and the last entry is taken to be the form just saved.
        If blnNewRecord Then
            FillCombo()
            cboSavedList.SelectedIndex = cboSavedList.Items.Count - 1
        End If

        btnSave.Enabled = True
        MsgBox("Data Saved Successfully")
L0:
        btnSave.Enabled = True
        Exit Sub
L1:
        MsgBox("Error at frmForm15G : btnSave_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        Dim Margin As CrystalDecisions.Shared.PageMargins

        ' Preview is blocked only when both conditions hold and LicenseProduct is ETDS_STANDARD;
        ' every other product falls through the empty Case Else and continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. You can not Preview Or Print Forms in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
                Case Else

            End Select
        End If

        ' Margins are stored under "Form15G" only when blnMarginChange is set. The flag is then
        ' cleared, so later previews skip the write until it is set again.
        If blnMarginChange = True Then
            AddUpdateMargin("Form15G", Val(txtLeft.Text), Val(txtTop.Text))
            blnMarginChange = False
        End If
        ' A report from an earlier preview is closed and disposed before a new ReportDocument is
        ' created, so repeated previews do not keep old documents open.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
        ReportToView.Load(Application.StartupPath + "\Reports\Form15G.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        ' Populate15G runs after Load, once ReportToView refers to the newly loaded document, and
        ' before orientation, paper size and margins are applied.
        Populate15G()
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ' Val reads the leading number in the text, so an empty box gives 0. For example, "10"
        ' gives CInt(567) = 567, and "1.5" gives 85.05, which CInt rounds to 85.
        Margin.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        Margin.topMargin = CInt(Val(txtTop.Text) * 56.7)
        ReportToView.PrintOptions.ApplyPageMargins(Margin)
        ' Show returns at once, and ReportToView stays open for the viewer until the next preview
        ' closes and disposes it.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15G : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' CheckedChanged fires both when this option becomes checked and when it is cleared, so the
    ''' list is rebuilt on either change.
    ''' </summary>
    Private Sub optDeducteDetails_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optDeducteDetails.CheckedChanged
        On Error GoTo L1
        Dim strSQLQuery As String
        Dim tblPerson As New DataTable
        ' With no assessee loaded the method returns before touching the combo or blnListLoad, and
        ' the current list stays as it is.
        If lblAssesseeNo.Text = "" Then Exit Sub
        cboNameOfAssessee.DataSource = Nothing

        ' blnListLoad stays True only while the combo is rebound; L0 resets it on both the normal
        ' path and the error path.
        blnListLoad = True
        DataGateway.CheckDatabaseConnection()
        ' The first query uses ISNULL for SQL Server and the second uses IFNULL for MySQL;
        ' otherwise the two queries are the same.
        If blnIsMySql = False Then
            ' CLng(Val(...)) turns the assessee number into a number before it goes into the SQL
            ' text, so "42" becomes 42. Rows whose HideFlag is NULL count as 0 and are listed.
            strSQLQuery = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And ISNULL(HideFlag,0) = 0  Order by DeducteeName"
        Else
            strSQLQuery = "Select Distinct PAN,DeducteeName From TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And IfNULL(HideFlag,0) = 0  Order by DeducteeName"
        End If

        tblPerson = GetTable(strSQLQuery)
        ' When no rows come back the combo stays unbound, because DataSource was set to Nothing
        ' above.
        If tblPerson.Rows.Count > 0 Then
            cboNameOfAssessee.DataSource = tblPerson
            cboNameOfAssessee.DisplayMember = tblPerson.Columns.Item("DeducteeName").ColumnName
            cboNameOfAssessee.ValueMember = tblPerson.Columns.Item("PAN").ColumnName
            ' SelectedIndex -1 leaves no entry chosen after binding, and SelectedValue yields the
            ' PAN once the user picks a name.
            cboNameOfAssessee.SelectedIndex = -1
        End If
L0:
        blnListLoad = False

        Exit Sub
L1:
        MsgBox("Error at frmForm15G  : optDeducteDetails_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub optAssesseeIndex_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles optAssesseeIndex.CheckedChanged
        On Error GoTo L1
        Dim strSQLQuery As String
        Dim tblPerson As New DataTable
        ' Unlike in optDeducteDetails_CheckedChanged, the text is cleared before the assessee
        ' check, so it empties even when the method exits early.
        cboNameOfAssessee.Text = ""
        If lblAssesseeNo.Text = "" Then Exit Sub
        blnListLoad = True

        cboNameOfAssessee.DataSource = Nothing

        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            ' This lists every assessee that is not hidden, not only the one in lblAssesseeNo;
            ' here that label serves only as the guard above.
            strSQLQuery = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Isnull(HideFlag,0)=0  Order by Assessee_Name"
        Else
            strSQLQuery = "Select AssesseeNo,Assessee_Name From TDS_AssesseeInfo Where Ifnull(HideFlag,0)=0  Order by Assessee_Name"
        End If

        tblPerson = GetTable(strSQLQuery)
        If tblPerson.Rows.Count > 0 Then
            cboNameOfAssessee.DataSource = tblPerson
            cboNameOfAssessee.DisplayMember = tblPerson.Columns.Item("Assessee_Name").ColumnName
            ' The value member here is AssesseeNo, so the same combo yields an assessee number in
            ' this mode but a PAN in deductee mode.
            cboNameOfAssessee.ValueMember = tblPerson.Columns.Item("AssesseeNo").ColumnName
            cboNameOfAssessee.SelectedIndex = -1
        End If

' Both the normal path and the error path resume here, so the flag is always cleared once
' blnListLoad has been set.
L0:
        blnListLoad = False

        Exit Sub
L1:
        MsgBox("Error at frmForm15G  : optAssesseeIndex_CheckedChanged " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Class
