' Copies the PAN correction entries from the form's controls into a report and into one row of the
' TDS_NewPANForm table. On load the form takes its look, place and financial year from
' frmAssesseeIndex. It then makes sure the table exists with the columns the save writes, and only
' after that fills the pending-form list. The order matters because SaveNewPANForm and FillCombo
' read the table that CheckTableForPANCorrection prepares. Saving finds the row whose ID is in
' lblID and either updates it or adds a new row, and after an insert it reselects the list.
Partial Public Class frmPANCorrectionForm
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Fills ReportToView one field at a time from the controls. Text goes through putValues with a
    ''' field prefix and two positions, so several controls can share one prefix. For example, txtR
    ''' takes the mother's last, first and middle names at 1–25, 26–50 and 51–75. Ticked check boxes
    ''' and options set their field to the same mark. Unticked ones write nothing, so those fields
    ''' keep whatever the report already holds.
    ''' </summary>
    Private Sub PopulatePANCorrection()
        ' When a call fails, execution moves on to the next line. One missing report field
        ' therefore leaves the remaining fields still filled.
        On Error Resume Next

        ' Each putValues text is upper-cased first. State, country, e-mail, verifier name,
        ' capacity, document count and place go through SetCrText instead and keep the case they
        ' were typed in.
        putValues(ReportToView, txtPAN.Text.ToUpper, 10, "txtP", 1)
        putValues(ReportToView, txtLastName.Text.ToUpper, 25, "txtA", 1)
        putValues(ReportToView, txtFirstName.Text.ToUpper, 25, "txtB", 1)
        putValues(ReportToView, txtMiddleName.Text.ToUpper, 25, "txtC", 1)
        putValues(ReportToView, txtCardName.Text.ToUpper, 74, "txtD", 1)
        putValues(ReportToView, txtFatherLastName.Text.ToUpper, 25, "txtE", 1)
        putValues(ReportToView, txtFatherFirstName.Text.ToUpper, 25, "txtF", 1)
        putValues(ReportToView, txtFatherMiddleName.Text.ToUpper, 25, "txtG", 1)
        putValues(ReportToView, txtMotherLastName.Text.ToUpper, 25, "txtR", 1)
        putValues(ReportToView, txtMotherFirstName.Text.ToUpper, 50, "txtR", 26)
        putValues(ReportToView, txtMotherMiddleName.Text.ToUpper, 75, "txtR", 51)
        putValues(ReportToView, mskDOB.Text.ToUpper, 8, "txtH", 1)
        putValues(ReportToView, txtOffName.Text.ToUpper, 25, "txtI", 1)
        putValues(ReportToView, txtOffFlat.Text.ToUpper, 25, "txtJ", 1)
        putValues(ReportToView, txtOffPremises.Text.ToUpper, 25, "txtK", 1)
        putValues(ReportToView, txtRoad.Text.ToUpper, 25, "txtL", 1)
        ' Road, area and district fill txtL at 1–25, 26–50 and 51–75. The PIN follows at 76–81,
        ' after the state is set into its own field.
        putValues(ReportToView, txtOffTaluka.Text.ToUpper, 50, "txtL", 26)
        putValues(ReportToView, txtOffDist.Text.ToUpper, 75, "txtL", 51)
        SetCrText(ReportToView, "txtState", cboState.Text)
        putValues(ReportToView, txtOffPIN.Text.ToUpper, 81, "txtL", 76)
        SetCrText(ReportToView, "txtCountry", txtCountry.Text)
        ' The phone number is split across txtM: country code at 1–3, STD code at 4–10 and the
        ' number at 11–23.
        putValues(ReportToView, txtCountryCode.Text.ToUpper, 3, "txtM", 1)
        putValues(ReportToView, txtSTDCode.Text.ToUpper, 10, "txtM", 4)
        putValues(ReportToView, txtPhone.Text.ToUpper, 23, "txtM", 11)
        SetCrText(ReportToView, "txtemailID", txtemailID.Text)
        putValues(ReportToView, txtAADHAARnumber.Text.ToUpper, 12, "txtN", 1)
        ' The three PAN numbers share txtO at 1–10, 11–20 and 21–30, which matches the 10-position
        ' PAN field under txtP.
        putValues(ReportToView, txtPAN1.Text.ToUpper, 10, "txtO", 1)
        putValues(ReportToView, txtPAN2.Text.ToUpper, 20, "txtO", 11)
        putValues(ReportToView, txtPAN3.Text.ToUpper, 30, "txtO", 21)
        SetCrText(ReportToView, "txtName", txtName.Text)
        SetCrText(ReportToView, "txtCapacity", txtCapacity.Text)
        SetCrText(ReportToView, "txtNoOfDoc", txtNoOfDoc.Text)
        SetCrText(ReportToView, "txtPLACE", txtPLACE.Text)
        putValues(ReportToView, mskVerifyDate.Text.ToUpper, 8, "txtQ", 1)


        ' The father and mother ticks are separate fields, and so are the two address options. If
        ' both controls of a pair are checked, both fields get the mark.
        If chkFatherName.Checked Then SetCrText(ReportToView, "txtFatherName", "ü")
        If chkMotherName.Checked Then SetCrText(ReportToView, "txtMotherName", "ü")
        If optCommAddr1.Checked Then SetCrText(ReportToView, "txtCommAddrRes", "ü")
        If optCommAddr2.Checked Then SetCrText(ReportToView, "txtCommAddrOff", "ü")

        If chkSexMale.Checked Then SetCrText(ReportToView, "txtSexMale", "ü")
        If chkSexFemale.Checked Then SetCrText(ReportToView, "txtSexFemale", "ü")

        ' The numbering shifts by one here: chkPrefix1 to chkPrefix4 mark txtPrefix0 to
        ' txtPrefix3. The tick boxes below keep the same number, so chk1 marks txtTick1.
        If chkPrefix1.Checked Then SetCrText(ReportToView, "txtPrefix0", "ü")
        If chkPrefix2.Checked Then SetCrText(ReportToView, "txtPrefix1", "ü")
        If chkPrefix3.Checked Then SetCrText(ReportToView, "txtPrefix2", "ü")
        If chkPrefix4.Checked Then SetCrText(ReportToView, "txtPrefix3", "ü")

        If chk1.Checked Then SetCrText(ReportToView, "txtTick1", "ü")
        If chk2.Checked Then SetCrText(ReportToView, "txtTick2", "ü")
        If chk3.Checked Then SetCrText(ReportToView, "txtTick3", "ü")
        If chk4.Checked Then SetCrText(ReportToView, "txtTick4", "ü")
        If chk5.Checked Then SetCrText(ReportToView, "txtTick5", "ü")
        If chk6.Checked Then SetCrText(ReportToView, "txtTick6", "ü")
        If chk7.Checked Then SetCrText(ReportToView, "txtTick7", "ü")
        If chk8.Checked Then SetCrText(ReportToView, "txtTick8", "ü")
        If chk9.Checked Then SetCrText(ReportToView, "txtTick9", "ü")
        If chk10.Checked Then SetCrText(ReportToView, "txtTick10", "ü")
        If chk11.Checked Then SetCrText(ReportToView, "txtTick11", "ü")
    End Sub

    ''' <summary>
    ''' The button stays disabled while the save runs, so a second click can't start another save of
    ''' the same data. The save traps its own errors, which means the button is enabled again
    ''' afterwards.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        SaveNewPANForm()
        btnSave.Enabled = True
    End Sub
    ''' <summary>
    ''' Loads the record for lblID, copies every control into the row, and writes it back through
    ''' Connect.UpdateDataSet. A success message is shown at the end. Any error jumps to L1, shows
    ''' the message and exits, so the success message and the list refresh are skipped.
    ''' </summary>
    Private Sub SaveNewPANForm()
        On Error GoTo L1

        Dim strSQL As String
        Dim tblTable As DataTable = New DataTable
        Dim rowGrid As DataRow
        Dim blnAdd As Boolean = False

        'Check for valid database connection
        DataGateway.CheckDatabaseConnection()
        ' Val turns the label into a number, so an empty or non-numeric lblID becomes 0. For
        ' example, "" gives "Where ID = 0", which matches no row because the SQL Server ID
        ' identity starts at 1. The save then takes the insert path.
        strSQL = "Select * From TDS_NewPANForm " & " Where ID = " & Val(lblID.Text).ToString & ""

        'Set Adapter
        tblTable = Connect.GetTable(strSQL)
        ' With no match, NewRow makes a detached row with the table's columns. Otherwise the
        ' existing row is edited in place.
        If tblTable.Rows.Count = 0 Then
            rowGrid = tblTable.NewRow
        Else
            rowGrid = tblTable.Rows(0)
        End If

        'First Row for Status Information
        rowGrid("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' lblFY is set from frmAssesseeIndex.cboFY on load, so the row is filed under the year
        ' chosen there.
        rowGrid("FY") = lblFY.Text
        ' Each prefix goes to its own 0-or-1 column rather than one coded value. If several boxes
        ' are ticked, several columns hold 1.
        rowGrid("Shri") = Val(IIf(chkPrefix1.Checked, 1, 0))
        rowGrid("Smt") = Val(IIf(chkPrefix2.Checked, 1, 0))
        rowGrid("Kumari") = Val(IIf(chkPrefix3.Checked, 1, 0))
        rowGrid("Ms") = Val(IIf(chkPrefix4.Checked, 1, 0))

        rowGrid("PAN") = txtPAN.Text
        rowGrid("LastName1") = txtLastName.Text
        rowGrid("FirstName1") = txtFirstName.Text
        rowGrid("MiddleName1") = txtMiddleName.Text
        rowGrid("NameOnPANCard") = txtCardName.Text
        rowGrid("LastName2") = txtFatherLastName.Text
        rowGrid("FirstName2") = txtFatherFirstName.Text
        rowGrid("MiddleName2") = txtFatherMiddleName.Text

        ' CheckTableForPANCorrection creates these columns, or adds them to an older table. The
        ' Contains check lets the save go on when an old table was not upgraded.
        If tblTable.Columns.Contains("MotherLastName") Then
            rowGrid("MotherLastName") = txtMotherLastName.Text
        End If
        If tblTable.Columns.Contains("MotherFirstName") Then
            rowGrid("MotherFirstName") = txtMotherFirstName.Text
        End If
        If tblTable.Columns.Contains("MotherMiddleName") Then
            rowGrid("MotherMiddleName") = txtMotherMiddleName.Text
        End If

        If tblTable.Columns.Contains("chkFather") Then
            rowGrid("chkFather") = Val(IIf(chkFatherName.Checked, 1, 0))
        End If

        If tblTable.Columns.Contains("chkMother") Then
            rowGrid("chkMother") = Val(IIf(chkMotherName.Checked, 1, 0))
        End If
        rowGrid("Male") = Val(IIf(chkSexMale.Checked, 1, 0))
        rowGrid("Female") = Val(IIf(chkSexFemale.Checked, 1, 0))

        ' Unlike the mother and father columns above, Transgender and AadharName are written
        ' without a Contains check. If either column is missing, the assignment raises an error
        ' and nothing is saved. CheckTableForPANCorrection adds both.
        rowGrid("Transgender") = Val(IIf(chkTransgender.Checked, 1, 0))

        ' The code stores 1 for the first address option and 2 for the second. If neither is
        ' checked it stores 0, and the first option wins if both are set.
        If optCommAddr1.Checked Then
            rowGrid("AddressForCommunication") = 1
        ElseIf optCommAddr2.Checked Then
            rowGrid("AddressForCommunication") = 2
        Else
            rowGrid("AddressForCommunication") = 0
        End If
        ' DOB and FormDate are stored as the masked text exactly as shown, in nvarchar(20)
        ' columns, not as dates.
        rowGrid("DOB") = mskDOB.Text
        rowGrid("OfficeName") = txtOffName.Text
        rowGrid("Flat") = txtOffFlat.Text
        rowGrid("PremicesName") = txtOffPremises.Text
        rowGrid("Road") = txtRoad.Text
        rowGrid("Area") = txtOffTaluka.Text
        rowGrid("Town") = txtOffDist.Text
        rowGrid("State") = cboState.Text
        rowGrid("Country") = txtCountry.Text
        rowGrid("PINCode") = txtOffPIN.Text
        rowGrid("CountryCode") = txtCountryCode.Text
        rowGrid("STDCode") = txtSTDCode.Text
        rowGrid("MobNo") = txtPhone.Text
        rowGrid("EmailID") = txtemailID.Text
        rowGrid("AadharNo") = txtAADHAARnumber.Text
        rowGrid("AadharName") = txtAadharName.Text
        rowGrid("PAN1") = txtPAN1.Text
        rowGrid("PAN2") = txtPAN2.Text
        rowGrid("PAN3") = txtPAN3.Text
        rowGrid("VerificationName") = txtName.Text
        rowGrid("Capacity") = txtCapacity.Text
        ' Val reads leading digits and gives 0 for text without them. For example, "3 copies" is
        ' stored as 3 and "none" as 0.
        rowGrid("Enclosed") = Val(txtNoOfDoc.Text)
        rowGrid("Place") = txtPLACE.Text
        rowGrid("FormDate") = mskVerifyDate.Text

        ' Each box writes both 1 and 0, so clearing a box on an existing record overwrites a
        ' previously saved 1.
        If chk1.Checked Then
            rowGrid("Chk1") = 1
        Else
            rowGrid("Chk1") = 0
        End If

        If chk2.Checked Then
            rowGrid("Chk2") = 1
        Else
            rowGrid("Chk2") = 0
        End If

        If chk3.Checked Then
            rowGrid("Chk3") = 1
        Else
            rowGrid("Chk3") = 0
        End If

        If chk4.Checked Then
            rowGrid("Chk4") = 1
        Else
            rowGrid("Chk4") = 0
        End If

        If chk5.Checked Then
            rowGrid("Chk5") = 1
        Else
            rowGrid("Chk5") = 0
        End If

        If chk6.Checked Then
            rowGrid("Chk6") = 1
        Else
            rowGrid("Chk6") = 0
        End If

        If chk7.Checked Then
            rowGrid("Chk7") = 1
        Else
            rowGrid("Chk7") = 0
        End If

        If chk8.Checked Then
            rowGrid("Chk8") = 1
        Else
            rowGrid("Chk8") = 0
        End If

        If chk9.Checked Then
            rowGrid("Chk9") = 1
        Else
            rowGrid("Chk9") = 0
        End If

        If chk10.Checked Then
            rowGrid("Chk10") = 1
        Else
            rowGrid("Chk10") = 0
        End If

        If chk11.Checked Then
            rowGrid("Chk11") = 1
        Else
            rowGrid("Chk11") = 0
        End If

        If chk12.Checked Then
            rowGrid("Chk12") = 1
        Else
            rowGrid("Chk12") = 0
        End If

        ' A row made by NewRow is not in the table until it is added. Rows.Count is therefore
        ' still 0 here only for a new record, and an existing row is never added twice.
        If tblTable.Rows.Count = 0 Then
            tblTable.Rows.Add(rowGrid)
            blnAdd = True
        End If

        'Update to database
        Connect.UpdateDataSet(strSQL, tblTable)
        ' Only an insert changes the set of saved forms, so the list is refilled just in that
        ' case.
        If blnAdd Then
            FillCombo()
            ' The code selects the last entry of the refilled list. If the list is empty, Count −
            ' 1 is −1, which clears the selection.
            cboPendingPAN.SelectedIndex = cboPendingPAN.Items.Count - 1
        End If
        MsgBox("Data Saved Successfully")
L0:
        Exit Sub
L1:
        ' The handler reports the error and then resumes at L0, which leaves the sub.
        MsgBox("Error at frmPANCorrectionForm : SaveNewPANForm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Sets up the form as an MDI child with frmAssesseeIndex's colours, background image and city.
    ''' It prepares the table, loads the saved margins and fills the list of pending forms.
    ''' </summary>
    Private Sub frmNewPANForm_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Dim intLeft As Int16
        Dim intTop As Int16

        On Error GoTo L1

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        txtPLACE.Text = frmAssesseeIndex.txtCity.Text
        ' The default verification date is today, written in day/month/year order.
        mskVerifyDate.Text = Date.Today.ToString("dd/MM/yyyy")

        ' This must run before FillCombo and before any save, so the table and its newer columns
        ' exist when they are read.
        CheckTableForPANCorrection()
        lblID.Text = ""
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        ' The tick image is loaded from Tick2.png in the application folder. If the file is
        ' missing, GetInstance raises an error, and the handler skips the rest of the setup,
        ' including the margins and FillCombo.
        strTickPath = Application.StartupPath.ToString & "\Tick2.png"
        img = iTextSharp.text.Image.GetInstance(strTickPath)
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnDeleteForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnInstruction.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnNew.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnOnlineForm.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnFillFromAI.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage

        ' GetMargin receives intLeft and intTop for the "PANCorrection" key. The values it leaves
        ' there are shown in txtLeft and txtTop.
        GetMargin("PANCorrection", intLeft, intTop)
        txtLeft.Text = intLeft
        txtTop.Text = intTop
        blnMarginChange = False
        lblID.Text = ""
        FillCombo()
        ' The assessee's name is appended to the caption each time the form loads.
        Me.Text = Me.Text & "- " & GalreRen_TDS.strAssesseeName
L0:
        Exit Sub
L1:
        MsgBox("Error at frmPANCorrection : frmNewPANForm_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Makes sure TDS_NewPANForm exists on either SQL Server or MySQL. If the table exists, the
    ''' columns added later (the mother's names, father/mother ticks, Transgender, AadharName) are
    ''' added one by one, and any that already exist fail without stopping the rest. If the table is
    ''' missing, it is created with the full column list. Either way the columns SaveNewPANForm
    ''' writes without a check are present afterwards.
    ''' </summary>
    Private Sub CheckTableForPANCorrection()
        On Error GoTo L1

        Dim strSQL As String
        Dim dtr As SqlClient.SqlDataReader
        Dim strTable As String

        'Check for valid database connection
        DataGateway.CheckDatabaseConnection()

        strTable = "TDS_NewPANForm"

        ' blnIsMySql chooses the dialect. The SQL Server branch checks sys.Tables, while the MySQL
        ' branch checks information_schema inside strMySQLDBname.
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            dtr = Connect.GetReader(strSQL)
            ' The reader is closed before further commands run on the connection. A SqlDataReader
            ' left open on a connection blocks other commands on that connection.
            If dtr.HasRows Then
                dtr.Close()
                ' From here on, each ALTER for a column that already exists raises an error that
                ' is ignored. This makes running these statements on every load harmless.
                On Error Resume Next
                strSQL = "Alter Table [" & strTable & "] Add AadharName [nvarchar](200) NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add MotherLastName [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add MotherFirstName [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add MotherMiddleName [nvarchar](50) NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add chkFather [tinyint] NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add chkMother [tinyint] NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table [" & strTable & "] Add Transgender [tinyint] NULL"
                Connect.RunSqlResumeNext(strSQL)

                ' Leaving here keeps an existing table from reaching the CREATE below.
                Exit Sub
            End If
            ' The reader for the not-found case is closed too, before the CREATE runs.
            dtr.Close()
            ' The full column list includes every column the ALTERs above add, so a newly created
            ' table needs no upgrade. ID is an identity starting at 1, so ID 0 never matches a
            ' saved row.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[FY] [nvarchar](20) NULL," &
            "[PAN] [nvarchar](10) NULL," &
            "[Shri] [tinyint] NULL," &
            "[Smt] [tinyint] NULL," &
            "[Kumari] [tinyint] NULL," &
            "[Ms] [tinyint] NULL," &
            "[LastName1] [nvarchar](50) NULL," &
            "[FirstName1] [nvarchar](30) NULL," &
            "[MiddleName1] [nvarchar](30) NULL," &
            "[NameOnPANCard] [nvarchar](120) NULL," &
            "[LastName2] [nvarchar](50) NULL," &
            "[FirstName2] [nvarchar](30) NULL," &
            "[MiddleName2] [nvarchar](30) NULL," &
            "[MotherLastName] [nvarchar](50) NULL," &
            "[MotherFirstName] [nvarchar](50) NULL," &
            "[MotherMiddleName] [nvarchar](50) NULL," &
            "[chkFather] [tinyint] NULL," &
            "[chkMother] [tinyint] NULL," &
            "[DOB] [nvarchar](20) NULL," &
            "[Male] [tinyint] NULL," &
            "[Female] [tinyint] NULL," &
            "[Transgender] [tinyint] NULL," &
            "[AddressForCommunication] [tinyint] NULL," &
            "[OfficeName] [nvarchar](max) NULL," &
            "[Flat] [nvarchar](50) NULL," &
            "[PremicesName] [nvarchar](50) NULL," &
            "[Road] [nvarchar](50) NULL," &
            "[Area] [nvarchar](50) NULL," &
            "[Town] [nvarchar](50) NULL," &
            "[State] [nvarchar](100) NULL," &
            "[Country] [nvarchar](50) NULL," &
            "[PINCode] [nvarchar](10) NULL," &
            "[CountryCode] [nvarchar](50) NULL," &
            "[STDCode] [nvarchar](20) NULL," &
            "[MobNo] [nvarchar](50) NULL," &
            "[EmailID] [nvarchar](150) NULL," &
            "[AadharNo] [nvarchar](20) NULL," &
            "[AadharName] [nvarchar](200) NULL," &
            "[PAN1] [nvarchar](20) NULL," &
            "[PAN2] [nvarchar](20) NULL," &
            "[PAN3] [nvarchar](20) NULL," &
            "[VerificationName] [nvarchar](150) NULL," &
            "[Capacity] [nvarchar](50) NULL," &
            "[Enclosed] [bigint] NULL," &
            "[Place] [nvarchar](50) NULL," &
            "[FormDate] [nvarchar](20) NULL," &
            "[Chk1] [tinyint] NULL," &
            "[Chk2] [tinyint] NULL," &
            "[Chk3] [tinyint] NULL," &
            "[Chk4] [tinyint] NULL," &
            "[Chk5] [tinyint] NULL," &
            "[Chk6] [tinyint] NULL," &
            "[Chk7] [tinyint] NULL," &
            "[Chk8] [tinyint] NULL," &
            "[Chk9] [tinyint] NULL," &
            "[Chk10] [tinyint] NULL," &
            "[Chk11] [tinyint] NULL," &
            "[Chk12] [tinyint] NULL," &
            "CONSTRAINT [PK_" & strTable &
            "] PRIMARY KEY CLUSTERED ( [ID] Asc )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            Connect.RunSql(strSQL)
        Else
            strSQL = "Select Table_name from information_schema.tables " &
               " Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTable & "' "

            ' An empty result from the information_schema query means the table is absent, and the
            ' code falls through to CREATE.
            If Connect.Getsqlvalue(strSQL, Nothing).ToString <> "" Then
                ' Errors from these ALTER statements are ignored as well, so columns that already
                ' exist don't stop the remaining steps.
                On Error Resume Next
                strSQL = "Alter Table " & strTable & " Add COLUMN AadharName nvarchar(200) NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN AadharName nvarchar(200) NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN MotherLastName nvarchar(50) NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN MotherFirstName nvarchar(50) NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN MotherMiddleName nvarchar(50) NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN chkFather int NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN chkMother int NULL"
                Connect.RunSql(strSQL)

                strSQL = "Alter Table " & strTable & " Add COLUMN Transgender int NULL"
                Connect.RunSql(strSQL)

                ' This is called on an existing table after the column additions and before
                ' leaving.
                clsCreateTable.AddAutoIcrementinID(strTable)
                Exit Sub

            End If
            ' IF NOT EXISTS makes the CREATE a no-op if the table appeared since the check. The
            ' MySQL version uses int for the flag columns where SQL Server uses tinyint.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(" &
            "ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "FY nvarchar(20) NULL," &
            "PAN nvarchar(10) NULL," &
            "Shri int NULL," &
            "Smt int NULL," &
            "Kumari int NULL," &
            "Ms int NULL," &
            "LastName1 nvarchar(50) NULL," &
            "FirstName1 nvarchar(30) NULL," &
            "MiddleName1 nvarchar(30) NULL," &
            "NameOnPANCard nvarchar(120) NULL," &
            "LastName2 nvarchar(50) NULL," &
            "FirstName2 nvarchar(30) NULL," &
            "MiddleName2 nvarchar(30) NULL," &
            "MotherLastName nvarchar(50) NULL," &
            "MotherFirstName nvarchar(50) NULL," &
            "MotherMiddleName nvarchar(50) NULL," &
            "chkFather int NULL," &
            "chkMother int NULL," &
            "DOB nvarchar(20) NULL," &
            "Male int NULL," &
            "Female int NULL," &
            "Transgender int NULL," &
            "AddressForCommunication int NULL," &
            "OfficeName nvarchar(500) NULL," &
            "Flat nvarchar(50) NULL," &
            "PremicesName nvarchar(50) NULL," &
            "Road nvarchar(50) NULL," &
            "Area nvarchar(50) NULL," &
            "Town nvarchar(50) NULL," &
            "State nvarchar(100) NULL," &
            "Country nvarchar(50) NULL," &
            "PINCode nvarchar(10) NULL," &
            "CountryCode nvarchar(50) NULL," &
            "STDCode nvarchar(20) NULL," &
            "MobNo nvarchar(50) NULL," &
            "EmailID nvarchar(150) NULL," &
            "AadharNo nvarchar(20) NULL," &
            "AadharName nvarchar(200) NULL," &
            "PAN1 nvarchar(20) NULL," &
            "PAN2 nvarchar(20) NULL," &
            "PAN3 nvarchar(20) NULL," &
            "VerificationName nvarchar(150) NULL," &
            "Capacity nvarchar(50) NULL," &
            "`Enclosed` bigint NULL," &
            "Place nvarchar(50) NULL," &
            "FormDate nvarchar(20) NULL," &
            "Chk1 int NULL," &
            "Chk2 int NULL," &
            "Chk3 int NULL," &
            "Chk4 int NULL," &
            "Chk5 int NULL," &
            "Chk6 int NULL," &
            "Chk7 int NULL," &
            "Chk8 int NULL," &
            "Chk9 int NULL," &
            "Chk10 int NULL," &
            "Chk11 int NULL," &
            "Chk12 int NULL ,PRIMARY KEY (`ID`));"

            Connect.RunSql(strSQL)
        End If
L0:
        Exit Sub
L1:
        ' Any error outside the ignored ALTER sections ends the check with a message, and the form
        ' load goes on.
        MsgBox("Error at frmPANCorrection : CheckTableForPANCorrection " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub


End Class
