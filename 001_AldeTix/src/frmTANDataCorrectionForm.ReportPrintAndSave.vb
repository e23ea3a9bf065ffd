' Backs a Windows Forms MDI child that records, saves, deletes and prints TAN correction details
' for the current assessee and financial year. Load prepares the table, copies its look and some
' defaults from frmAssesseeIndex, restores the stored print margins and fills cboPendingPAN with
' saved records through FillCombo. btnSave_Click reads the row whose ID is in lblID, or builds a
' new one, copies every text box and check box into it and writes it back. btnDelete_Click removes
' that ID, and both save and delete may refresh the combo. btnPrint_Click stores the margins,
' loads the Crystal report into ReportToView, fills it through PopulateTANCorrection, applies A4
' paper and the margins, then shows frmPrint.
Imports AldeTix.Connect
Imports AldeTix.Report
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class frmTANDataCorrectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent runs first so the designer-built controls exist before the form is
    ''' placed under MDIParent1.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub


    ''' <summary>
    ''' Copies the on-screen values into ReportToView, which btnPrint_Click must already have
    ''' replaced with a freshly loaded TANCorrection report. Each SetCrText call names a report
    ''' object, so these names must match the objects in the .rpt file. Text is sent exactly as
    ''' typed, with no trimming or checks.
    ''' </summary>
    Private Sub PopulateTANCorrection()

        SetCrText(ReportToView, "txtTAN", txtTAN.Text)
        SetCrText(ReportToView, "txtGovtOffice", txtGovtOffice.Text)
        SetCrText(ReportToView, "txtGovtOrgansation", txtGovtOrgansation.Text)
        SetCrText(ReportToView, "txtGovtDept", txtGovtDept.Text)
        SetCrText(ReportToView, "txtGovtMinistry", txtGovtMinistry.Text)
        SetCrText(ReportToView, "txtGovtPersonResponsible", txtGovtPersonResponsible.Text)
        SetCrText(ReportToView, "txtSAOffice", txtSAOffice.Text)
        SetCrText(ReportToView, "txtSAOrganisation", txtSAOrganisation.Text)
        SetCrText(ReportToView, "txtSAPersonResponsible", txtSAPersonResponsible.Text)

        SetCrText(ReportToView, "txtCoName", txtCoName.Text)
        SetCrText(ReportToView, "txtCoPersonResponsible", txtCoPersonResponsible.Text)
        SetCrText(ReportToView, "txtBranchCoName", txtBranchCoName.Text)
        SetCrText(ReportToView, "txtBranchCoDivision", txtBranchCoDivision.Text)
        SetCrText(ReportToView, "txtBranchLocation", txtBranchLocation.Text)
        SetCrText(ReportToView, "txtBranchPersonResponsible", txtBranchPersonResponsible.Text)
        SetCrText(ReportToView, "txtIndividualLastName", txtIndividualLastName.Text)
        SetCrText(ReportToView, "txtIndividualFirstName", txtIndividualFirstName.Text)
        SetCrText(ReportToView, "txtIndividualMiddleName", txtIndividualMiddleName.Text)

        SetCrText(ReportToView, "txtBussLastName", txtBussLastName.Text)
        SetCrText(ReportToView, "txtBussFirstName", txtBussFirstName.Text)
        SetCrText(ReportToView, "txtBussMiddleName", txtBussMiddleName.Text)
        SetCrText(ReportToView, "txtBussLocation", txtBussLocation.Text)

        SetCrText(ReportToView, "txtFirmName", txtFirmName.Text)
        SetCrText(ReportToView, "txtFirmBranchName", txtFirmBranchName.Text)
        SetCrText(ReportToView, "txtFirmBranchLocation", txtFirmBranchLocation.Text)

        SetCrText(ReportToView, "txtFlat", txtFlat.Text)
        SetCrText(ReportToView, "txtPremises", txtPremises.Text)
        SetCrText(ReportToView, "txtRoad", txtRoad.Text)
        SetCrText(ReportToView, "txtArea", txtArea.Text)
        SetCrText(ReportToView, "txtCity", txtCity.Text)
        ' The state comes from the displayed text of the cboState combo rather than a text box,
        ' matching the State column written in btnSave_Click.
        SetCrText(ReportToView, "txtState", cboState.Text)
        SetCrText(ReportToView, "txtPIN", txtPIN.Text)
        SetCrText(ReportToView, "txtSTDNo", txtSTDNo.Text)
        SetCrText(ReportToView, "txtTelNo", txtTelNo.Text)
        SetCrText(ReportToView, "txtEmail1", txtEmail1.Text)
        SetCrText(ReportToView, "txtEmail2", txtEmail2.Text)
        SetCrText(ReportToView, "txtPAN", txtPAN.Text)
        SetCrText(ReportToView, "txtTAN1", txtTAN1.Text)
        SetCrText(ReportToView, "txtTAN2", txtTAN2.Text)
        SetCrText(ReportToView, "txtTAN3", txtTAN3.Text)
        SetCrText(ReportToView, "txtTAN4", txtTAN4.Text)
        SetCrText(ReportToView, "txtVerificationName", txtVerificationName.Text)
        SetCrText(ReportToView, "txtVerificationCapacity", txtVerificationCapacity.Text)
        SetCrText(ReportToView, "txtVerificationDay", txtVerificationDay.Text)
        SetCrText(ReportToView, "txtVerificationMonth", txtPlace.Text)
        ' Check boxes are written as character 252 only when checked. An unchecked box gets no
        ' call at all, so its report object keeps whatever the freshly loaded report holds.
        ' Because btnPrint_Click loads a new document before every print, marks from an earlier
        ' print cannot carry over.
        If chk1.Checked = True Then
            SetCrText(ReportToView, "chk1", ChrW(252))
        End If
        If chk2.Checked = True Then
            SetCrText(ReportToView, "chk2", ChrW(252))
        End If
        If chk3.Checked = True Then
            SetCrText(ReportToView, "chk3", ChrW(252))
        End If
        If chk4.Checked = True Then
            SetCrText(ReportToView, "chk4", ChrW(252))
        End If
        If chk5.Checked = True Then
            SetCrText(ReportToView, "chk5", ChrW(252))
        End If
        If chk6.Checked = True Then
            SetCrText(ReportToView, "chk6", ChrW(252))
        End If
        ' The report object names for the deductor boxes use a txt prefix while the controls keep
        ' chk. The Checked test works the same as for the six boxes above, only without the
        ' explicit comparison to True.
        If chkDeductorCG.Checked Then
            SetCrText(ReportToView, "txtDeductorCG", ChrW(252))
        End If
        If chkDeductorStatutory.Checked Then
            SetCrText(ReportToView, "txtDeductorStatutory", ChrW(252))
        End If
        If chkDeductorCompany.Checked Then
            SetCrText(ReportToView, "txtDeductorCompany", ChrW(252))
        End If
        If chkDeductorCoBranch.Checked Then
            SetCrText(ReportToView, "txtDeductorCoBranch", ChrW(252))
        End If
        If chkDeductorIndividual.Checked Then
            SetCrText(ReportToView, "txtDeductorIndividual", ChrW(252))
        End If
        If chkDeductorIndividualBuss.Checked Then
            SetCrText(ReportToView, "txtDeductorIndividualBuss", ChrW(252))
        End If
        If chkDeductorFirm.Checked Then
            SetCrText(ReportToView, "txtDeductorFirm", ChrW(252))
        End If
        If chkDeductorFirmBranch.Checked Then
            SetCrText(ReportToView, "txtDeductorFirmBranch", ChrW(252))
        End If
        If chkCentralStateGovt1.Checked Then
            SetCrText(ReportToView, "txtCentralStateGovt1", ChrW(252))
        End If
        If chkCentralStateGovt2.Checked Then
            SetCrText(ReportToView, "txtCentralStateGovt2", ChrW(252))
        End If
        If chkCentralStateGovt3.Checked Then
            SetCrText(ReportToView, "txtCentralStateGovt3", ChrW(252))
        End If
        If chkCentralStateGovt4.Checked Then
            SetCrText(ReportToView, "txtCentralStateGovt4", ChrW(252))
        End If
        If chkStatutoryAutonomous1.Checked Then
            SetCrText(ReportToView, "txtStatutoryAutonomous1", ChrW(252))
        End If
        If chkStatutoryAutonomous2.Checked Then
            SetCrText(ReportToView, "txtStatutoryAutonomous2", ChrW(252))
        End If
        If chkCompany1.Checked Then
            SetCrText(ReportToView, "txtCompany1", ChrW(252))
        End If
        If chkCompany2.Checked Then
            SetCrText(ReportToView, "txtCompany2", ChrW(252))
        End If
        If chkCompany3.Checked Then
            SetCrText(ReportToView, "txtCompany3", ChrW(252))
        End If
        If chkCompany4.Checked Then
            SetCrText(ReportToView, "txtCompany4", ChrW(252))
        End If
        If chkCoBranchDivision1.Checked Then
            SetCrText(ReportToView, "txtCoBranchDivision1", ChrW(252))
        End If
        If chkCoBranchDivision2.Checked Then
            SetCrText(ReportToView, "txtCoBranchDivision2", ChrW(252))
        End If
        If chkCoBranchDivision3.Checked Then
            SetCrText(ReportToView, "txtCoBranchDivision3", ChrW(252))
        End If
        If chkCoBranchDivision4.Checked Then
            SetCrText(ReportToView, "txtCoBranchDivision4", ChrW(252))
        End If
        If chkIndividualHUF1.Checked Then
            SetCrText(ReportToView, "txtIndividualHUF1", ChrW(252))
        End If
        If chkIndividualHUF2.Checked Then
            SetCrText(ReportToView, "txtIndividualHUF2", ChrW(252))
        End If
        If chkIndividualPrefixTick1.Checked Then
            SetCrText(ReportToView, "txtIndividualPrefixTick1", ChrW(252))
        End If
        If chkIndividualPrefixTick2.Checked Then
            SetCrText(ReportToView, "txtIndividualPrefixTick2", ChrW(252))
        End If
        If chkIndividualPrefixTick3.Checked Then
            SetCrText(ReportToView, "txtIndividualPrefixTick3", ChrW(252))
        End If
        If chkNationality1.Checked Then
            SetCrText(ReportToView, "txtNationality1", ChrW(252))
        End If
        If chkNationality2.Checked Then
            SetCrText(ReportToView, "txtNationality2", ChrW(252))
        End If
        If chkIndividualHUFBranch1.Checked Then
            SetCrText(ReportToView, "txtIndividualHUFBranch1", ChrW(252))
        End If
        If chkIndividualHUFBranch2.Checked Then
            SetCrText(ReportToView, "txtIndividualHUFBranch2", ChrW(252))
        End If
        If chkIndividualBranchPrefixTick1.Checked Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick1", ChrW(252))
        End If
        If chkIndividualBranchPrefixTick2.Checked Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick2", ChrW(252))
        End If
        If chkIndividualBranchPrefixTick3.Checked Then
            SetCrText(ReportToView, "txtIndividualBranchPrefixTick3", ChrW(252))
        End If

    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        On Error GoTo L1
        ' Preview and print are blocked only when all three hold: blnETDSStandard is False, the
        ' license type is LIC_VERSION and the product is ETDS_STANDARD. Any other product falls
        ' through the Select Case, and printing continues.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are stored under the "TANCorrection" key that Load reads back with GetMargin, so
        ' the values typed here become the next session's defaults. Val stops at the first
        ' character it cannot read, so "12mm" gives 12 and an empty box gives 0.
        AddUpdateMargin("TANCorrection", Val(txtLeft.Text), Val(txtTop.Text))
        ' The previous report document is closed before the variable is reassigned, instead of
        ' being left open beside the new one.
        If Not ReportToView Is Nothing Then ReportToView.Close()
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The path is built from the startup folder, so the report file must sit in a Reports
        ' subfolder beside the executable. A missing file raises an error that jumps to L1.
        ReportToView.Load(Application.StartupPath & "\Reports\TANCorrection.rpt", OpenReportMethod.OpenReportByDefault)
        ' Has to follow Load, because PopulateTANCorrection writes into the document just opened.
        PopulateTANCorrection()

        ' Paper is fixed to A4 whatever the printer's default is.
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim x As New CrystalDecisions.Shared.PageMargins
        ' Crystal page margins are in twips, and 56.7 twips make a millimetre, so the boxes are
        ' read as millimetres. A left value of 10 gives CInt(567.0) = 567, and 12.5 gives 708.75,
        ' which CInt rounds to 709.
        x.leftMargin = CInt(Val(txtLeft.Text) * 56.7)
        x.topMargin = CInt(Val(txtTop.Text) * 56.7)

        ' The margins take effect only through ApplyPageMargins; setting fields on x alone changes
        ' nothing in the report.
        ReportToView.PrintOptions.ApplyPageMargins(x)
        ' frmPrint is shown only after the report has been loaded, filled and given its paper size
        ' and margins.
        frmPrint.Show()
L0:
        Exit Sub
' Any run-time error in the handler lands here. The message carries Err.Description, and Resume L0
' clears the error before the handler leaves through Exit Sub.
L1:
        MsgBox("Error at frmTANDataCorrectionForm : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub frmTANDataCorrectionForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L1

        Me.MdiParent = MDIParent1
        ' The table check runs before any query on TDS_TANCorrection, which FillCombo issues later
        ' in this handler.
        Call CheckTableForTANCorrection()

        ' Place defaults to the city on frmAssesseeIndex. The verification day defaults to today
        ' as a two-digit day and month with a four-digit year; both stay editable and are saved as
        ' text.
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        txtVerificationDay.Text = Date.Today.ToString("dd/MM/yyyy")

        ' Colour and image are read from frmAssesseeIndex once at load, so a later change there is
        ' not reflected here.
        Me.BackColor = frmAssesseeIndex.BackColor
        ' Load the background image to the whole Form.

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' Adjust background image to fit the whole Form.
        Me.BackgroundImageLayout = ImageLayout.Stretch
        ' Both panels and all six buttons take the same image. The panels are stretched, while the
        ' buttons keep their designer layout.
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDelete.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' An empty lblID means no record is selected. btnDelete_Click then does nothing, and
        ' btnSave_Click reads ID 0 through Val, creating a new row when no record has that ID.
        lblID.Text = ""
        ' L and T start at 0 and are handed to GetMargin to receive the stored left and top
        ' margins; if it leaves them untouched, the boxes show 0.
        Dim L As Short, T As Short
        ' lblFY has to be filled before FillCombo, whose query filters on it.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        Call GetMargin("TANCorrection", L, T)
        txtLeft.Text = L
        txtTop.Text = T
        ' Cleared after the margin boxes are written, so any change recorded while filling them is
        ' dropped.
        blnMarginChange = False

        lblID.Text = ""
        Call FillCombo()

        ' Appends the assessee name to the caption each time Load runs.
        Me.Text = Me.Text & "- " & strAssesseeName

L0:
        Exit Sub
L1:
        MsgBox("Error at frmTANDataCorrectionForm : frmTANDataCorrectionForm_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Loads the ID and TAN of every saved correction for this assessee and year into
    ''' cboPendingPAN; Load, delete and save of a new record all call it.
    ''' </summary>
    Private Sub FillCombo()
        On Error GoTo L1

        Dim strQuery As String
        ' The assessee number goes through Val, so non-numeric text becomes 0. Single quotes in
        ' the year are doubled so it stays one SQL literal: a year of X'Y is sent as 'X''Y'.
        strQuery = "Select ID,TAN From TDS_TANCorrection where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And FY ='" & lblFY.Text.Replace("'", "''") & "'"
        Dim dtTable As New DataTable
        dtTable = GetTable(strQuery)
        ' With no matching rows the combo is left as it was, keeping any earlier data source and
        ' selection.
        If dtTable.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource, so the binding shows TAN
            ' and carries ID as soon as the table is attached; SelectedIndex 0 then picks the
            ' first record.
            cboPendingPAN.DisplayMember = "TAN"
            cboPendingPAN.ValueMember = "ID"
            cboPendingPAN.DataSource = dtTable
            cboPendingPAN.SelectedIndex = 0
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTANDataCorrectionForm : Fillcombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        On Error GoTo L1

        ' Nothing happens while lblID is empty, and the row is removed only on a Yes answer; the
        ' prompt names the TAN currently shown in cboPendingPAN.
        If lblID.Text <> "" Then
            If MsgBox("Do you want to delete TANDataCorrectionForm information for " & cboPendingPAN.Text & "?", vbYesNo + vbQuestion, "GalreRen e-TDS - TANDataCorrectionForm") = vbYes Then
                Dim strSQL As String
                ' The ID is spliced into the statement as text and executed through RunSql.
                strSQL = "DELETE FROM TDS_TANCorrection Where ID = " & Str(lblID.Text) & " "
                RunSql(strSQL)
                MsgBox("Deleted Successfully", MsgBoxStyle.Information)

                ' Reloads the list from the table after the deletion.
                FillCombo()

            End If
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm49B : btnDeleteForm_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        On Error GoTo L1

        Dim blnNewRecord As Boolean

        Dim dtTable As New DataTable
        Dim strQuery As String

        ' The connection is checked before the read below.
        Call CheckDatabaseConnection()

        ' Reading by ID decides between insert and update. With no row returned, a new row is
        ' built from the same table, so it has every column of TDS_TANCorrection; otherwise the
        ' first row is edited in place. An empty lblID gives Val 0 and WHERE ID = 0.
        strQuery = "Select * From TDS_TANCorrection " & " Where ID = " & Val(lblID.Text).ToString & ""
        dtTable = GetTable(strQuery)

        Dim dtRow As DataRow

        If dtTable.Rows.Count = 0 Then
            dtRow = dtTable.NewRow
        Else
            dtRow = dtTable.Rows(0)
        End If

        ' Each control goes to a fixed column. The names must match the table exactly as spelled
        ' here, because DataRow.Item throws for an unknown column name and sends control to L1.
        dtRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        dtRow.Item("FY") = lblFY.Text
        dtRow.Item("TAN") = txtTAN.Text
        dtRow.Item("OfficeName") = txtGovtOffice.Text
        dtRow.Item("OrganisationName") = txtGovtOrgansation.Text
        dtRow.Item("DeptName") = txtGovtDept.Text
        dtRow.Item("MinistryName") = txtGovtMinistry.Text
        dtRow.Item("Designation1") = txtGovtPersonResponsible.Text
        dtRow.Item("OffiiceName1") = txtSAOffice.Text
        dtRow.Item("OrganisationName1") = txtSAOrganisation.Text
        dtRow.Item("Designation2") = txtSAPersonResponsible.Text
        dtRow.Item("CompanyName") = txtCoName.Text
        dtRow.Item("Designation3") = txtCoPersonResponsible.Text
        dtRow.Item("CompanyName1") = txtBranchCoName.Text
        dtRow.Item("DivisionName") = txtBranchCoDivision.Text
        dtRow.Item("BranchName") = txtBranchLocation.Text
        dtRow.Item("Designation4") = txtBranchPersonResponsible.Text
        dtRow.Item("LastName") = txtIndividualLastName.Text
        dtRow.Item("FirstName") = txtIndividualFirstName.Text
        dtRow.Item("MiddleName") = txtIndividualMiddleName.Text
        dtRow.Item("LastName1") = txtBussLastName.Text
        dtRow.Item("FirstName1") = txtBussFirstName.Text
        dtRow.Item("MiddleName1") = txtBussMiddleName.Text
        dtRow.Item("BranchName1") = txtBussLocation.Text
        dtRow.Item("Firm") = txtFirmName.Text
        dtRow.Item("BranchOfFirm") = txtFirmBranchName.Text
        dtRow.Item("BranchName2") = txtFirmBranchLocation.Text
        dtRow.Item("Flat") = txtFlat.Text
        dtRow.Item("Premices") = txtPremises.Text
        dtRow.Item("Road") = txtRoad.Text
        dtRow.Item("Area") = txtArea.Text
        dtRow.Item("Town") = txtCity.Text
        dtRow.Item("State") = cboState.Text
        dtRow.Item("PINCode") = txtPIN.Text
        dtRow.Item("STDCode") = txtSTDNo.Text
        dtRow.Item("PhonNo") = txtTelNo.Text
        dtRow.Item("eMAIL1") = txtEmail1.Text
        dtRow.Item("eMAIL2") = txtEmail2.Text
        dtRow.Item("PAN") = txtPAN.Text
        dtRow.Item("TAN1") = txtTAN1.Text
        dtRow.Item("TAN2") = txtTAN2.Text
        dtRow.Item("TAN3") = txtTAN3.Text
        dtRow.Item("TAN4") = txtTAN4.Text
        dtRow.Item("Name") = txtVerificationName.Text
        dtRow.Item("Capacity") = txtVerificationCapacity.Text
        dtRow.Item("Verified") = txtVerificationDay.Text
        dtRow.Item("at") = txtPlace.Text

        'CheckBox
        If chk1.Checked = True Then
            ' Each check box is stored as 1 when checked and 0 otherwise, so both states are
            ' always written, and an update clears boxes that were ticked before.
            dtRow.Item("chk1") = 1
        Else
            dtRow.Item("chk1") = 0
        End If
        If chk2.Checked = True Then
            dtRow.Item("chk2") = 1
        Else
            dtRow.Item("chk2") = 0
        End If
        If chk3.Checked = True Then
            dtRow.Item("chk3") = 1
        Else
            dtRow.Item("chk3") = 0
        End If
        If chk4.Checked = True Then
            dtRow.Item("chk4") = 1
        Else
            dtRow.Item("chk4") = 0
        End If
        If chk5.Checked = True Then
            dtRow.Item("chk5") = 1
        Else
            dtRow.Item("chk5") = 0
        End If
        If chk6.Checked = True Then
            dtRow.Item("chk6") = 1
        Else
            dtRow.Item("chk6") = 0
        End If
        If chkDeductorCG.Checked = True Then
            dtRow.Item("chkA") = 1
        Else
            dtRow.Item("chkA") = 0
        End If
        If chkDeductorStatutory.Checked = True Then
            dtRow.Item("chkB") = 1
        Else
            dtRow.Item("chkB") = 0
        End If
        If chkDeductorCompany.Checked = True Then
            dtRow.Item("chkC") = 1
        Else
            dtRow.Item("chkC") = 0
        End If
        If chkDeductorCoBranch.Checked = True Then
            dtRow.Item("chkD") = 1
        Else
            dtRow.Item("chkD") = 0
        End If
        If chkDeductorIndividual.Checked = True Then
            dtRow.Item("chkE") = 1
        Else
            dtRow.Item("chkE") = 0
        End If
        If chkDeductorIndividualBuss.Checked = True Then
            dtRow.Item("chkF") = 1
        Else
            dtRow.Item("chkF") = 0
        End If
        If chkDeductorFirm.Checked = True Then
            dtRow.Item("chkG") = 1
        Else
            dtRow.Item("chkG") = 0
        End If
        If chkDeductorFirmBranch.Checked = True Then
            dtRow.Item("chkH") = 1
        Else
            dtRow.Item("chkH") = 0
        End If
        ' From here the column names differ from the control names. This mapping and the report
        ' names in PopulateTANCorrection are separate lists, and both must change when a box is
        ' added.
        If chkCentralStateGovt1.Checked = True Then
            dtRow.Item("chkCentralGov") = 1
        Else
            dtRow.Item("chkCentralGov") = 0
        End If
        If chkCentralStateGovt3.Checked = True Then
            dtRow.Item("chkStateGov") = 1
        Else
            dtRow.Item("chkStateGov") = 0
        End If
        If chkCentralStateGovt2.Checked = True Then
            dtRow.Item("chkLocalAut1") = 1
        Else
            dtRow.Item("chkLocalAut1") = 0
        End If
        If chkCentralStateGovt4.Checked = True Then
            dtRow.Item("chkLocalAut2") = 1
        Else
            dtRow.Item("chkLocalAut2") = 0
        End If
        If chkStatutoryAutonomous1.Checked = True Then
            dtRow.Item("StatutoryBody") = 1
        Else
            dtRow.Item("StatutoryBody") = 0
        End If
        If chkStatutoryAutonomous2.Checked = True Then
            dtRow.Item("AutonomousBody") = 1
        Else
            dtRow.Item("AutonomousBody") = 0
        End If
        If chkCompany1.Checked = True Then
            dtRow.Item("GovCentralAct") = 1
        Else
            dtRow.Item("GovCentralAct") = 0
        End If
        If chkCompany2.Checked = True Then
            dtRow.Item("GovStateAct") = 1
        Else
            dtRow.Item("GovStateAct") = 0
        End If
        If chkCompany3.Checked = True Then
            dtRow.Item("OtherComp") = 1
        Else
            dtRow.Item("OtherComp") = 0
        End If
        If chkCompany4.Checked = True Then
            dtRow.Item("Title1") = 1
        Else
            dtRow.Item("Title1") = 0
        End If
        If chkCoBranchDivision1.Checked = True Then
            dtRow.Item("chkD1") = 1
        Else
            dtRow.Item("chkD1") = 0
        End If
        If chkCoBranchDivision2.Checked = True Then
            dtRow.Item("chkD2") = 1
        Else
            dtRow.Item("chkD2") = 0
        End If
        If chkCoBranchDivision3.Checked = True Then
            dtRow.Item("chkD3") = 1
        Else
            dtRow.Item("chkD3") = 0
        End If
        If chkCoBranchDivision4.Checked = True Then
            dtRow.Item("chkD4") = 1
        Else
            dtRow.Item("chkD4") = 0
        End If
        If chkIndividualHUF1.Checked = True Then
            dtRow.Item("chkE1") = 1
        Else
            dtRow.Item("chkE1") = 0
        End If
        If chkIndividualHUF2.Checked = True Then
            dtRow.Item("chkE2") = 1
        Else
            dtRow.Item("chkE2") = 0
        End If
        If chkIndividualHUFBranch1.Checked = True Then
            dtRow.Item("chkF1") = 1
        Else
            dtRow.Item("chkF1") = 0
        End If
        If chkIndividualHUFBranch2.Checked = True Then
            dtRow.Item("chkF2") = 1
        Else
            dtRow.Item("chkF2") = 0
        End If
        If chkIndividualPrefixTick1.Checked = True Then
            dtRow.Item("Shri") = 1
        Else
            dtRow.Item("Shri") = 0
        End If
        If chkIndividualPrefixTick2.Checked = True Then
            dtRow.Item("Smt") = 1
        Else
            dtRow.Item("Smt") = 0
        End If

        If chkIndividualPrefixTick3.Checked = True Then
            dtRow.Item("Kumari") = 1
        Else
            dtRow.Item("Kumari") = 0
        End If
        If chkIndividualBranchPrefixTick1.Checked = True Then
            dtRow.Item("Shri1") = 1
        Else
            dtRow.Item("Shri1") = 0
        End If
        If chkIndividualBranchPrefixTick2.Checked = True Then
            dtRow.Item("Smt1") = 1
        Else
            dtRow.Item("Smt1") = 0
        End If
        If chkIndividualBranchPrefixTick3.Checked = True Then
            dtRow.Item("Kumary1") = 1
        Else
            dtRow.Item("Kumary1") = 0
        End If
        If chkNationality1.Checked = True Then
            dtRow.Item("Indian") = 1
        Else
            dtRow.Item("Indian") = 0
        End If
        If chkNationality2.Checked = True Then
            dtRow.Item("Forener") = 1
        Else
            dtRow.Item("Forener") = 0
        End If
        ' A new row is attached to the table only after all of its items are filled, and
        ' blnNewRecord records that for the refresh below.
        If dtTable.Rows.Count = 0 Then
            dtTable.Rows.Add(dtRow)
            blnNewRecord = True
        End If
        ' UpdateDataSet receives the same select query the table was read with, together with the
        ' table holding the new or changed row.
        UpdateDataSet(strQuery, dtTable)
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
        ' Only a new record reloads the list, and the last entry of the reloaded list is then
        ' selected.
        If blnNewRecord = True Then
            Call FillCombo()
            cboPendingPAN.SelectedIndex = cboPendingPAN.Items.Count - 1

        End If
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmTANDataCorrectionForm : SaveTANDataCorrectionForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
