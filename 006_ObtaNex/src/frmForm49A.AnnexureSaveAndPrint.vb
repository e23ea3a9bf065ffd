' Handles the annexure part of the Form 49A screen: it saves annexure A, B and C fields to
' TDS_Form_No_49A_Annexure, shows one annexure panel at a time, and builds a Crystal report of the
' chosen annexure for preview or print. The radio buttons radA, radB and radC drive most of it.
' They pick the visible group box, the report section left unsuppressed, and the block of fields
' Populate49AAnnexure copies. Preview and print both rebuild the shared ReportToView in the same
' order: load the file, set section suppression, fill the text, then set A4 paper and margins
' before a viewer form takes it. Other handlers copy addresses from frmAssesseeIndex, open the
' online application page and pre-fill its applicant status, delete a record with its annexure,
' and swap button images on hover.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Friend Class frmForm49A
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Saves the fields of all three annexures, whichever one is showing, into one row keyed by
    ''' ID49A. An existing row is edited in place; otherwise a new row is built. Either way the
    ''' whole table goes back through UpdateDataSet together with the query that produced it.
    ''' </summary>
    Private Sub btnSaveAnnexure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveAnnexure.Click

        On Error GoTo Err_Handler
        ' With no form record loaded there is no ID to key the annexure row on, so nothing is
        ' saved.
        If lblID.Text = "" Then Exit Sub

        Dim Rs As DataTable = New DataTable
        Dim Rs1 As DataRow
        ' Val turns the label text into a number, so a label reading "12" gives ID49A=12 and
        ' non-numeric text gives 0.
        Dim sSQL As String = "Select * From TDS_Form_No_49A_Annexure Where ID49A=" & Val(lblID.Text)
        Dim sAssesseeName As String = strAssesseeName


        CheckDatabaseConnection()
        Rs = GetTable(sSQL)
        ' One row per ID49A is expected; when the query returns several, only the first is edited.
        If Rs.Rows.Count = 0 Then
            Rs1 = Rs.NewRow
        Else
            Rs1 = Rs.Rows(0)
        End If

        ' The key is written even on an existing row, so a newly built row also carries it.
        Rs1("ID49A") = Val(lblID.Text)
        Rs1("AssesseeName") = sAssesseeName
        Rs1("AssesseeNo") = Val(lblAssesseeNo.Text)
        Rs1("AVerName") = txtAVerName.Text
        Rs1("AVerFather") = txtAVFather.Text
        Rs1("AName") = txtAName.Text
        Rs1("AFatherName") = txtAFatherName.Text
        ' Masked-box text is stored as a string exactly as the control returns it; no date parsing
        ' happens here.
        Rs1("ADOB") = mskADOB.Text
        Rs1("AResAddress") = txtAResAddress.Text
        Rs1("AOfficeAddress") = txtAOfficeAddress.Text
        Rs1("APreviousName") = txtAPreviousName.Text
        Rs1("AIssuerAddress") = txtAIssuerAddress.Text
        Rs1("AIssuerName") = txtAIssuerName.Text
        Rs1("AIssuerDesignation") = txtAIssuerDesignation.Text
        Rs1("AIssuerDepartment") = txtADepartment.Text
        Rs1("AIssuerIDNo") = txtAIDCardNo.Text
        Rs1("AIssuerTelephone") = txtATelephone.Text
        Rs1("AIssuerMobile") = txtAMobile.Text
        Rs1("AIssuerPlace") = txtAPlace.Text
        Rs1("AIssuerDate") = mskADate.Text

        Rs1("BVerName") = txtBVerName.Text
        Rs1("BVerFather") = txtBVerFather.Text
        Rs1("BSince") = txtBSince.Text
        Rs1("BCompanyAddress") = txtBCompanyAddress.Text
        Rs1("BResAddress") = txtBResAddress.Text
        Rs1("BRegNo") = txtBRegNo.Text
        Rs1("BCompPAN") = txtBCompanyPAN.Text
        Rs1("BIssuerName") = txtBFullName.Text
        Rs1("BIssuerDesignation") = txtBDesignation.Text
        Rs1("BIssuerPAN") = txtBPAN.Text
        Rs1("BIssuerOfficeAddress") = txtBOfficeAddress.Text
        Rs1("BIssuerTelephone") = txtBTelephone.Text
        Rs1("BIssuerMobile") = txtBMobile.Text
        Rs1("BIssuerPlace") = txtBPlace.Text
        Rs1("BIssuerDate") = mskBDate.Text

        Rs1("CVerName") = txtCVerName.Text
        Rs1("CVerFather") = txtCVerFather.Text

        ''''Added for Saving AccountNo 
        Rs1("CAccountNo") = txtCAccountNo.Text

        Rs1("CIssuerName") = txtCName.Text
        Rs1("CIssuerDesignation") = txtCDesignation.Text
        Rs1("CIssuerPAN") = txtCPAN.Text
        Rs1("CIssuerAddress") = txtCOfficeAddress.Text
        Rs1("CIssuerTelephone") = txtCTelePhoneNo.Text
        ' Only this mobile number is trimmed before saving; the other phone fields keep any
        ' surrounding spaces.
        Rs1("CIssuerMobile") = txtCMobileNo.Text.Trim
        Rs1("CIssuerPlace") = txtCPlace.Text
        Rs1("CIssuerDate") = mskCDate.Text

        ' A row from NewRow is detached until it is added. An existing row already belongs to Rs,
        ' so it is only added in the new-record case.
        If (Rs.Rows.Count = 0) Then
            Rs.Rows.Add(Rs1)
        End If
        UpdateDataSet(sSQL, Rs)

' Both the normal path and the error path leave through this label. The handler below shows the
' error text, and Resume clears the error before exiting.
Err_NoRecord:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49A : btnSaveAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_NoRecord
    End Sub

    ''' <summary>
    ''' The handler does not test radA.Checked, so it runs when radA is unchecked as well as when it
    ''' is checked. Each of the three radio handlers places its own group box at left 18 with width
    ''' 855, brings it to the front and hides the other two.
    ''' </summary>
    Private Sub radA_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radA.CheckedChanged
        grpAnnexureA.Visible = True
        grpAnnexureA.Left = 18
        grpAnnexureA.Top = 37
        grpAnnexureA.Width = 855
        grpAnnexureA.Height = 526
        grpAnnexureA.BringToFront()
        grpAnnexureB.Visible = False
        grpAnnexureC.Visible = False

    End Sub

    Private Sub radB_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radB.CheckedChanged
        grpAnnexureB.Visible = True
        grpAnnexureB.Left = 18
        grpAnnexureB.Top = 35
        grpAnnexureB.Width = 855
        grpAnnexureB.Height = 522
        grpAnnexureB.BringToFront()
        grpAnnexureA.Visible = False
        grpAnnexureC.Visible = False
    End Sub

    Private Sub radC_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radC.CheckedChanged
        grpAnnexureC.Visible = True
        grpAnnexureC.Left = 18
        grpAnnexureC.Top = 37
        grpAnnexureC.Width = 855
        grpAnnexureC.Height = 524
        grpAnnexureC.BringToFront()

        grpAnnexureA.Visible = False
        grpAnnexureB.Visible = False
    End Sub
    ''' <summary>
    ''' Copies the on-screen fields of the checked annexure into named text objects of ReportToView,
    ''' so it must run after the report file has been loaded. Report object names do not always
    ''' match control names: txtBCompanyAddress feeds "txtBOfficeAddress", txtBOfficeAddress feeds
    ''' "txtBIssuerAddress", and several annexure C objects have no C prefix. Edits must follow the
    ''' report's own names.
    ''' </summary>
    Private Sub Populate49AAnnexure()
        If radA.Checked Then
            ' Once reached, Resume Next stays in force for the rest of the procedure. A text
            ' object missing from the report is skipped, and the remaining fields are still
            ' filled.
            On Error Resume Next 'Just to avoid error when no records are stored
            SetCrText(ReportToView, "txtAVerName", txtAVerName.Text)
            SetCrText(ReportToView, "txtAVerFather", txtAVFather.Text)
            SetCrText(ReportToView, "txtAFullName", txtAName.Text)
            SetCrText(ReportToView, "txtAFatherName", txtAFatherName.Text)
            SetCrText(ReportToView, "txtADOB", mskADOB.Text)
            SetCrText(ReportToView, "txtAResAddress", txtAResAddress.Text)
            SetCrText(ReportToView, "txtAOfficeAddress", txtAOfficeAddress.Text)
            SetCrText(ReportToView, "txtAPreviousName", txtAPreviousName.Text)
            SetCrText(ReportToView, "txtAIssuerName", txtAIssuerName.Text)


            SetCrText(ReportToView, "txtAIssuerDesignation", txtAIssuerDesignation.Text)

            ''Added for Department and IDCardNo
            SetCrText(ReportToView, "txtAIssuerDepartment", txtADepartment.Text)

            ' The ID card number goes to the object "txtAIDNo", not to a name built from the
            ' control.
            SetCrText(ReportToView, "txtAIDNo", txtAIDCardNo.Text)

            SetCrText(ReportToView, "txtATelephoneNo", txtATelephone.Text)
            SetCrText(ReportToView, "txtAMobileNo", txtAMobile.Text)
            SetCrText(ReportToView, "txtADate", mskADate.Text)
            SetCrText(ReportToView, "txtAPlace", txtAPlace.Text)
            SetCrText(ReportToView, "txtAIssuerAddress", txtAIssuerAddress.Text)
        End If

        If radB.Checked Then
            On Error Resume Next 'Just to avoid error when no records are stored
            SetCrText(ReportToView, "txtBVerName", txtBVerName.Text)
            SetCrText(ReportToView, "txtBVerFather", txtBVerFather.Text)
            SetCrText(ReportToView, "txtBSince", txtBSince.Text)
            ' Company address fills the report's "txtBOfficeAddress"; the issuer's office address
            ' fills "txtBIssuerAddress" further down.
            SetCrText(ReportToView, "txtBOfficeAddress", txtBCompanyAddress.Text)
            SetCrText(ReportToView, "txtBResAddress", txtBResAddress.Text)
            SetCrText(ReportToView, "txtBRegNo", txtBRegNo.Text)
            SetCrText(ReportToView, "txtBPAN", txtBCompanyPAN.Text)
            SetCrText(ReportToView, "txtBIssuerName", txtBFullName.Text)
            SetCrText(ReportToView, "txtBIssuerDesignation", txtBDesignation.Text)
            SetCrText(ReportToView, "txtBIssuerPAN", txtBPAN.Text)
            SetCrText(ReportToView, "txtBIssuerAddress", txtBOfficeAddress.Text)
            SetCrText(ReportToView, "txtBIssuerTelephone", txtBTelephone.Text)
            ' This annexure B object is named without the B prefix, unlike its neighbours.
            SetCrText(ReportToView, "txtIssuerMobileNo", txtBMobile.Text)
            SetCrText(ReportToView, "txtBDate", mskBDate.Text)
            SetCrText(ReportToView, "txtBPlace", txtBPlace.Text)
        End If

        If radC.Checked Then
            On Error Resume Next 'Just to avoid error when no records are stored
            SetCrText(ReportToView, "txtCVerName", txtCVerName.Text)
            SetCrText(ReportToView, "txtCVerFather", txtCVerFather.Text)

            SetCrText(ReportToView, "txtCAccountNo", txtCAccountNo.Text)
            SetCrText(ReportToView, "txtCIssuerName", txtCName.Text)
            ' These annexure C objects are addressed without a C prefix.
            SetCrText(ReportToView, "txtIssuerDesignation", txtCDesignation.Text)
            SetCrText(ReportToView, "txtIssuerPAN", txtCPAN.Text)
            SetCrText(ReportToView, "txtIssuerOfficeAddress", txtCOfficeAddress.Text)
            SetCrText(ReportToView, "txtIssuerTelephone", txtCTelePhoneNo.Text)
            SetCrText(ReportToView, "txtIssuerMobile", txtCMobileNo.Text)
            ' The masked date text is printed as it stands in the control.
            SetCrText(ReportToView, "txtCDate", mskCDate.Text)
            SetCrText(ReportToView, "txtCPlace", txtCPlace.Text)

        End If

    End Sub

    ''' <summary>
    ''' Rebuilds ReportToView from the report file on every click, so section and margin settings
    ''' from an earlier preview do not carry over.
    ''' </summary>
    Private Sub btnPreviewAnnexure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexure.Click
        On Error GoTo Err_Handler
        'If Margin is changed then Update the Margin Setting
        If blnMarginChange Then
            ' Margins are stored under the key "Form49AAnnexure" only when txtLeft or txtTop was
            ' edited, as flagged by blnMarginChange.
            AddUpdateMargin("Form49AAnnexure", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ' The previous report is closed and disposed before a new one takes its place.
        If ReportToView IsNot Nothing Then
            ReportToView.Close()
            ReportToView.Dispose()
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The path is relative to the program folder, so the Reports folder must sit beside the
        ' executable. A missing file raises an error that Err_Handler reports.
        ReportToView.Load(Application.StartupPath & "\Reports\Form49AAnnexure.rpt")

        ' Exactly one of AnnexA, AnnexB and AnnexC is left visible, matching the checked radio
        ' button, and AnnexD is suppressed in every branch. If no radio button is checked, the
        ' sections keep the suppression saved in the report file.
        If radA.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True

        ElseIf radB.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True

        ElseIf radC.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True
        End If

        ' Text is filled after the section choice; only the checked annexure's fields are written.
        Populate49AAnnexure()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim PgMargin As CrystalDecisions.Shared.PageMargins

        ' Crystal page margins are measured in twips, and 56.7 twips make a millimetre, so the
        ' boxes are read as millimetres: typing 10 gives 567. Empty or non-numeric text gives 0.
        ' Right and bottom stay at the structure's default of 0.
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)

        ' The viewer reads from ReportToView itself, so that object must stay alive while
        ' frmPreview is open.
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()

Err_NoRecord:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49A : btnPreviewAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_NoRecord
    End Sub

    ''' <summary>
    ''' Prepares ReportToView in the same steps as the preview and then opens frmPrint instead of
    ''' the viewer.
    ''' </summary>
    Private Sub btnPrintAnnexure_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAnnexure.Click
        On Error GoTo Err_Handler
        'If Margin is changed then Update the Margin Setting
        If blnMarginChange Then
            AddUpdateMargin("Form49AAnnexure", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\Form49AAnnexure.rpt")

        ' Same section choice as the preview: one annexure shown, AnnexD always hidden, and no
        ' change if no radio button is checked.
        If radA.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True

        ElseIf radB.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True

        ElseIf radC.Checked Then
            ReportToView.ReportDefinition.Sections("AnnexA").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexB").SectionFormat.EnableSuppress = True
            ReportToView.ReportDefinition.Sections("AnnexC").SectionFormat.EnableSuppress = False
            ReportToView.ReportDefinition.Sections("AnnexD").SectionFormat.EnableSuppress = True
        End If

        Populate49AAnnexure()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4

        Dim PgMargin As CrystalDecisions.Shared.PageMargins

        ' Same millimetre-to-twip scaling as the preview, so 15 in txtTop gives a top margin of
        ' about 850 twips.
        PgMargin.leftMargin = Val(txtLeft.Text) * 56.7
        PgMargin.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(PgMargin)

        ' frmPrint is shown only after ReportToView is fully prepared.
        frmPrint.Show()

Err_NoRecord:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49A : btnPrintAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_NoRecord

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit, even retyping the same value, marks the margins as changed, so the next preview or
    ''' print saves them.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Copies the assessee's address from the open frmAssesseeIndex form into the residence fields.
    ''' The district box always joins city and district with ", ", so City "Nagpur" and District
    ''' "Nagpur" gives "Nagpur, Nagpur".
    ''' </summary>
    Private Sub cmdResAddFill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdResAddFill1.Click
        txtResFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtResPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtResPO.Text = frmAssesseeIndex.txtRoad.Text
        txtResTaluka.Text = frmAssesseeIndex.txtArea.Text
        txtResDist.Text = frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        txtResState.Text = frmAssesseeIndex.cboState.Text
        txtResPIN.Text = frmAssesseeIndex.mskPIN.Text
    End Sub

    ''' <summary>
    ''' Unlike the residence copy, city and district are joined only when they differ, and equal
    ''' values are written once. City "Nagpur" with District "Nagpur" gives "Nagpur". When both are
    ''' empty, txtOffDist keeps whatever it already held.
    ''' </summary>
    Private Sub cmdOffAddFill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOffAddFill1.Click
        txtOfficeName.Text = frmAssesseeIndex.txtOfficeName.Text
        txtOffFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtOffPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtOffPO.Text = frmAssesseeIndex.txtRoad.Text
        txtOffTaluka.Text = frmAssesseeIndex.txtArea.Text
        If frmAssesseeIndex.txtCity.Text <> frmAssesseeIndex.txtDistrict.Text Then
            txtOffDist.Text = frmAssesseeIndex.txtCity.Text & ", " & frmAssesseeIndex.txtDistrict.Text
        Else
            If frmAssesseeIndex.txtCity.Text <> "" Then
                txtOffDist.Text = frmAssesseeIndex.txtCity.Text
            ElseIf frmAssesseeIndex.txtDistrict.Text <> "" Then
                txtOffDist.Text = frmAssesseeIndex.txtDistrict.Text
            End If
        End If
        txtOffState.Text = frmAssesseeIndex.cboState.Text
        txtOffPIN.Text = frmAssesseeIndex.mskPIN.Text
    End Sub

    ''' <summary>
    ''' The representative address takes the assessee's flat into txtRepPremises, premises into
    ''' txtRepPO, city into txtRepTaluka and district into txtRepDist. Road and area are not copied
    ''' here.
    ''' </summary>
    Private Sub cmdRepAddFill1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdRepAddFill1.Click
        txtRepPremises.Text = frmAssesseeIndex.txtFlat.Text
        txtRepPO.Text = frmAssesseeIndex.txtPremises.Text
        txtRepTaluka.Text = frmAssesseeIndex.txtCity.Text
        txtRepDist.Text = frmAssesseeIndex.txtDistrict.Text
        txtRepState.Text = frmAssesseeIndex.cboState.Text
        txtRepPIN.Text = frmAssesseeIndex.mskPIN.Text
    End Sub

    ''' <summary>
    ''' Opens the form instructions page through the shell, and any failure to start the process is
    ''' ignored by Resume Next.
    ''' </summary>
    Private Sub btnInstruction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnInstruction.Click
        On Error Resume Next
        Shell("explorer https://tin.tin.nsdl.com/pan/Instructions49A.html#instruct_form49A", vbNormalFocus)
    End Sub

    ''' <summary>
    ''' Opens the online application page in frmWeb and waits for it to finish loading. It then sets
    ''' the applicant status from the checked box and clicks the page's submit element.
    ''' </summary>
    Private Sub btnOnlineForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOnlineForm.Click
        On Error Resume Next
        ' Only a licensed copy whose product is ETDS_STANDARD, and with blnETDSStandard not set,
        ' is stopped here with a message; every other combination continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Online Form Submission available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' The wait cursor covers the page load. Under Resume Next a failing line is skipped, so
        ' the reset at the end still runs.
        Me.Cursor = Cursors.WaitCursor
        frmWeb.Show()
        frmWeb.BringToFront()
        frmWeb.WebBrowser1.Navigate("https://tin.tin.nsdl.com/pan/form49A.html")
        ' Two waits pump Windows messages with DoEvents: first until the browser stops reporting
        ' busy, then until its ready state is Complete. This way GetElementById runs on the loaded
        ' page.
        Do While frmWeb.WebBrowser1.IsBusy
            Application.DoEvents()
        Loop
        Do Until frmWeb.WebBrowser1.ReadyState = WebBrowserReadyState.Complete
            Application.DoEvents()
        Loop

        ' Each checked box writes its letter into PAN_APPLCNT_STATUS in turn, so with several
        ' checked the last in this order wins. For example, chkIndividual and chkCompany both
        ' checked leaves "C". With none checked, the page's own value stays.
        If chkIndividual.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "P")
        End If
        If chkPartnershipFirm.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "F")
        End If
        If chkBOI.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "B")
        End If
        If chkHUF.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "H")
        End If
        If chkAOP.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "A")
        End If
        If chkLocalAuthority.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "L")
        End If
        If chkCompany.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "C")
        End If
        If chkTrusts.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "T")
        End If
        If chkAJP.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "J")
        End If
        If chkGovernment.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "G")
        End If
        If chkLtdPartnership.Checked Then
            frmWeb.WebBrowser1.Document.GetElementById("PAN_APPLCNT_STATUS").SetAttribute("Value", "E")
        End If

        ' If the page has no element with this id, Resume Next skips only this line and the cursor
        ' is still restored.
        frmWeb.WebBrowser1.Document.GetElementById("submit").InvokeMember("click")
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Deletes the form row from TDS_Form49A and its annexure rows from TDS_Form_No_49A_Annexure,
    ''' both keyed by the ID in lblID. FillCombo then refreshes the list.
    ''' </summary>
    Private Sub btnDeleteForm_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteForm.Click
        On Error GoTo Err_Handler
        If lblID.Text = "" Then Exit Sub

        ' Nothing is deleted unless the user answers Yes; the prompt names the PAN shown in
        ' cboPendingPAN.
        If MsgBox("Do you want to delete Form No. 49A information for " & cboPendingPAN.Text & "?", MsgBoxStyle.Question + MsgBoxStyle.YesNo, "TaxPro e-TDS - Form No. 49A") = MsgBoxResult.Yes Then
            Dim ssql As String
            ' Str converts the ID to number text with a leading space for positive values, which
            ' the SQL accepts.
            ssql = "DELETE FROM TDS_Form49A Where ID = " & Str(lblID.Text) & " "
            RunSql(ssql)

            ' Annexure rows are removed second. If the first RunSql raises an error, Err_Handler
            ' takes over and this statement does not run.
            ssql = "DELETE FROM TDS_Form_No_49A_Annexure Where ID49A = " & Str(lblID.Text) & " "
            RunSql(ssql)

            MsgBox("Deleted Successfully", MsgBoxStyle.Information)
            FillCombo()
        End If

Err_NoRecord:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49A : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Err_NoRecord
    End Sub

    ''' <summary>
    ''' Every hover handler here uses the Image of frmAssesseeIndex.btnImage as the hovered
    ''' background, and every leave handler restores that control's BackgroundImage. All these
    ''' buttons therefore share one pair of images set on that form.
    ''' </summary>
    Private Sub btnAnnexureABC_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnexureABC.MouseHover
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnAnnexureABC_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAnnexureABC.MouseLeave
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnCloseAnnexure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseAnnexure.MouseHover
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnCloseAnnexure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCloseAnnexure.MouseLeave
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    ''' <summary>
    ''' The delete button follows the same hover and leave image pair.
    ''' </summary>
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

    Private Sub btnPreviewAnnexure_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexure.MouseHover
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    ''' <summary>
    ''' Leaving puts back the resting image taken from the same frmAssesseeIndex control.
    ''' </summary>
    Private Sub btnPreviewAnnexure_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreviewAnnexure.MouseLeave
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
