' Backs the correction form's own buttons and fields: it opens an instruction page in the shared
' browser form, prints through a Crystal Reports template or a PDF routine, lists saved pending
' forms, clears every field, and copies data from the assessee index form into the fields. Data
' flows one way, from frmAssesseeIndex controls and strAssesseeName into this form's controls;
' nothing here writes back to them. lblID holds the current record id, -1 for a new one, and
' blnMarginChange records margin edits so printing can store them. FillCombo binds the pending
' list, and choosing an entry puts its ID into lblID before LoadNewPANForm runs. Most remaining
' handlers swap button images on hover or select a box's text on entry.
Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

#Region "Manual Functions"
    Private Sub btnInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstruction.Click
        ' Any failure while showing or navigating the browser is skipped, so the cursor reset at
        ' the end still runs.
        On Error Resume Next
        Me.Cursor = Cursors.WaitCursor
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/pan/InstructionsCorr.html#instruct_corr")
        ' These loops block this handler until the page has loaded. DoEvents keeps pumping
        ' messages, so the window still repaints and other event handlers can run during the wait.
        While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        End While

        ' Wait for the WebBrowser control to complete loading the page
        While frmWeb.WebBrowser1.ReadyState <> WebBrowserReadyState.Complete
            Application.DoEvents()
        End While

        ' The wait cursor stays on until the browser reports a completed ready state.
        Me.Cursor = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        ' Printing is refused only when blnETDSStandard is False, the license type is the licensed
        ' version and the product is the standard product. Any other combination falls through to
        ' printing.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' The checkbox picks the path: checked uses the Crystal report template with on-screen
        ' margins, unchecked hands off to the PDF routine.
        If chkViewOldForm.Checked = True Then
            ' Margins are stored under the "PANCorrection" key only when a margin box was edited.
            ' Val turns non-numeric text into 0.
            If blnMarginChange = True Then Report.AddUpdateMargin("PANCorrection", Val(txtLeft.Text), Val(txtTop.Text))

            ' The previous document is dropped, and a new one is loaded from the Reports folder
            ' beside the executable, so each print starts from the template.
            Report.ReportToView = Nothing
            Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument
            Report.ReportToView.Load(Application.StartupPath & "\Reports\PANCorrection.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
            ' Filling happens after the template is loaded and before paper size and margins are
            ' applied.
            PopulatePANCorrection()
            Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
            Dim pgMargins As CrystalDecisions.Shared.PageMargins
            ' 56.7 converts millimetres to twips, since 1440 twips per inch divided by 25.4 mm
            ' gives about 56.7. A left margin of 10 therefore becomes 567 twips.
            pgMargins.leftMargin = Val(txtLeft.Text) * 56.7
            pgMargins.topMargin = Val(txtTop.Text) * 56.7
            Report.ReportToView.PrintOptions.ApplyPageMargins(pgMargins)
            ' The loaded and filled Report.ReportToView is what frmPrint is left to display.
            frmPrint.Show()
        Else
            PopulatePANCorrectionPDF()
        End If


L0:
        Exit Sub
' Shows the error text, then resumes at L0, which exits without retrying.
L1:
        MsgBox("Error at frmPANCorrectionForm : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub cboPendingPAN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboPendingPAN.SelectedIndexChanged
        ' Skips the calls that fire while the combo has no selection, is still being bound (the
        ' row object's type name shows as the text), or is empty.
        If cboPendingPAN.SelectedIndex = -1 Then Exit Sub
        If cboPendingPAN.Text = "System.Data.DataRowView" Then Exit Sub
        If cboPendingPAN.Text = "" Then Exit Sub

        ' Each item is a row from FillCombo's query, so column 0 is ID. It is kept as text in
        ' lblID for LoadNewPANForm.
        lblID.Text = cboPendingPAN.Items(cboPendingPAN.SelectedIndex)(0).ToString
        LoadNewPANForm()
    End Sub

    Private Sub FillCombo()
        On Error GoTo L1
        Dim strSQLStmt As String
        Dim tblTDS As New DataTable

        DataGateway.CheckDatabaseConnection()

        ' Lists saved forms for this assessee and financial year. The assessee number goes through
        ' Val, so blank or non-numeric text queries number 0. The year has backslashes and single
        ' quotes doubled so it stays inside the SQL string literal.
        strSQLStmt = "Select ID,NameOnPANCard From TDS_NewPANForm where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & Replace(Replace(lblFY.Text, "\", "\\"), "'", "''") & "'"
        tblTDS = Connect.GetTable(strSQLStmt)

        ' With no rows the combo keeps whatever it was bound to before.
        If tblTDS.Rows.Count > 0 Then
            ' Display and value members are set before DataSource, so the binding picks them up at
            ' once. Selecting index 0 afterwards raises SelectedIndexChanged, which loads the
            ' first listed form.
            cboPendingPAN.DisplayMember = "NameOnPANCard"
            cboPendingPAN.ValueMember = "ID"
            cboPendingPAN.DataSource = tblTDS
            cboPendingPAN.SelectedIndex = 0
        End If
L0:
        Exit Sub
L1:
        ' Reports the failure and resumes at L0. The combo is left as it was before the failure.
        MsgBox("Error at frmPANCorrection : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        ResetForm()
    End Sub

    ''' <summary>
    ''' Returns the form to a blank new record. The only field not cleared to empty is the place,
    ''' which takes the index form's city.
    ''' </summary>
    Private Sub ResetForm()

        ' -1 marks the record as new. The integer becomes the text "-1".
        lblID.Text = -1
        txtPAN.Text = ""
        txtLastName.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtCardName.Text = ""
        txtFatherLastName.Text = ""
        txtFatherFirstName.Text = ""
        txtFatherMiddleName.Text = ""
        txtMotherFirstName.Text = ""
        txtMotherLastName.Text = ""
        txtMotherMiddleName.Text = ""
        ' Setting the mask's prompt pattern leaves the date of birth with no digits entered.
        mskDOB.Text = "__/__/____"
        txtOffName.Text = ""
        txtOffFlat.Text = ""
        txtOffPremises.Text = ""
        txtRoad.Text = ""
        txtOffTaluka.Text = ""
        txtOffDist.Text = ""
        txtOffPIN.Text = ""
        cboState.SelectedIndex = -1
        txtCountry.Text = ""
        txtCountryCode.Text = ""
        txtSTDCode.Text = ""
        txtPhone.Text = ""
        txtemailID.Text = ""
        txtAADHAARnumber.Text = ""
        txtPAN1.Text = ""
        txtPAN2.Text = ""
        txtPAN3.Text = ""
        txtName.Text = ""
        txtCapacity.Text = ""
        txtNoOfDoc.Text = ""
        txtPLACE.Text = frmAssesseeIndex.txtCity.Text

        ' Every checkbox and both communication-address options are cleared, so no sex, prefix or
        ' address choice remains selected.
        chk1.Checked = False
        chkPrefix1.Checked = False
        chkPrefix2.Checked = False
        chkPrefix3.Checked = False
        chkPrefix4.Checked = False
        chk2.Checked = False
        chk3.Checked = False
        chk4.Checked = False
        chkSexMale.Checked = False
        chkSexFemale.Checked = False
        chk5.Checked = False
        chk6.Checked = False
        chk7.Checked = False
        optCommAddr1.Checked = False
        optCommAddr2.Checked = False
        chk8.Checked = False
        chk9.Checked = False
        chk10.Checked = False
        chk11.Checked = False
        chk12.Checked = False
        chkFatherName.Checked = False
        chkMotherName.Checked = False

    End Sub

    ''' <summary>
    ''' Every hover/leave pair follows this pattern: hover shows frmAssesseeIndex.btnImage.Image,
    ''' and leaving restores that control's BackgroundImage. Changing that control changes the look
    ''' of every button here.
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

    Private Sub btnInstruction_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstruction.MouseHover
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnInstruction_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstruction.MouseLeave
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnNew_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseHover
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnNew_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNew.MouseLeave
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnOnlineForm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOnlineForm.MouseHover
        btnOnlineForm.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnOnlineForm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOnlineForm.MouseLeave
        btnOnlineForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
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

    ''' <summary>
    ''' Selecting all on entry lets typing replace the whole value. The same pattern is used for the
    ''' text boxes further down.
    ''' </summary>
    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        ' Any text change, typed or set by code, raises the flag that btnPrint_Click reads before
        ' saving margins.
        blnMarginChange = True
    End Sub
    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Copies only the office address. District is built as "City, District", and country is
    ''' written as "India".
    ''' </summary>
    Private Sub btnFillFromAI_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromAI.Click
        txtOffName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtOffFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtOffPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtOffTaluka.Text = frmAssesseeIndex.txtArea.Text
        txtOffDist.Text = frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        txtOffPIN.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtCountry.Text = "India"
    End Sub

    Private Sub btnFillFromAI_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromAI.MouseHover
        btnFillFromAI.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnFillFromAI_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromAI.MouseLeave
        btnFillFromAI.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub txtAADHAARnumber_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAADHAARnumber.Enter
        txtAADHAARnumber.SelectAll()
    End Sub
    Private Sub txtCapacity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacity.Enter
        txtCapacity.SelectAll()
    End Sub
    Private Sub txtCardName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCardName.Enter
        txtCardName.SelectAll()
    End Sub
    Private Sub txtCountry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountry.Enter
        txtCountry.SelectAll()
    End Sub
    Private Sub txtCountryCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCountryCode.Enter
        txtCountryCode.SelectAll()
    End Sub
    Private Sub txtemailID_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtemailID.Enter
        txtemailID.SelectAll()
    End Sub
    Private Sub txtFatherFirstName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherFirstName.Enter
        txtFatherFirstName.SelectAll()
    End Sub
    Private Sub txtFatherLastName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherLastName.Enter
        txtFatherLastName.SelectAll()
    End Sub
    Private Sub txtFatherMiddleName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFatherMiddleName.Enter
        txtFatherMiddleName.SelectAll()
    End Sub
    Private Sub txtFirstName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirstName.Enter
        txtFirstName.SelectAll()
    End Sub
    Private Sub txtLastName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLastName.Enter
        txtLastName.SelectAll()
    End Sub
    Private Sub txtMiddleName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMiddleName.Enter
        txtMiddleName.SelectAll()
    End Sub
    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub
    Private Sub txtNoOfDoc_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNoOfDoc.Enter
        txtNoOfDoc.SelectAll()
    End Sub
    Private Sub txtOffDist_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffDist.Enter
        txtOffDist.SelectAll()
    End Sub
    Private Sub txtOffFlat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffFlat.Enter
        txtOffFlat.SelectAll()
    End Sub
    Private Sub txtOffName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffName.Enter
        txtOffName.SelectAll()
    End Sub
    Private Sub txtOffPIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffPIN.Enter
        txtOffPIN.SelectAll()
    End Sub
    Private Sub txtOffPremises_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffPremises.Enter
        txtOffPremises.SelectAll()
    End Sub
    Private Sub txtOffTaluka_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOffTaluka.Enter
        txtOffTaluka.SelectAll()
    End Sub
    Private Sub txtPAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub
    Private Sub txtPAN1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN1.Enter
        txtPAN1.SelectAll()
    End Sub
    Private Sub txtPAN2_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN2.Enter
        txtPAN2.SelectAll()
    End Sub
    Private Sub txtPAN3_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAN3.Enter
        txtPAN3.SelectAll()
    End Sub
    Private Sub txtPhone_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPhone.Enter
        txtPhone.SelectAll()
    End Sub
    Private Sub txtPLACE_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPLACE.Enter
        txtPLACE.SelectAll()
    End Sub
    Private Sub txtRoad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub
    Private Sub txtSTDCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTDCode.Enter
        txtSTDCode.SelectAll()
    End Sub
    Private Sub btnFillFromMaster_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.Click
        ' The three-element array is replaced by Split's result, whose size depends on the number
        ' of words.
        Dim arr(3) As String

        ' Individuals get name parts from the index form's separate name boxes. Every other status
        ' has the single assessee name cut into fixed-width parts.
        If frmAssesseeIndex.cboStatus.Text = "Individual" Then

            txtName.Text = strAssesseeName
            txtLastName.Text = frmAssesseeIndex.txtLName.Text
            txtFirstName.Text = frmAssesseeIndex.txtFName.Text
            txtMiddleName.Text = frmAssesseeIndex.txtMName.Text

            ' Fill Father's Name
            arr = Split(frmAssesseeIndex.txtFatherName.Text, " ", 3, vbTextCompare)
            ' With fewer than three words the higher indexes do not exist, so the boxes for the
            ' missing parts are cleared. Error skipping is turned on here and stays in force for
            ' the rest of the procedure.
            On Error Resume Next
            ' Split with a limit of 3 puts the first word in last name, the second in first name,
            ' and all remaining words together in middle name. For "A B C D" the parts are "A",
            ' "B" and "C D".
            txtFatherLastName.Text = arr(0)
            txtFatherFirstName.Text = If(UBound(arr) >= 1, arr(1), "")
            txtFatherMiddleName.Text = If(UBound(arr) >= 2, arr(2), "")
            ' The father's-name box is ticked for every individual, whether or not the father's
            ' name was blank.
            chkFatherName.Checked = True
        Else
            'Firm / Company
            txtName.Text = strAssesseeName
            ' Capacity is derived from status. Statuses not listed leave txtCapacity holding its
            ' earlier value.
            Select Case frmAssesseeIndex.cboStatus.Text
                Case "HUF"
                    txtCapacity.Text = "Karta"
                Case "Private Company", "Public Company"
                    txtCapacity.Text = "Director"
                Case "Firm", "Professional Firm", "Unregistered Firm"
                    txtCapacity.Text = "Partner"
                Case "AOP (Trusts)"
                    txtCapacity.Text = "Trustee"
            End Select

            ' The name is cut into 22-character parts at positions 1–22, 23–44 and 45–66, and
            ' anything past 66 characters is dropped. A 50-character name gives 22, 22 and 6
            ' characters, and a name of 22 characters or fewer leaves first and middle empty
            ' because Mid past the end returns "".
            txtLastName.Text = Strings.Left(strAssesseeName, 22)
            txtFirstName.Text = Mid(strAssesseeName, 23, 22)
            txtMiddleName.Text = Mid(strAssesseeName, 45, 22)
        End If

        ' The card name is the whole assessee name with outer spaces removed, whatever the status.
        txtCardName.Text = Trim(strAssesseeName)
        Select Case frmAssesseeIndex.cboStatus.Text
            Case "Individual"
                ' Only the first letter of the gender is checked. "M" and "F" each set one prefix
                ' box and the matching sex box, and any other value sets neither.
                Select Case Strings.Left(frmAssesseeIndex.cboGender.Text, 1)
                    Case "M"
                        chkPrefix1.Checked = True
                        chkSexMale.Checked = True
                    Case "F"
                        chkPrefix2.Checked = True
                        chkSexFemale.Checked = True
                End Select

            ' Only the exact status "Firm" sets this prefix. "Professional Firm" and "Unregistered
            ' Firm" do not.
            Case "Firm"
                chkPrefix4.Checked = True
        End Select

        ' The same two values are copied again further down from the same sources.
        txtSTDCode.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text

        txtOffName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtOffFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtOffPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text

        txtOffTaluka.Text = frmAssesseeIndex.txtArea.Text
        ' Unlike btnFillFromAI_Click, the district box gets the city alone.
        txtOffDist.Text = frmAssesseeIndex.txtCity.Text
        txtOffPIN.Text = frmAssesseeIndex.mskPIN.Text
        cboState.Text = frmAssesseeIndex.cboState.Text

        ' Country and country code are fixed values, written in upper case here.
        txtCountry.Text = "INDIA"

        txtemailID.Text = frmAssesseeIndex.txtEmail1.Text
        txtSTDCode.Text = frmAssesseeIndex.txtSTD1.Text
        txtPhone.Text = frmAssesseeIndex.txtPhone1.Text
        txtAADHAARnumber.Text = frmAssesseeIndex.txtAadhaarNo.Text
        txtCountryCode.Text = "+91"
        ' The date is copied as masked text, so the two masks must share the same layout for the
        ' digits to land in place.
        mskDOB.Text = frmAssesseeIndex.mskDOB.Text

        ' The place is overwritten with the index form's city, the same default ResetForm uses.
        txtPLACE.Text = frmAssesseeIndex.txtCity.Text
    End Sub

    Private Sub txtAadharName_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtAadharName.TextChanged

    End Sub
#End Region
End Class
