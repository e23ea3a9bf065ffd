' Keeps one AIN application form per assessee and financial year in the TDS_FormAIN table, and
' prints it through a Crystal report. On load, the form first copies defaults from the open
' frmAssesseeIndex master screen. It then creates the table if it is missing, on SQL Server or
' MySQL. Any saved row then overwrites those defaults, so stored values win over master data. Save
' writes the controls back to the same key, which is the assessee number label plus the FY label.
' Preview and print both rebuild the report from the current control text, not from the table, and
' apply the page margins stored under the "FormAIN" key.
Imports CrystalDecisions.CrystalReports.Engine
Public Class frmFormAIN
    ''' <summary>
    ''' Becomes True when either margin box is edited, and is reset only at the end of load. Preview
    ''' and print save the margins only while it is True.
    ''' </summary>
    Dim blnMarginChange As Boolean
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub checkFormAIN()
        ' Any error shows a message naming this routine, then resumes at L0 and leaves, so a
        ' failed create does not stop the load.
        On Error GoTo L1
        CheckDatabaseConnection()
        Dim strFormAIN As String = "TDS_FormAIN"
        Dim strSql As String

        Dim drFormAIN As SqlClient.SqlDataReader
        ' SQL Server has no CREATE TABLE IF NOT EXISTS, so that branch probes sys.Tables first and
        ' returns early when the table is found. The reader is closed on both paths so it is not
        ' left open.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strFormAIN & "'"
            drFormAIN = GetReader(strSql)
            If drFormAIN.HasRows = True Then
                drFormAIN.Close()
                Exit Sub
            Else
                drFormAIN.Close()
            End If


            ' The column names must stay in step with the MySQL definition below and with the
            ' names used by LoadFormAIN and SaveFormAIN. The only difference is nvarchar(max) here
            ' versus nvarchar(500) there. MobNo is NOT NULL; save always writes the mobile box
            ' text, and an empty string still satisfies that.
            strSql = "CREATE TABLE [dbo].[" & strFormAIN & "]([ID] [bigint] IDENTITY(1,1) NOT NULL," _
                    & "[AssesseeNo] [bigint] NULL,[FY] [nvarchar](20) NULL,[NameOfCIT] [nvarchar](max) NULL,[AddOfCIT] [nvarchar](max) NULL," _
                    & "[ChkCentral] [tinyint] NULL,[ChkState] [tinyint] NULL,[Ministry] [nvarchar](max) NULL,[SubMinistry] [nvarchar](max) NULL," _
                    & "[Other] [nvarchar](max) NULL,[State] [nvarchar](max) NULL,[Office] [nvarchar](max) NULL,[Department] [nvarchar](max) NULL," _
                    & "[PAOCode] [nvarchar](50) NULL,[PAORegNo] [nvarchar](50) NULL,[PAOTAN] [nvarchar](50) NULL,[Flat] [nvarchar](100) NULL," _
                    & "[Premises] [nvarchar](100) NULL,[Area] [nvarchar](100) NULL,[Road] [nvarchar](100) NULL,[City] [nvarchar](100) NULL," _
                    & "[UnionTeriTory] [nvarchar](100) NULL,[PIN] [nvarchar](10) NULL,[MobNo] [nvarchar](50) NOT NULL,[STD] [nvarchar](20) NULL," _
                    & "[Telephone] [nvarchar](50) NULL,[Email] [nvarchar](150) NULL,[Email1] [nvarchar](150) NULL,[VerName] [nvarchar](150) NULL," _
                    & "[Capacity] [nvarchar](100) NULL,[Date] [nvarchar](20) NULL,[Place] [nvarchar](50) NULL,[Date1] [nvarchar](20) NULL," _
                    & "[Place1] [nvarchar](50) NULL,[VerCITName] [nvarchar](max) NULL,[VerCITAdd] [nvarchar](max) NULL," _
                    & "CONSTRAINT [PK_TDS_FormAIN] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " _
                    & "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " _
                    & "ON [PRIMARY]) ON [PRIMARY]"
            RunSql(strSql)
        Else
            ' The same columns for MySQL, which creates the table only when absent. ID
            ' auto-increments and is the primary key, as with the IDENTITY column above.
            strSql = "CREATE TABLE IF NOT EXISTS " & strFormAIN & "(ID bigint NOT NULL AUTO_INCREMENT," _
             & "AssesseeNo bigint NULL,FY nvarchar(20) NULL,NameOfCIT nvarchar(500) NULL,AddOfCIT nvarchar(500) NULL," _
                    & "ChkCentral tinyint NULL,ChkState tinyint NULL,Ministry nvarchar(500) NULL,SubMinistry nvarchar(500) NULL," _
                    & "Other nvarchar(500) NULL,State nvarchar(500) NULL,Office nvarchar(500) NULL,Department nvarchar(500) NULL," _
                    & "PAOCode nvarchar(50) NULL,PAORegNo nvarchar(50) NULL,PAOTAN nvarchar(50) NULL,Flat nvarchar(100) NULL," _
                    & "Premises nvarchar(100) NULL,Area nvarchar(100) NULL,Road nvarchar(100) NULL,City nvarchar(100) NULL," _
                    & "UnionTeriTory nvarchar(100) NULL,PIN nvarchar(10) NULL,MobNo nvarchar(50) NOT NULL,STD nvarchar(20) NULL," _
                    & "Telephone nvarchar(50) NULL,Email nvarchar(150) NULL,Email1 nvarchar(150) NULL,VerName nvarchar(150) NULL," _
                    & "Capacity nvarchar(100) NULL,Date nvarchar(20) NULL,Place nvarchar(50) NULL,Date1 nvarchar(20) NULL," _
                    & "Place1 nvarchar(50) NULL,VerCITName nvarchar(500) NULL,VerCITAdd nvarchar(500) NULL ,PRIMARY KEY (`ID`));"
            RunSql(strSql)
        End If
L0:     Exit Sub
L1:     MsgBox("Error at frmFormAIN: checkFormAIN " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Load order matters. Master defaults come first and the table is ensured before LoadFormAIN
    ''' selects from it. Saved values are then applied over the defaults.
    ''' </summary>
    Private Sub frmFormAIN_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        On Error GoTo L1
        ' The form opens inside the main MDI window and copies its colours and button image from
        ' frmAssesseeIndex.
        Me.MdiParent = MDIParent1

        Dim intMarginLeft, intMarginTop As Short
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnInstructionAndFOrm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillFromMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' The FY shown here becomes half of the record key used by LoadFormAIN and SaveFormAIN.
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' Fills every field from the master screen before any saved row is read. When no row
        ' exists for this key, these values stay on screen.
        FillFromMaster()
        checkFormAIN()
        LoadFormAIN()

        ' The values held in intMarginLeft and intMarginTop after GetMargin fills the "FormAIN"
        ' margins are shown in the margin boxes.
        GetMargin("FormAIN", intMarginLeft, intMarginTop)
        txtLeft.Text = intMarginLeft
        txtTop.Text = intMarginTop
        ' Setting the two margin boxes above raises their TextChanged handlers, so the flag is
        ' cleared again here. Otherwise, opening the form alone would count as a margin change.
        blnMarginChange = False

        Me.Text = Me.Text & "- " & strAssesseeName

L0:     Exit Sub
L1:     MsgBox("Error at frmFormAIN : frmFormAIN_Load " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Reads the row for the current assessee and FY into the controls. A DBNull column becomes an
    ''' empty string, so a saved row blanks any default that it stores as null.
    ''' </summary>
    Private Sub LoadFormAIN()
        On Error GoTo L1
        Dim strSql As String
        Dim dtFormAIN As New DataTable
        ' Val turns a non-numeric assessee label into 0, and single quotes in the FY are doubled
        ' for the SQL literal.
        strSql = "Select * From TDS_FormAIN Where AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & _
            " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "'"
        dtFormAIN = GetTable(strSql)

        ' Only the first matching row is used. With no row, the controls keep whatever
        ' FillFromMaster put there.
        If dtFormAIN.Rows.Count > 0 Then
            With dtFormAIN.Rows(0)
                txtNameOfCIT.Text = IIf(IsDBNull(.Item("NameOfCIT")) = True, "", .Item("NameOfCIT"))
                txtAddressOfCIT.Text = IIf(IsDBNull(.Item("AddOfCIT")) = True, "", .Item("AddOfCIT"))
                cboMinistry.Text = IIf(IsDBNull(.Item("Ministry")) = True, "", .Item("Ministry"))
                cboSubMinistry.Text = IIf(IsDBNull(.Item("SubMinistry")) = True, "", .Item("SubMinistry"))
                txtOther.Text = IIf(IsDBNull(.Item("Other")) = True, "", .Item("Other"))
                cboState.Text = IIf(IsDBNull(.Item("State")) = True, "", .Item("State"))
                txtOfficeName.Text = IIf(IsDBNull(.Item("Office")) = True, "", .Item("Office"))
                txtDeptName.Text = IIf(IsDBNull(.Item("Department")) = True, "", .Item("Department"))
                txtPAOCode.Text = IIf(IsDBNull(.Item("PAOCode")) = True, "", .Item("PAOCode"))
                txtPAORegNo.Text = IIf(IsDBNull(.Item("PAORegNo")) = True, "", .Item("PAORegNo"))
                txtPAOTAN.Text = IIf(IsDBNull(.Item("PAOTAN")) = True, "", .Item("PAOTAN"))
                txtFlat.Text = IIf(IsDBNull(.Item("Flat")) = True, "", .Item("Flat"))
                txtPremises.Text = IIf(IsDBNull(.Item("Premises")) = True, "", .Item("Premises"))
                txtArea.Text = IIf(IsDBNull(.Item("Area")) = True, "", .Item("Area"))
                txtRoad.Text = IIf(IsDBNull(.Item("Road")) = True, "", .Item("Road"))
                txtCity.Text = IIf(IsDBNull(.Item("City")) = True, "", .Item("City"))
                ' The UnionTeriTory column feeds cmbState, which is separate from cboState, loaded
                ' from the State column above.
                cmbState.Text = IIf(IsDBNull(.Item("UnionTeriTory")) = True, "", .Item("UnionTeriTory"))
                txtPIN.Text = IIf(IsDBNull(.Item("PIN")) = True, "", .Item("PIN"))
                txtMobile.Text = IIf(IsDBNull(.Item("MobNo")) = True, "", .Item("MobNo"))
                txtSTD.Text = IIf(IsDBNull(.Item("STD")) = True, "", .Item("STD"))
                txtTelephoneNo.Text = IIf(IsDBNull(.Item("Telephone")) = True, "", .Item("Telephone"))
                txtEmail.Text = IIf(IsDBNull(.Item("Email")) = True, "", .Item("Email"))
                txtEmail1.Text = IIf(IsDBNull(.Item("Email1")) = True, "", .Item("Email1"))
                txtVerName.Text = IIf(IsDBNull(.Item("VerName")) = True, "", .Item("VerName"))
                txtCapacity.Text = IIf(IsDBNull(.Item("Capacity")) = True, "", .Item("Capacity"))
                ' Dates are stored as plain nvarchar text and put straight into the masked boxes.
                mskDate.Text = IIf(IsDBNull(.Item("Date")) = True, "", .Item("Date"))
                txtPlace.Text = IIf(IsDBNull(.Item("Place")) = True, "", .Item("Place"))
                mskDate1.Text = IIf(IsDBNull(.Item("Date1")) = True, "", .Item("Date1"))
                txtPlace1.Text = IIf(IsDBNull(.Item("Place1")) = True, "", .Item("Place1"))
                txtVerCITName.Text = IIf(IsDBNull(.Item("VerCITName")) = True, "", .Item("VerCITName"))
                txtVerCITAdd.Text = IIf(IsDBNull(.Item("VerCITAdd")) = True, "", .Item("VerCITAdd"))
                ' The tinyint flags are compared as text. Only a stored 1 checks the box; 0, any
                ' other number or null leave it unchecked.
                If IIf(IsDBNull(.Item("chkCentral")) = True, "", .Item("chkCentral")).ToString = "1" Then
                    chkCentral.Checked = True
                Else
                    chkCentral.Checked = False
                End If
                If IIf(IsDBNull(.Item("chkState")) = True, "", .Item("chkState")).ToString = "1" Then
                    chkState.Checked = True
                Else
                    chkState.Checked = False
                End If

            End With

        End If
L0:     Exit Sub
L1:     MsgBox("Error at frmFormAIN : LoadFormAIN " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Each Enter handler below selects the whole content, so typing replaces the value instead of
    ''' appending to it.
    ''' </summary>
    Private Sub txtNameOfCIT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNameOfCIT.Enter
        txtNameOfCIT.SelectAll()
    End Sub
    Private Sub txtAddressOfCIT_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddressOfCIT.Enter
        txtAddressOfCIT.SelectAll()
    End Sub
    Private Sub cboMinistry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboMinistry.Enter
        cboMinistry.SelectAll()
    End Sub
    Private Sub cboSubMinistry_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboSubMinistry.Enter
        cboSubMinistry.SelectAll()
    End Sub
    Private Sub txtOther_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOther.Enter
        txtOther.SelectAll()
    End Sub
    Private Sub cboState_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cboState.Enter
        cboState.SelectAll()
    End Sub
    Private Sub txtOfficeName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOfficeName.Enter
        txtOfficeName.SelectAll()
    End Sub
    Private Sub txtDeptName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDeptName.Enter
        txtDeptName.SelectAll()
    End Sub
    Private Sub txtPAOCode_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAOCode.Enter
        txtPAOCode.SelectAll()
    End Sub
    Private Sub txtPAORegNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAORegNo.Enter
        txtPAORegNo.SelectAll()
    End Sub
    Private Sub txtPAOTAN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPAOTAN.Enter
        txtPAOTAN.SelectAll()
    End Sub
    Private Sub txtFlat_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFlat.Enter
        txtFlat.SelectAll()
    End Sub
    Private Sub txtPremises_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPremises.Enter
        txtPremises.SelectAll()
    End Sub
    Private Sub txtArea_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtArea.Enter
        txtArea.SelectAll()
    End Sub
    Private Sub txtRoad_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRoad.Enter
        txtRoad.SelectAll()
    End Sub
    Private Sub txtCity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.Enter
        txtCity.SelectAll()
    End Sub
    Private Sub cmbState_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbState.Enter
        cmbState.SelectAll()
    End Sub
    Private Sub txtPIN_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPIN.Enter
        txtPIN.SelectAll()
    End Sub
    Private Sub txtMobile_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMobile.Enter
        txtMobile.SelectAll()
    End Sub
    Private Sub txtSTD_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSTD.Enter
        txtSTD.SelectAll()
    End Sub
    Private Sub txtTelephoneNo_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTelephoneNo.Enter
        txtTelephoneNo.SelectAll()
    End Sub
    Private Sub txtEmail_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail.Enter
        txtEmail.SelectAll()
    End Sub
    Private Sub txtEmail1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtEmail1.Enter
        txtEmail1.SelectAll()
    End Sub
    Private Sub txtVerName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerName.Enter
        txtVerName.SelectAll()
    End Sub
    Private Sub txtCapacity_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCapacity.Enter
        txtCapacity.SelectAll()
    End Sub
    Private Sub mskDate_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDate.Enter
        mskDate.SelectAll()
    End Sub
    Private Sub txtPlace_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace.Enter
        txtPlace.SelectAll()
    End Sub
    Private Sub mskDate1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles mskDate1.Enter
        mskDate1.SelectAll()
    End Sub
    Private Sub txtPlace1_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtPlace1.Enter
        txtPlace1.SelectAll()
    End Sub
    Private Sub txtVerCITName_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerCITName.Enter
        txtVerCITName.SelectAll()
    End Sub
    Private Sub txtVerCITAdd_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtVerCITAdd.Enter
        txtVerCITAdd.SelectAll()
    End Sub
    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub
    ''' <summary>
    ''' Any edit, even retyping the same number, marks the margins as changed. They are then saved
    ''' on the next preview or print.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub
    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click

        SaveFormAIN()
    End Sub
    ''' <summary>
    ''' Update-or-insert for the current assessee and FY. The same select as LoadFormAIN finds the
    ''' existing row, and its text is passed to UpdateDataSet together with the changed table.
    ''' </summary>
    Private Sub SaveFormAIN()
        On Error GoTo L1
        Dim strsql As String
        Dim dtFormAIN As New DataTable
        CheckDatabaseConnection()
        strsql = "Select * From TDS_FormAIN Where AssesseeNo =" & Val(Me.lblAssesseeNo.Text) & _
            " And FY ='" & Replace(Me.lblFY.Text, "'", "''") & "'"
        dtFormAIN = GetTable(strsql)
        Dim dr As DataRow
        ' With no existing row, a fresh row is built from the table's schema. It is added only
        ' after all columns are set.
        If dtFormAIN.Rows.Count = 0 Then
            dr = dtFormAIN.NewRow
        Else
            dr = dtFormAIN.Rows(0)
        End If
        ' The key columns are written on every save, so a new row gets the same assessee number
        ' (Val, so 0 if not numeric) and FY that the lookup used.
        dr("AssesseeNo") = Val(Me.lblAssesseeNo.Text)
        dr("FY") = Me.lblFY.Text
        dr("NameOfCIT") = Me.txtNameOfCIT.Text
        dr("AddOfCIT") = Me.txtAddressOfCIT.Text
        dr("Ministry") = Me.cboMinistry.Text
        dr("SubMinistry") = Me.cboSubMinistry.Text
        dr("Other") = Me.txtOther.Text
        dr("State") = Me.cboState.Text
        dr("Office") = Me.txtOfficeName.Text
        dr("Department") = Me.txtDeptName.Text
        dr("PAOCode") = Me.txtPAOCode.Text
        dr("PAORegNo") = Me.txtPAORegNo.Text
        dr("PAOTAN") = Me.txtPAOTAN.Text
        dr("Flat") = Me.txtFlat.Text
        dr("Premises") = Me.txtPremises.Text
        dr("Area") = Me.txtArea.Text
        dr("Road") = Me.txtRoad.Text
        dr("City") = Me.txtCity.Text
        dr("UnionTeriTory") = Me.cmbState.Text
        dr("PIN") = Me.txtPIN.Text
        dr("MobNo") = Me.txtMobile.Text
        dr("STD") = Me.txtSTD.Text
        dr("Telephone") = Me.txtTelephoneNo.Text
        dr("Email") = Me.txtEmail.Text
        dr("Email1") = Me.txtEmail1.Text
        dr("VerName") = Me.txtVerName.Text
        dr("Capacity") = Me.txtCapacity.Text
        dr("Date") = Me.mskDate.Text
        dr("Place") = Me.txtPlace.Text
        dr("Date1") = Me.mskDate1.Text
        dr("Place1") = Me.txtPlace1.Text
        dr("VerCITName") = Me.txtVerCITName.Text
        dr("VerCITAdd") = Me.txtVerCITAdd.Text


        ' Checked boxes are stored as 1 and unchecked as 0, the values that LoadFormAIN tests for.
        If Me.chkCentral.Checked = True Then
            dr("chkCentral") = 1
        Else
            dr("chkCentral") = 0
        End If
        If Me.chkState.Checked = True Then
            dr("chkState") = 1
        Else
            dr("chkState") = 0
        End If


        ' The row count is still zero here only for a new row, so an existing row is edited in
        ' place and not added twice.
        If dtFormAIN.Rows.Count = 0 Then
            dtFormAIN.Rows.Add(dr)
        End If
        UpdateDataSet(strsql, dtFormAIN)


        ' Reached only when nothing above raised an error; a failure jumps to L1 and skips this
        ' message.
        MsgBox("Data Saved Successfully", MsgBoxStyle.OkOnly)
L0:     Exit Sub
L1:     MsgBox("Error at frmFormAIN : SaveFormAIN " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Each hover handler swaps in the highlight image from the master screen, and the matching
    ''' MouseLeave restores the normal background image.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Margins are saved first when edited, so the next load shows them. A new report is loaded,
    ''' filled from the controls, set to A4 with the margins applied, and shown in the preview
    ''' window.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1

        If blnMarginChange = True Then
            AddUpdateMargin("FormAIN", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ' Replaces any report left over from an earlier preview or print, so fields set then do
        ' not carry over.
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ' The report file is resolved relative to the executable's folder, so a missing Reports
        ' folder there raises an error that is reported below.
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\FormAIN.rpt")

        Call PopulateAIN()

        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim myPageMargins As CrystalDecisions.Shared.PageMargins
        ' Crystal page margins are set in twips. A left box value of 10 becomes 10 * 56.7 = 567,
        ' and non-numeric text gives 0. The right and bottom margins are not set here.
        myPageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        myPageMargins.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)

        frmPreview.CrystalReportViewer1.ReportSource = Report.ReportToView
        frmPreview.Show()
L0:     Exit Sub
L1:     MsgBox("Error at frmFormAIN : btnPreview_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Prepares the report exactly as preview does, with the same margin save, A4 size and margins,
    ''' and then opens frmPrint.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        On Error GoTo L1

        If blnMarginChange = True Then
            AddUpdateMargin("FormAIN", Val(txtLeft.Text), Val(txtTop.Text))
        End If
        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(System.Windows.Forms.Application.StartupPath & "\Reports\FormAIN.rpt")
        Call PopulateAIN()
        Report.ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        Dim myPageMargins As CrystalDecisions.Shared.PageMargins
        myPageMargins.leftMargin = Val(txtLeft.Text) * 56.7
        myPageMargins.topMargin = Val(txtTop.Text) * 56.7
        Report.ReportToView.PrintOptions.ApplyPageMargins(myPageMargins)

        frmPrint.Show()
L0:
        Exit Sub
' As in preview, a failure here shows a message.
L1:
        MsgBox("Error at frmFormAIN : btnPrint_Click " & vbCrLf & Err.Description, vbInformation)
        Resume L0
    End Sub
    ''' <summary>
    ''' Copies control text into the report's named text fields through SetCrText. On Error Resume
    ''' Next means a field name missing from the report, or any failing call, is skipped and the
    ''' rest are still set.
    ''' </summary>
    Private Sub PopulateAIN()
        On Error Resume Next

        SetCrText(ReportToView, "txtAddressOfCIT", txtAddressOfCIT.Text)
        SetCrText(ReportToView, "txtArea", txtArea.Text)
        SetCrText(ReportToView, "txtCapacity", txtCapacity.Text)
        SetCrText(ReportToView, "txtCity", txtCity.Text)
        SetCrText(ReportToView, "txtDeptName", txtDeptName.Text)
        SetCrText(ReportToView, "txtEmail", txtEmail.Text)
        SetCrText(ReportToView, "txtEmail1", txtEmail1.Text)
        SetCrText(ReportToView, "txtFlat", txtFlat.Text)
        SetCrText(ReportToView, "txtMobile", txtMobile.Text)
        SetCrText(ReportToView, "txtNameOfCIT", txtNameOfCIT.Text)
        SetCrText(ReportToView, "txtOfficeName", txtOfficeName.Text)
        SetCrText(ReportToView, "txtPAOCode", txtPAOCode.Text)
        SetCrText(ReportToView, "txtPAORegNo", txtPAORegNo.Text)
        SetCrText(ReportToView, "txtPAOTAN", txtPAOTAN.Text)
        SetCrText(ReportToView, "txtPIN", txtPIN.Text)
        SetCrText(ReportToView, "txtPlace", txtPlace.Text)
        SetCrText(ReportToView, "txtPlace1", txtPlace1.Text)
        SetCrText(ReportToView, "txtPremises", txtPremises.Text)
        SetCrText(ReportToView, "txtRoad", txtRoad.Text)
        SetCrText(ReportToView, "txtSTD", txtSTD.Text)
        SetCrText(ReportToView, "txtTelephoneNo", txtTelephoneNo.Text)
        SetCrText(ReportToView, "txtVerCITAdd", txtVerCITAdd.Text)
        SetCrText(ReportToView, "txtVerCITName", txtVerCITName.Text)
        SetCrText(ReportToView, "txtVerName", txtVerName.Text)
        SetCrText(ReportToView, "mskDate", mskDate.Text)
        SetCrText(ReportToView, "mskDate1", mskDate1.Text)

        SetCrText(ReportToView, "cmbState", cmbState.Text)

        ' Only the first two characters of the ministry text are printed; for example, text "12
        ' Abc" prints "12".
        SetCrText(ReportToView, "cboMinistry", Microsoft.VisualBasic.Left(cboMinistry.Text, 2))

        ' The state is printed as whatever EncodeState returns for the combo text, not as the text
        ' itself.
        SetCrText(ReportToView, "cboState", EncodeState(cboState.Text))

        ' The sub-ministry prints as its 1-based position with two digits, so SelectedIndex 4
        ' prints "05". With nothing selected (-1), the field keeps its design-time text.
        If cboSubMinistry.SelectedIndex >= 0 Then
            SetCrText(ReportToView, "cboSubMinistry", Format((cboSubMinistry.SelectedIndex + 1), "00"))
        End If

        ' A checked box sets its report field to the "ü" character. An unchecked box leaves the
        ' field as designed in the report.
        If chkCentral.Checked = True Then
            SetCrText(ReportToView, "chkCentral", "ü")
        End If
        If chkState.Checked = True Then
            SetCrText(ReportToView, "chkState", "ü")
        End If

    End Sub
    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

    End Sub
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Opens the published AIN application form by starting explorer with its web address in a
    ''' maximised window. Any failure to start it only shows a message.
    ''' </summary>
    Private Sub btnInstructionAndFOrm_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstructionAndFOrm.Click
        On Error GoTo L1

        Shell("explorer https://www.tin-nsdl.com/download/form-24g/AIN_Application_Form_25062014.pdf", AppWinStyle.MaximizedFocus)

L0:     Exit Sub
L1:     MsgBox("frmFormAIN - btnInstructionAndFOrm_Click :" & vbCrLf & Err.Description)
        Resume L0
    End Sub
    Private Sub btnFillFromMaster_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.Click
        FillFromMaster()
    End Sub
    ''' <summary>
    ''' Copies master data from frmAssesseeIndex into every field, overwriting current entries;
    ''' nothing is stored until Save. On Error Resume Next skips any single assignment that fails,
    ''' such as an index the combo cannot take.
    ''' </summary>
    Private Sub FillFromMaster()
        On Error Resume Next
        Dim allwords(5) As String
        ' Split always returns at least one element, so the first line of the CIT address becomes
        ' the name. For example, "Office A" + CRLF + "Road B" gives the name "Office A".
        allwords = Split(frmAssesseeIndex.txtCITAddress.Text, vbCrLf)
        If allwords.Length > 0 Then
            txtNameOfCIT.Text = allwords(0)
        End If

        ' The full address, including that first line, is joined with the city and PIN, giving
        ' "<address>,<city> Pin-<pin>".
        txtAddressOfCIT.Text = frmAssesseeIndex.txtCITAddress.Text & "," & frmAssesseeIndex.txtCITCity.Text & " Pin-" & frmAssesseeIndex.txtCITPincode.Text
        ' The index is copied rather than the text, so both ministry combos must list their items
        ' in the same order. An index of -1 clears the selection.
        cboMinistry.SelectedIndex = frmAssesseeIndex.cboMinistryType.SelectedIndex

        If frmAssesseeIndex.cboMinistryName.Text <> "" Then
            ' The sub-ministry is matched by its text and chosen only if this combo lists it;
            ' otherwise the current selection stays.
            If cboSubMinistry.Items.Contains(frmAssesseeIndex.cboMinistryName.Text) = True Then
                cboSubMinistry.SelectedIndex = cboSubMinistry.Items.IndexOf(frmAssesseeIndex.cboMinistryName.Text)
            End If

        End If

        ' Deductor type index 0 selects Central. Every other index, including -1 for none, selects
        ' State, so exactly one box ends up checked.
        If frmAssesseeIndex.cboDeductorType.SelectedIndex = 0 Then
            chkCentral.Checked = True
            chkState.Checked = False
        Else
            chkState.Checked = True
            chkCentral.Checked = False
        End If
        txtOther.Text = frmAssesseeIndex.txtOtherName.Text
        txtOfficeName.Text = frmAssesseeIndex.txtOfficeName.Text
        ' The department name is filled with the assessee name, not with a master department
        ' field.
        txtDeptName.Text = strAssesseeName

        txtPAOCode.Text = frmAssesseeIndex.txtPAOCode.Text
        cboState.Text = frmAssesseeIndex.cboState.Text
        txtPAORegNo.Text = frmAssesseeIndex.txtPAORegNo.Text
        txtPAOTAN.Text = frmAssesseeIndex.txtTAN.Text

        txtFlat.Text = frmAssesseeIndex.txtFlat.Text
        txtPremises.Text = frmAssesseeIndex.txtPremises.Text
        txtArea.Text = frmAssesseeIndex.txtArea.Text
        txtRoad.Text = frmAssesseeIndex.txtRoad.Text
        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' cmbState is filled from the same master state combo as cboState above.
        cmbState.Text = frmAssesseeIndex.cboState.Text
        txtPIN.Text = frmAssesseeIndex.mskPIN.Text
        txtMobile.Text = frmAssesseeIndex.txtMobile1.Text
        txtSTD.Text = frmAssesseeIndex.txtSTD1.Text
        txtTelephoneNo.Text = frmAssesseeIndex.txtPhone1.Text
        txtEmail.Text = frmAssesseeIndex.txtEmail1.Text
        txtEmail1.Text = frmAssesseeIndex.txtEmail2.Text
        txtVerName.Text = frmAssesseeIndex.txtPRNAme.Text
        txtCapacity.Text = frmAssesseeIndex.txtPRDesignation.Text
        ' Both dates are set to today in dd/MM/yyyy form, so the fifth of March gives "05/03/"
        ' followed by the four-digit year. The first place is taken from the master city, while
        ' the second place is left as it is.
        mskDate.Text = Date.Today.ToString("dd/MM/yyyy")
        txtPlace.Text = frmAssesseeIndex.txtCity.Text
        mskDate1.Text = Date.Today.ToString("dd/MM/yyyy")
    End Sub
    Private Sub btnFillFromMaster_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.MouseHover
        btnFillFromMaster.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnFillFromMaster_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnFillFromMaster.MouseLeave
        btnFillFromMaster.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnInstructionAndFOrm_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstructionAndFOrm.MouseHover
        btnInstructionAndFOrm.BackgroundImage = frmAssesseeIndex.btnImage.Image

    End Sub
    Private Sub btnInstructionAndFOrm_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInstructionAndFOrm.MouseLeave
        btnInstructionAndFOrm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
End Class
