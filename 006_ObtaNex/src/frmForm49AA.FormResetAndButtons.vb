' Sets up and runs the data-entry window for Form 49AA and its annexure, storing records in SQL
' Server or MySQL and printing them through a Crystal Reports document. On load it makes sure both
' tables exist, copies defaults and images from frmAssesseeIndex, restores saved page margins and
' fills the record combo. The buttons then drive the rest: New clears the fields, Save hands off
' to SaveForm49AA, and Preview and Print build a report in the shared Report.ReportToView. Delete
' and the annexure save both key their rows on the record ID held in lblID.Text, and do nothing
' while that label is blank. blnMarginChange records whether the margin boxes were edited, so
' margins are written back only when they changed.
Option Strict Off
Option Explicit On

Imports CrystalDecisions.Shared
Imports System.Data.SqlClient
Imports System.Math

Partial Public Class frmForm49AA
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Runs once when the form opens. Both tables must exist before FillCombo or any later query
    ''' touches them, so the table checks come first. Any error is shown in a message box and the
    ''' load stops at that point, leaving later steps undone.
    ''' </summary>
    Private Sub frmForm49AA_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        ' Both start at 0 and are shown exactly as they stand after GetMargin returns.
        Dim x, y As Short

        On Error GoTo Err_Handler

        ' Called before the annexure check, so the main Form 49AA table is in place first.
        Call checkForm49AATable()
        Call CheckTable49AAAnnexure()

        ' The form opens inside the MDI parent and takes its default place from the city on the
        ' assessee index form.
        Me.MdiParent = MDIParent1
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        ' The verification date defaults to today, written as day/month/year to match the mask.
        mskVerifyDate.Text = Date.Today.ToString("dd/MM/yyyy")
        ' All panels and buttons reuse one background image from the index form, so the whole
        ' window shares a single look.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnAnnexureABC.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnCloseAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreviewAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrintAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSaveAnnexure.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage


        'Set Margin values
        Call GetMargin("Form49AA", x, y)
        ' Setting these Text values raises TextChanged, which sets blnMarginChange to True even
        ' though the user has edited nothing.
        txtLeft.Text = CStr(x)
        txtTop.Text = CStr(y)

        ' Cleared after the margin boxes are filled, so the values just loaded are not saved back
        ' on the first Preview or Print.
        blnMarginChange = False

        ' A blank ID means no record is loaded, and Delete and the annexure save both exit at once
        ' while it stays blank.
        lblID.Text = ""

        FillCombo()

        ' Adds the current assessee's name to the window caption, for example "... - " followed by
        ' that name.
        Me.Text &= "- " & strAssesseeName

' Reached both on normal completion and after an error, because Resume Exit_Handler clears the
' error and jumps here.
Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49A : frmForm49AA_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Creates the annexure table if it is missing, using a different statement for each database
    ''' engine. Both versions have the same nine columns, which btnSaveAnnexure_Click writes by
    ''' name. Text columns are nvarchar(max) on SQL Server but nvarchar(500) on MySQL, so longer
    ''' text is only allowed on SQL Server.
    ''' </summary>
    Private Sub CheckTable49AAAnnexure()
        Dim strTableName As String
        Dim strSQL As String

        On Error GoTo Err_Handler

        ' Makes sure a connection is available before GetReader and RunSql are used.
        Call CheckDatabaseConnection()

        strTableName = "TDS_Form_No_49AA_Annexure"

        'Create Annexure Table if it doesn't exist
        If blnIsMySql = False Then
            ' On SQL Server, the table's existence is checked by looking up its name in
            ' sys.Tables.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim rst As SqlDataReader = GetReader(strSQL)

            ' If the table is found, the reader is closed before the method returns, so it is not
            ' left open.
            If rst.HasRows Then
                rst.Close()
                Exit Sub
            End If
            ' The reader is closed on this path too, before RunSql sends the CREATE statement.
            rst.Close()

            ' Every column allows NULL, and ID49AA links each annexure row to the main form row
            ' whose ID it holds.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & "[ID49AA] [bigint] NULL," & "[AssesseeName] [nvarchar](max) NULL,[AssesseeNo] [bigint] NULL,[doctype] [nvarchar](max) NULL,[CertifyingName] [nvarchar](max) NULL,[Capacity] [nvarchar](max) NULL,[Place] [nvarchar](50) NULL,[AnnexureDate] [nvarchar](50) NULL,[BankNameAddress] [nvarchar](max) NULL" & ") ON [PRIMARY]"
            RunSql(strSQL)
        Else
            ' MySQL's IF NOT EXISTS makes the check and the create one statement, so it is safe to
            ' run on every load.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ID49AA bigint NULL,AssesseeName nvarchar(500) NULL,AssesseeNo bigint NULL,doctype nvarchar(500) NULL,CertifyingName nvarchar(500) NULL,Capacity nvarchar(500) NULL,Place nvarchar(50) NULL,AnnexureDate nvarchar(50) NULL,BankNameAddress nvarchar(500) NULL)"

            RunSql(strSQL)
        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49AA : CheckTable49AAAnnexure " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Clears the form for a new entry. lblID becomes "-1" rather than blank, so the blank-ID
    ''' checks in Delete and the annexure save no longer stop them, and "-1" is passed on as the ID.
    ''' Margins, the pending combo and the annexure panel's visibility are left unchanged.
    ''' </summary>
    Private Sub ResetForm()
        lblID.Text = "-1"
        txtAreaCode.Text = ""
        txtAOType.Text = ""
        txtRangeCode.Text = ""
        txtAONo.Text = ""
        txtLastName.Text = ""
        txtFirstName.Text = ""
        txtMiddleName.Text = ""
        txtOthLastName.Text = ""
        txtOthFirstName.Text = ""
        txtOthMiddleName.Text = ""
        txtAbbreviation.Text = ""
        ' Masked boxes are reset to their empty prompt pattern, not to an empty string.
        mskDOB.Text = "__/__/____"
        txtFatherLastName.Text = ""
        txtFatherFirstName.Text = ""
        txtFatherMiddleName.Text = ""
        txtMotherLastName.Text = ""
        txtMotherFirstName.Text = ""
        txtMotherMiddleName.Text = ""
        txtResFlat.Text = ""
        txtResPremises.Text = ""
        txtResDist.Text = ""
        txtResTaluka.Text = ""
        ' Index -1 clears the selection in each combo without removing its items.
        cboResState.SelectedIndex = -1
        cboResCountryName.SelectedIndex = -1
        txtResPIN.Text = ""
        txtResPO.Text = ""
        txtOfficeName.Text = ""
        txtOffFlat.Text = ""
        txtOffPremises.Text = ""
        txtOffDist.Text = ""
        txtOffTaluka.Text = ""
        cboOffState.SelectedIndex = -1
        cboOfficeCountryName.SelectedIndex = -1
        txtOffPIN.Text = ""
        txtOffPO.Text = ""

        txtCountryCode.Text = ""
        txtSTDCode.Text = ""
        txtPhone.Text = ""
        txtEmail.Text = ""
        txtRegNo.Text = ""
        cboCitizenshipCountry.SelectedIndex = -1
        txtISDCode.Text = ""
        cboBussCode.SelectedIndex = -1
        txtRepLastName.Text = ""
        txtRepFirstName.Text = ""
        txtRepMiddleName.Text = ""
        txtRepFlat.Text = ""
        txtRepPremises.Text = ""
        txtRepDist.Text = ""
        txtRepTaluka.Text = ""
        cboRepState.SelectedIndex = -1
        txtRepPIN.Text = ""
        txtRepPO.Text = ""
        cboProofIdentity.SelectedIndex = -1
        cboProofAddress.SelectedIndex = -1
        txtMandatoryCertificates.Text = ""
        txtName.Text = ""
        txtCapacity.Text = ""
        ' Unlike the load step, the place is cleared here rather than filled from the assessee's
        ' city.
        txtPlace.Text = ""
        txtTIN.Text = ""
        txtGrossINR.Text = ""
        txtNetwoth.Text = ""
        mskVerifyDate.Text = "__/__/____"

        ' Every check box and option button is unchecked, including both boxes of each Yes/No
        ' pair, so no answer is preselected.
        chkPrefix1.Checked = False
        chkPrefix2.Checked = False
        chkPrefix3.Checked = False
        chkPrefix4.Checked = False
        chkOtherNameYes.Checked = False
        chkOtherNameNo.Checked = False
        chkOtherPrefix1.Checked = False
        chkOtherPrefix2.Checked = False
        chkOtherPrefix3.Checked = False
        chkOtherPrefix4.Checked = False
        chkSexMale.Checked = False
        chkSexFemale.Checked = False
        chkFathersName.Checked = False
        chkMothersName.Checked = False
        optCommAddr1.Checked = False
        optCommAddr2.Checked = False
        chkIndividual.Checked = False
        chkHUF.Checked = False
        chkCompany.Checked = False
        chkPartnershipFirm.Checked = False
        chkAOP.Checked = False
        chkLtdPartnership.Checked = False
        chkBOI.Checked = False
        chkAJP.Checked = False
        chkLocalAuthority.Checked = False
        chkGovernment.Checked = False
        chkTrusts.Checked = False
        chkSalary.Checked = False
        chkBusiness.Checked = False
        chkHouse.Checked = False
        chkCapitalGain.Checked = False
        chkOtherSource.Checked = False
        chkNoIncone.Checked = False

        chkRepPrefix1.Checked = False
        chkRepPrefix2.Checked = False
        chkRepPrefix3.Checked = False
        chkRepPrefix4.Checked = False
        cboMaritalStatus.SelectedIndex = -1
        cboCitizenshipStatus.SelectedIndex = -1
        txtCountryofCitizenship.Text = ""
        cboOccupationDetails.SelectedIndex() = -1
        chkPrivateCompany.Checked = False
        chkPublicCompany.Checked = False
        chkStockExchangeYes.Checked = False
        chkStockExchangeNo.Checked = False
        txtStockExchange.Text = ""
        chkBodyCorporate.Checked = False
        chkFinancialIns.Checked = False
        chkNonGovOrg.Checked = False
        chkCharitableOrg.Checked = False
        chkForeignExchangeYes.Checked = False
        chkForeignExchangeNo.Checked = False
        chkGamingYes.Checked = False
        chkGamingNo.Checked = False
        chkPawningYes.Checked = False
        chkPawningNo.Checked = False
        chkPoliticalYes.Checked = False
        chkPoliticalNo.Checked = False
        chkRelatedPoliticalYes.Checked = False
        chkRelatedPoliticalNo.Checked = False
        chkControlYes.Checked = False
        chkControlNo.Checked = False

        txt1Type.Text = ""
        txt1CertifyingName.Text = ""
        txt1Capacity.Text = ""
        txt1Place.Text = ""
        ' The annexure date defaults to today in day/month/year form, while the main verification
        ' date above is blanked.
        msk1Date.Text = Date.Today.ToString("dd/MM/yyyy")
        txt1BankAddress.Text = ""

    End Sub

    ''' <summary>
    ''' On focus, the whole text is selected so that typing replaces the old value instead of adding
    ''' to it.
    ''' </summary>
    Private Sub txtName_GotFocus(sender As Object, e As EventArgs) Handles txtName.GotFocus
        txtName.SelectAll()
    End Sub

    Private Sub txtAreaCode_GotFocus(sender As Object, e As EventArgs) Handles txtAreaCode.GotFocus
        txtAreaCode.SelectAll()
    End Sub

    Private Sub txtAONo_GotFocus(sender As Object, e As EventArgs) Handles txtAONo.GotFocus
        txtAONo.SelectAll()
    End Sub

    Private Sub txtRangeCode_GotFocus(sender As Object, e As EventArgs) Handles txtRangeCode.GotFocus
        txtRangeCode.SelectAll()
    End Sub

    Private Sub txtAOType_GotFocus(sender As Object, e As EventArgs) Handles txtAOType.GotFocus
        txtAOType.SelectAll()
    End Sub

    ''' <summary>
    ''' Check boxes have no text to select, so the handler only calls Select on the control.
    ''' </summary>
    Private Sub chkPrefix1_GotFocus(sender As Object, e As EventArgs) Handles chkPrefix1.GotFocus
        chkPrefix1.Select()
    End Sub

    Private Sub chkPrefix2_GotFocus(sender As Object, e As EventArgs) Handles chkPrefix2.GotFocus
        chkPrefix2.Select()
    End Sub

    Private Sub chkPrefix3_GotFocus(sender As Object, e As EventArgs) Handles chkPrefix3.GotFocus
        chkPrefix3.Select()
    End Sub

    Private Sub chkPrefix4_GotFocus(sender As Object, e As EventArgs) Handles chkPrefix4.GotFocus
        chkPrefix4.Select()
    End Sub

    Private Sub txtLastName_GotFocus(sender As Object, e As EventArgs) Handles txtLastName.GotFocus
        txtLastName.SelectAll()
    End Sub

    Private Sub txtFirstName_GotFocus(sender As Object, e As EventArgs) Handles txtFirstName.GotFocus
        txtFirstName.SelectAll()
    End Sub

    Private Sub txtMiddleName_GotFocus(sender As Object, e As EventArgs) Handles txtMiddleName.GotFocus
        txtMiddleName.SelectAll()
    End Sub

    Private Sub txtAbbreviation_GotFocus(sender As Object, e As EventArgs) Handles txtAbbreviation.GotFocus
        txtAbbreviation.SelectAll()
    End Sub

    Private Sub txtOthLastName_GotFocus(sender As Object, e As EventArgs) Handles txtOthLastName.GotFocus
        txtOthLastName.SelectAll()
    End Sub

    Private Sub txtOthFirstName_GotFocus(sender As Object, e As EventArgs) Handles txtOthFirstName.GotFocus
        txtOthFirstName.SelectAll()
    End Sub

    Private Sub txtOthMiddleName_GotFocus(sender As Object, e As EventArgs) Handles txtOthMiddleName.GotFocus
        txtOthMiddleName.SelectAll()
    End Sub

    ''' <summary>
    ''' Selecting all text in the masked date box lets a new date overwrite the prompt or an earlier
    ''' value.
    ''' </summary>
    Private Sub mskDOB_GotFocus(sender As Object, e As EventArgs) Handles mskDOB.GotFocus
        mskDOB.SelectAll()
    End Sub

    Private Sub txtFatherLastName_GotFocus(sender As Object, e As EventArgs) Handles txtFatherLastName.GotFocus
        txtFatherLastName.SelectAll()
    End Sub

    Private Sub txtFatherFirstName_GotFocus(sender As Object, e As EventArgs) Handles txtFatherFirstName.GotFocus
        txtFatherFirstName.SelectAll()
    End Sub

    Private Sub txtFatherMiddleName_GotFocus(sender As Object, e As EventArgs) Handles txtFatherMiddleName.GotFocus
        txtFatherMiddleName.SelectAll()
    End Sub

    Private Sub txtMotherLastName_GotFocus(sender As Object, e As EventArgs) Handles txtMotherLastName.GotFocus
        txtMotherLastName.SelectAll()
    End Sub

    Private Sub txtMotherFirstName_GotFocus(sender As Object, e As EventArgs) Handles txtMotherFirstName.GotFocus
        txtMotherFirstName.SelectAll()
    End Sub

    Private Sub txtMotherMiddleName_GotFocus(sender As Object, e As EventArgs) Handles txtMotherMiddleName.GotFocus
        txtMotherMiddleName.SelectAll()
    End Sub

    Private Sub txtResFlat_GotFocus(sender As Object, e As EventArgs) Handles txtResFlat.GotFocus
        txtResFlat.SelectAll()
    End Sub

    ''' <summary>
    ''' The focus event selects the text of the PO text box of the same address group.
    ''' </summary>
    Private Sub cboResPO_GotFocus(sender As Object, e As EventArgs)
        txtResPO.SelectAll()
    End Sub

    Private Sub txtResPremises_GotFocus(sender As Object, e As EventArgs) Handles txtResPremises.GotFocus
        txtResPremises.SelectAll()
    End Sub

    Private Sub txtResTaluka_GotFocus(sender As Object, e As EventArgs) Handles txtResTaluka.GotFocus
        txtResTaluka.SelectAll()
    End Sub

    Private Sub txtResDist_GotFocus(sender As Object, e As EventArgs) Handles txtResDist.GotFocus
        txtResDist.SelectAll()
    End Sub

    Private Sub txtResPIN_GotFocus(sender As Object, e As EventArgs) Handles txtResPIN.GotFocus
        txtResPIN.SelectAll()
    End Sub

    Private Sub txtOffFlat_GotFocus(sender As Object, e As EventArgs) Handles txtOffFlat.GotFocus
        txtOffFlat.SelectAll()
    End Sub

    Private Sub cboOffPO_GotFocus(sender As Object, e As EventArgs)
        txtOffPO.SelectAll()
    End Sub

    Private Sub txtOffPremises_GotFocus(sender As Object, e As EventArgs) Handles txtOffPremises.GotFocus
        txtOffPremises.SelectAll()
    End Sub

    Private Sub txtOffTaluka_GotFocus(sender As Object, e As EventArgs) Handles txtOffTaluka.GotFocus
        txtOffTaluka.SelectAll()
    End Sub

    Private Sub txtOffDist_GotFocus(sender As Object, e As EventArgs) Handles txtOffDist.GotFocus
        txtOffDist.SelectAll()
    End Sub

    Private Sub txtOffPIN_GotFocus(sender As Object, e As EventArgs) Handles txtOffPIN.GotFocus
        txtOffPIN.SelectAll()
    End Sub

    Private Sub txtOfficeName_GotFocus(sender As Object, e As EventArgs) Handles txtOfficeName.GotFocus
        txtOfficeName.SelectAll()
    End Sub

    Private Sub txtCountryCode_GotFocus(sender As Object, e As EventArgs) Handles txtCountryCode.GotFocus
        txtCountryCode.SelectAll()
    End Sub

    Private Sub txtSTDCode_GotFocus(sender As Object, e As EventArgs) Handles txtSTDCode.GotFocus
        txtSTDCode.SelectAll()
    End Sub

    Private Sub txtPhone_GotFocus(sender As Object, e As EventArgs) Handles txtPhone.GotFocus
        txtPhone.SelectAll()
    End Sub

    Private Sub txtEmail_GotFocus(sender As Object, e As EventArgs) Handles txtEmail.GotFocus
        txtEmail.SelectAll()
    End Sub

    Private Sub txtRegNo_GotFocus(sender As Object, e As EventArgs) Handles txtRegNo.GotFocus
        txtRegNo.SelectAll()
    End Sub

    Private Sub txtISDCode_GotFocus(sender As Object, e As EventArgs) Handles txtISDCode.GotFocus
        txtISDCode.SelectAll()
    End Sub

    Private Sub txtRepLastName_GotFocus(sender As Object, e As EventArgs) Handles txtRepLastName.GotFocus
        txtRepLastName.SelectAll()
    End Sub

    Private Sub txtRepFirstName_GotFocus(sender As Object, e As EventArgs) Handles txtRepFirstName.GotFocus
        txtRepFirstName.SelectAll()
    End Sub

    Private Sub txtRepMiddleName_GotFocus(sender As Object, e As EventArgs) Handles txtRepMiddleName.GotFocus
        txtRepMiddleName.SelectAll()
    End Sub

    Private Sub txtRepFlat_GotFocus(sender As Object, e As EventArgs) Handles txtRepFlat.GotFocus
        txtRepFlat.SelectAll()
    End Sub

    Private Sub cboRepPO_GotFocus(sender As Object, e As EventArgs)
        txtRepPO.SelectAll()
    End Sub

    Private Sub txtRepPremises_GotFocus(sender As Object, e As EventArgs) Handles txtRepPremises.GotFocus
        txtRepPremises.SelectAll()
    End Sub

    Private Sub txtRepTaluka_GotFocus(sender As Object, e As EventArgs) Handles txtRepTaluka.GotFocus
        txtRepTaluka.SelectAll()
    End Sub

    Private Sub txtRepDist_GotFocus(sender As Object, e As EventArgs) Handles txtRepDist.GotFocus
        txtRepDist.SelectAll()
    End Sub

    Private Sub txtRepPIN_GotFocus(sender As Object, e As EventArgs) Handles txtRepPIN.GotFocus
        txtRepPIN.SelectAll()
    End Sub

    Private Sub txtMandatoryCertificates_GotFocus(sender As Object, e As EventArgs) Handles txtMandatoryCertificates.GotFocus
        txtMandatoryCertificates.SelectAll()
    End Sub

    Private Sub txtCountryofCitizenship_GotFocus(sender As Object, e As EventArgs) Handles txtCountryofCitizenship.GotFocus
        txtCountryofCitizenship.SelectAll()
    End Sub

    Private Sub txtGrossINR_GotFocus(sender As Object, e As EventArgs) Handles txtGrossINR.GotFocus
        txtGrossINR.SelectAll()
    End Sub

    Private Sub txtNetwoth_GotFocus(sender As Object, e As EventArgs) Handles txtNetwoth.GotFocus
        txtNetwoth.SelectAll()
    End Sub

    Private Sub txtStockExchange_GotFocus(sender As Object, e As EventArgs) Handles txtStockExchange.GotFocus
        txtStockExchange.SelectAll()
    End Sub

    Private Sub txtCapacity_GotFocus(sender As Object, e As EventArgs) Handles txtCapacity.GotFocus
        txtCapacity.SelectAll()
    End Sub

    Private Sub txtPlace_GotFocus(sender As Object, e As EventArgs) Handles txtPlace.GotFocus
        txtPlace.SelectAll()
    End Sub

    Private Sub txtTIN_GotFocus(sender As Object, e As EventArgs) Handles txtTIN.GotFocus
        txtTIN.SelectAll()
    End Sub

    Private Sub mskVerifyDate_GotFocus(sender As Object, e As EventArgs) Handles mskVerifyDate.GotFocus
        mskVerifyDate.SelectAll()
    End Sub

    ''' <summary>
    ''' Only clears the fields; nothing is written to the database until Save is pressed.
    ''' </summary>
    Private Sub btnNew_Click(sender As Object, e As EventArgs) Handles btnNew.Click
        Call ResetForm()
    End Sub

    ''' <summary>
    ''' The button is disabled while SaveForm49AA runs, so a second click cannot start another save
    ''' at the same time, and it is enabled again afterward.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        Call SaveForm49AA()
        btnSave.Enabled = True
    End Sub

    ''' <summary>
    ''' Builds the Form 49AA report and shows it in the preview window. The steps must stay in this
    ''' order: the license check, saving margins, loading the report file, filling it through
    ''' Populate49AA, then setting paper and margins on the loaded document. Any error goes to the
    ''' message box in Err_Handler.
    ''' </summary>
    Private Sub btnPreview_Click(sender As Object, e As EventArgs) Handles btnPreview.Click
        Dim objMargin As PageMargins

        On Error GoTo Err_Handler

        ' Preview is refused only when blnETDSStandard is False, the license type is LIC_VERSION
        ' and the licensed product is ETDS_STANDARD. Every other combination goes on.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are saved only after an edit. Val turns text that is not a number into 0, and
        ' CShort raises an error above 32767, which sends control to the error handler.
        If blnMarginChange = True Then
            Call AddUpdateMargin("Form49AA", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' The previous report document is closed and dropped before a fresh one is loaded, so no
        ' data from an earlier form carries over.
        If Report.ReportToView IsNot Nothing Then
            Report.ReportToView.Close()
            Report.ReportToView.Dispose()
        End If
        Report.ReportToView = Nothing

        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' The report file is read from the Reports folder under the program's start-up path, so a
        ' missing file ends in the error message.
        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form49AA.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Input data to Report
        Call Populate49AA()

        ' Paper size and margins are set after Populate49AA, on the same document it has just
        ' filled.
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4

        'Set the top and left margin
        objMargin.leftMargin = CType(Val(txtLeft.Text) * 56.7, Integer)
        objMargin.topMargin = CType(Val(txtTop.Text) * 56.7, Integer)
        Report.ReportToView.PrintOptions.ApplyPageMargins(objMargin)

        ' The viewer is bound to the shared document, so it shows whatever Populate49AA put into
        ' it.
        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49AA : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Prepares the same report as Preview, with the same license check, margin save, data fill and
    ''' margin maths, but leaves the finished document in Report.ReportToView and opens frmPrint
    ''' instead of the preview window.
    ''' </summary>
    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        Dim objMargin As PageMargins

        On Error GoTo Err_Handler

        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in e-TDS Professional and e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("Form49AA", CShort(Val(txtLeft.Text)), CShort(Val(txtTop.Text)))
        End If

        ' Here the shared reference is only replaced. Unlike Preview, the previous document is not
        ' closed or disposed first.
        Report.ReportToView = Nothing

        Report.ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        Report.ReportToView.Load(Application.StartupPath & "\Reports\Form49AA.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)

        ' Input data to Report
        Call Populate49AA()

        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4


        'Set the top and left margin
        objMargin.leftMargin = CType(Val(txtLeft.Text) * 56.7, Integer)
        objMargin.topMargin = CType(Val(txtTop.Text) * 56.7, Integer)
        Report.ReportToView.PrintOptions.ApplyPageMargins(objMargin)

        ' The prepared document is left in Report.ReportToView when frmPrint is shown.
        frmPrint.Show()

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49AA : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    ''' <summary>
    ''' Deletes the loaded record and its annexure after a Yes/No prompt, then refreshes the combo.
    ''' The form fields are not cleared afterward.
    ''' </summary>
    Private Sub btnDeleteForm_Click(sender As Object, e As EventArgs) Handles btnDeleteForm.Click
        Dim strSQL As String

        On Error GoTo Err_Handler
        If lblID.Text = "" Then
            Exit Sub
        End If

        If MsgBox("Do you want to delete Form No. 49AA information for " & cboPendingPAN.Text & "?", MsgBoxStyle.Question + vbYesNo, "TaxPro e-TDS - Form No. 49AA") = vbYes Then

            ' Str turns the ID into text with a leading space for positive numbers: "5" becomes "
            ' 5". An ID that is not a number raises an error and goes to Err_Handler.
            strSQL = "DELETE FROM TDS_Form49AA Where ID = " & Str(lblID.Text) & " "

            RunSql(strSQL)
            ' The annexure rows are removed by the same ID through their ID49AA link column, so no
            ' annexure is left pointing to a deleted form.
            strSQL = "DELETE FROM TDS_Form_No_49AA_Annexure Where ID49AA = " & Str(lblID.Text) & " "
            RunSql(strSQL)
            MsgBox("Deleted Successfully", MsgBoxStyle.Information)

            ' The combo is refilled, so it no longer lists the deleted record.
            Call FillCombo()

        End If

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49AA : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub

    Private Sub btnInstruction_Click(sender As Object, e As EventArgs) Handles btnInstruction.Click
        ' Errors are ignored here, so if the help page cannot be opened nothing is reported.
        On Error Resume Next
        ' Passes the help address to explorer, which opens it in a maximised window that has
        ' focus.
        Call Shell("explorer https://tin.tin.nsdl.com/pan/Instructions49AA.html#instruct_form49A", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit to either margin box marks the margins for saving on the next Preview or Print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(sender As Object, e As EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(sender As Object, e As EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' Shows the annexure panel above the main controls and then loads the annexure data for the
    ''' current record.
    ''' </summary>
    Private Sub btnAnnexureABC_Click(sender As Object, e As EventArgs) Handles btnAnnexureABC.Click
        grpAnnexure.Visible = True
        grpAnnexure.BringToFront()

        Call LoadAnnexure()

    End Sub

    ''' <summary>
    ''' Only hides the panel; annexure data is not saved or discarded here.
    ''' </summary>
    Private Sub btnCloseAnnexure_Click(sender As Object, e As EventArgs) Handles btnCloseAnnexure.Click
        grpAnnexure.Visible = False
    End Sub

    ''' <summary>
    ''' Inserts or updates the single annexure row for the loaded form. The current row is fetched
    ''' by ID49AA: if none exists a new row is created, otherwise the first row found is
    ''' overwritten. UpdateDataSet then writes the table back using the same SELECT text.
    ''' </summary>
    Private Sub btnSaveAnnexure_Click(sender As Object, e As EventArgs) Handles btnSaveAnnexure.Click
        Dim rst As DataTable
        Dim rsData As DataRow
        Dim strTemp As String
        Dim strCertifyingName As String

        On Error GoTo Err_Handler

        ' Nothing is saved while no form record is loaded, so an annexure row cannot be created
        ' without an ID to link it to.
        If lblID.Text = "" Then
            Exit Sub
        End If

        rst = New DataTable

        ' Val turns the ID into a number, so "12" gives ID49AA=12 and a blank or non-numeric label
        ' gives 0.
        strTemp = "Select * From TDS_Form_No_49AA_Annexure Where ID49AA=" & Val(lblID.Text)

        strCertifyingName = txt1CertifyingName.Text

        rst = GetTable(strTemp)

        ' With no matching row, a new row is built from the table's column layout. With one or
        ' more, only the first row is changed.
        If rst.Rows.Count = 0 Then
            rsData = rst.NewRow
        Else
            rsData = rst.Rows(0)
        End If

        rsData("ID49AA") = Val(lblID.Text)
        ' Assessee name and number are stored with each annexure row alongside the form ID.
        rsData("AssesseeName") = strAssesseeName
        rsData("AssesseeNo") = Val(lblAssesseeNo.Text)
        rsData("doctype") = txt1Type.Text
        rsData("CertifyingName") = txt1CertifyingName.Text
        rsData("Capacity") = txt1Capacity.Text
        rsData("Place") = txt1Place.Text
        rsData("AnnexureDate") = msk1Date.Text
        rsData("BankNameAddress") = txt1BankAddress.Text

        ' Only a new row has to be added to the table; an existing row was edited in place and is
        ' already part of it.
        If rst.Rows.Count = 0 Then rst.Rows.Add(rsData)

        ' The same SELECT text is passed so the changed table is written back to the rows it was
        ' read from.
        UpdateDataSet(strTemp, rst)

Exit_Handler:
        Exit Sub

Err_Handler:
        MsgBox("Error at frmForm49AA : btnSaveAnnexure_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Handler
    End Sub


End Class
