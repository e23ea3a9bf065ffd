' Creates or updates the TDS_Form49B table on SQL Server or MySQL, copies the form's text boxes
' and check-box groups into one row of it, and lists the current assessee's saved rows in
' cboPendingTAN. SaveForm49B drives the flow. It runs checkForm49BTable, loads the row whose ID is
' in lblID, fills it from the controls and writes it back through Connect. After an insert it
' calls FillCombo and selects the newest entry. lblID picks the record being edited, and
' lblAssesseeNo ties records to an assessee both on save and when the combo is filled. SaveForm49B
' and FillCombo each call checkForm49BTable before they query the table.
Imports System.Data.SqlClient
Partial Public Class frmForm49B
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure TDS_Form49B exists for the active engine, which GalreRen_TDS.blnIsMySql selects.
    ''' When the table is missing it is created; when it exists, ApplicantName is added and the
    ''' follow-up steps run.
    ''' </summary>
    Private Sub checkForm49BTable()
        ' Until the first On Error Resume Next, an error goes to the message box at err_Renamed
        ' and ends the check. Because the error is handled here, the caller keeps running either
        ' way.
        On Error GoTo err_Renamed

        Dim strSql As String
        Dim strtable As String

        CheckDatabaseConnection()
        ' The name is joined into every statement below, including the primary-key constraint
        ' name, which comes out as PK_TDS_Form49B.
        strtable = "TDS_Form49B"

        ' When blnIsMySql is False, the SQL Server catalog and T-SQL syntax are used; any other
        ' value takes the MySQL branch.
        If GalreRen_TDS.blnIsMySql = False Then

            ' sys.Tables lists the tables of every schema in the current database, so a
            ' TDS_Form49B under any schema counts as present. Only whether rows come back is used.
            strSql = "Select * from sys.Tables where name ='" & strtable & "'"
            Dim dr As SqlDataReader = Connect.GetReader(strSql)
            If dr.HasRows = True Then
                ' The reader is closed in each branch before the next statement is sent through
                ' Connect.
                dr.Close()
                ' On Error Resume Next replaces the err_Renamed handler for the rest of the
                ' procedure. A failing ALTER, such as when ApplicantName already exists, is then
                ' skipped without a message, and UpdateApplicantName still runs.
                On Error Resume Next
                strSql = "Alter Table [" & strtable & "] Add ApplicantName [nvarchar](max) NULL"
                Connect.RunSqlResumeNext(strSql)

                ' UpdateApplicantName runs only for a table that already existed, on either
                ' engine, and never right after the table is created.
                UpdateApplicantName()
            Else
                dr.Close()
                ' A new SQL Server table gets ApplicantName directly and an IDENTITY(1,1) ID as
                ' its clustered primary key. Every data column allows NULL, which the save relies
                ' on when it writes DBNull for a check-box group with nothing ticked.
                strSql = "CREATE TABLE [dbo].[" & strtable & "](" &
                      "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                      "[AssesseeNo] [bigint] NULL," &
                      "[AssessingOfficer] [nvarchar](max) NULL," &
                      "[ITOffice] [nvarchar](max) NULL," &
                      "[ApplicantName] [nvarchar](max) NULL," &
                      "[AOCode] [nvarchar](10) NULL," &
                      "[AreaCode] [nvarchar](10) NULL," &
                      "[AOType] [nvarchar](10) NULL," &
                      "[RangeCode] [nvarchar](10) NULL," &
                      "[AONumber] [nvarchar](10) NULL," &
                      "[CentralStateGovtTick] [nvarchar](max) NULL," &
                      "[GovtOffice] [nvarchar](max) NULL," &
                      "[GovtOrganization] [nvarchar](max) NULL," &
                      "[GovtDept] [nvarchar](max) NULL," &
                      "[GovtMinistry] [nvarchar](max) NULL," &
                      "[GovtPersonResponsible] [nvarchar](max) NULL," &
                      "[StatutoryAutonomousTick] [nvarchar](max) NULL," &
                      "[LAOffice] [nvarchar](max) NULL," &
                        "[LAOrganization] [nvarchar](max) NULL," &
                        "[LAPersonResponsible] [nvarchar](max) NULL," &
                        "[CompanyTick] [nvarchar](max) NULL," &
                        "[CoName] [nvarchar](max) NULL," &
                        "[CoPersonResponsible] [nvarchar](max) NULL," &
                        "[CoBranchDivisionTick] [nvarchar](max) NULL," &
                        "[CoBranchName] [nvarchar](max) NULL," &
                        "[CoBranchDivision] [nvarchar](max) NULL," &
                        "[CoBranchLocation] [nvarchar](max) NULL," &
                        "[CoBranchPersonResponsible] [nvarchar](max) NULL," &
                        "[IndividualHUFTick] [nvarchar](max) NULL," &
                        "[IndividualPrefixTick] [nvarchar](max) NULL," &
                        "[LastName] [nvarchar](max) NULL," &
                        "[FirstName] [nvarchar](max) NULL," &
                        "[MiddleName] [nvarchar](max) NULL," &
                        "[IndividualHUFBranchTick] [nvarchar](max) NULL," &
                        "[IndividualBranchPrefixTick] [nvarchar](max) NULL," &
                        "[BussLastName] [nvarchar](max) NULL," &
                        "[BussFirstName] [nvarchar](max) NULL," &
                        "[BussMiddleName] [nvarchar](max) NULL," &
                        "[BussLocation] [nvarchar](max) NULL," &
                        "[FirmName] [nvarchar](max) NULL," &
                         "[FirmBranchName] [nvarchar](max) NULL," &
                         "[FirmBranchLocation] [nvarchar](max) NULL," &
                         "[Flat] [nvarchar](max) NULL," &
                         "[Premises] [nvarchar](max) NULL," &
                         "[Road] [nvarchar](max) NULL," &
                         "[Area] [nvarchar](max) NULL," &
                         "[Town] [nvarchar](max) NULL," &
                         "[state] [nvarchar](max) NULL," &
                         "[PinCode] [nvarchar](50) NULL," &
                         "[STDNo] [nvarchar](10) NULL," &
                         "[TelNo] [nvarchar](50) NULL," &
                         "[Email] [nvarchar](max) NULL," &
                         "[Nationality] [nvarchar](max) NULL," &
                         "[PAN] [nvarchar](50) NULL," &
                         "[Tan] [nvarchar](50) NULL," &
                         "[TCN] [nvarchar](50) NULL," &
                         "[Date] [nvarchar](20) NULL," &
                         "[VerificationName] [nvarchar](max) NULL," &
                         "[VerificationCapacity] [nvarchar](max) NULL," &
                         "[VerificationAt] [nvarchar](max) NULL," &
                    "CONSTRAINT [PK_" & strtable & "] PRIMARY KEY CLUSTERED " &
                    "( [ID] Asc )" &
                    "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                ' This uses RunSql while err_Renamed is still the active handler, so a failed
                ' CREATE shows the error box and ends the check.
                Connect.RunSql(strSql)
            End If
        Else
            ' Filtering on table_schema = strMySQLDBname limits the search to the configured
            ' database, so a table of the same name elsewhere on the server does not count.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & GalreRen_TDS.strMySQLDBname & "' AND  TABLE_NAME ='" & strtable & "' "
            ' An empty result from Getsqlvalue is taken to mean the table is missing; any returned
            ' name means it exists.
            If Connect.Getsqlvalue(strSql, Nothing).ToString = "" Then
                ' The MySQL layout matches the SQL Server one column for column. Text columns are
                ' capped at 200 characters instead of max, and ID uses AUTO_INCREMENT instead of
                ' IDENTITY.
                strSql = "CREATE TABLE IF NOT EXISTS " & strtable & "(" &
                         "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "AssessingOfficer nvarchar(200) NULL," &
                        "ITOffice nvarchar(200) NULL," &
                        "ApplicantName nvarchar(200) NULL," &
                        "AOCode nvarchar(10) NULL," &
                        "AreaCode nvarchar(10) NULL," &
                        "AOType nvarchar(10) NULL," &
                        "RangeCode nvarchar(10) NULL," &
                        "AONumber nvarchar(10) NULL," &
                        "CentralStateGovtTick nvarchar(200) NULL," &
                        "GovtOffice nvarchar(200) NULL," &
                        "GovtOrganization nvarchar(200) NULL," &
                        "GovtDept nvarchar(200) NULL," &
                        "GovtMinistry nvarchar(200) NULL," &
                        "GovtPersonResponsible nvarchar(200) NULL," &
                        "StatutoryAutonomousTick nvarchar(200) NULL," &
                        "LAOffice nvarchar(200) NULL," &
                        "LAOrganization nvarchar(200) NULL," &
                        "LAPersonResponsible nvarchar(200) NULL," &
                        "CompanyTick nvarchar(200) NULL," &
                        "CoName nvarchar(200) NULL," &
                        "CoPersonResponsible nvarchar(200) NULL," &
                        "CoBranchDivisionTick nvarchar(200) NULL," &
                        "CoBranchName nvarchar(200) NULL," &
                        "CoBranchDivision nvarchar(200) NULL," &
                        "CoBranchLocation nvarchar(200) NULL," &
                        "CoBranchPersonResponsible nvarchar(200) NULL," &
                        "IndividualHUFTick nvarchar(200) NULL," &
                        "IndividualPrefixTick nvarchar(200) NULL," &
                        "LastName nvarchar(200) NULL," &
                        "FirstName nvarchar(200) NULL," &
                        "MiddleName nvarchar(200) NULL," &
                        "IndividualHUFBranchTick nvarchar(200) NULL," &
                        "IndividualBranchPrefixTick nvarchar(200) NULL," &
                        "BussLastName nvarchar(200) NULL," &
                        "BussFirstName nvarchar(200) NULL," &
                        "BussMiddleName nvarchar(200) NULL," &
                        "BussLocation nvarchar(200) NULL," &
                        "FirmName nvarchar(200) NULL," &
                         "FirmBranchName nvarchar(200) NULL," &
                        "FirmBranchLocation nvarchar(200) NULL," &
                        "Flat nvarchar(200) NULL," &
                        "Premises nvarchar(200) NULL," &
                        "Road nvarchar(200) NULL," &
                        "Area nvarchar(200) NULL," &
                        "Town nvarchar(200) NULL," &
                        "state nvarchar(200) NULL," &
                        "PinCode nvarchar(50) NULL," &
                        "STDNo nvarchar(10) NULL," &
                        "TelNo nvarchar(50) NULL," &
                        "Email nvarchar(200) NULL," &
                        "Nationality nvarchar(200) NULL," &
                        "PAN nvarchar(50) NULL," &
                        "Tan nvarchar(50) NULL," &
                        "TCN nvarchar(50) NULL," &
                        "Date nvarchar(20) NULL," &
                        "VerificationName nvarchar(200) NULL," &
                        "VerificationCapacity nvarchar(200) NULL," &
                         "VerificationAt nvarchar(200) NULL ," &
                    "PRIMARY KEY (`ID`));"
                ' IF NOT EXISTS together with RunSqlResumeNext lets this statement pass even if
                ' the table appeared after the lookup.
                Connect.RunSqlResumeNext(strSql)
                ' AddAutoIcrementinID is called here after creation and again on the
                ' existing-table path, so it runs on ID whichever way the table was reached.
                clsCreateTable.AddAutoIcrementinID(strtable)
            Else
                ' As in the SQL Server branch, errors from here to the end are skipped. RunSql
                ' failing because ApplicantName already exists does not stop UpdateApplicantName
                ' or AddAutoIcrementinID.
                On Error Resume Next
                ' On an existing table, ApplicantName is added as nvarchar(500), wider than the
                ' nvarchar(200) it gets when the table is created above.
                strSql = "Alter Table " & strtable & " Add COLUMN ApplicantName nvarchar(500) NULL"
                Connect.RunSql(strSql)
                UpdateApplicantName()
                clsCreateTable.AddAutoIcrementinID(strtable)
            End If

        End If
' Every path leaves through this label, and an error routed to err_Renamed returns here after its
' message is shown.
exit_Renamed:
        Exit Sub
err_Renamed:
        ' The message names the form and routine, which tells it apart from the same kind of box
        ' raised by SaveForm49B.
        MsgBox("Error at frmForm49B : checkForm49BTable " & vbCrLf & Err.Description, vbInformation)
        ' Resume clears the error state before leaving, so the caller does not see the error.
        Resume exit_Renamed
    End Sub

    ''' <summary>
    ''' Any error jumps to err_Renamed, shows a message box and skips whatever steps remain, so a
    ''' failure before UpdateDataSet writes nothing.
    ''' </summary>
    Private Sub SaveForm49B()
        On Error GoTo err_Renamed
        Dim strSql As String
        Dim tblMain As New DataTable
        Dim row As DataRow
        Dim SaveFlag As Boolean = False
        CheckDatabaseConnection()
        ' The table check runs before the select, so on a first run the table and the columns used
        ' below exist. The check handles its own errors, so a failure inside it still lets the
        ' save go on.
        checkForm49BTable()
        ' Val turns the label into a number, so an empty lblID gives ID = 0. The SQL Server
        ' IDENTITY seed of 1 does not produce that value, so the query returns no rows there. The
        ' statement text is kept because it is passed again to UpdateDataSet.
        strSql = "Select * From TDS_Form49B Where ID = " & Val(lblID.Text).ToString & ""
        tblMain = Connect.GetTable(strSql)
        ' Comparing an Integer with Nothing compares it with 0, so this branch is taken when no
        ' row matched.
        If tblMain.Rows.Count = Nothing Then
            row = tblMain.NewRow
        Else
            ' An existing row is edited in place only when one was found and lblID holds text;
            ' otherwise a new, still unattached row is filled.
            If lblID.Text = "" Then
                row = tblMain.NewRow
            Else
                row = tblMain.Rows(0)
            End If
        End If

        ' AssesseeNo ties the record to the current assessee and is the same value FillCombo
        ' filters on. Val gives 0 for an empty label, so "" is stored as 0.
        row("AssesseeNo") = Val(lblAssesseeNo.Text)
        row("AssessingOfficer") = txtAssessingOfficer.Text
        row("ITOffice") = txtITOffice.Text
        row("AOCode") = txtAOCode.Text
        row("AreaCode") = txtAreaCode.Text
        row("AOType") = txtAOType.Text
        row("RangeCode") = txtRangeCode.Text
        row("AONumber") = txtAONumber.Text
        ' ApplicantName is the column that cboPendingTAN shows for each record.
        row("ApplicantName") = txtNameOfApplicant.Text


        ' The first checked box in this order wins, and its caption text is what gets stored, so
        ' changing a caption changes the stored value. When no box is checked, the column is set
        ' to DBNull on both a new row and an existing one.
        If chkCentralStateGovt.Checked = True Then
            row("CentralStateGovtTick") = chkCentralStateGovt.Text
        Else
            If chkCentralStateGovt1.Checked = True Then
                row("CentralStateGovtTick") = chkCentralStateGovt1.Text
            Else
                If chkCentralStateGovt2.Checked = True Then
                    row("CentralStateGovtTick") = chkCentralStateGovt2.Text
                Else
                    If chkCentralStateGovt3.Checked = True Then
                        row("CentralStateGovtTick") = chkCentralStateGovt3.Text
                    Else
                        row("CentralStateGovtTick") = DBNull.Value
                    End If
                End If
            End If
        End If

        ' Text boxes always write their text, so an empty box stores an empty string rather than
        ' the DBNull that the check-box groups use.
        row("GovtOffice") = txtGovtOffice.Text
        row("GovtOrganization") = txtGovtOrganization.Text
        row("GovtDept") = txtGovtDept.Text
        row("GovtMinistry") = txtGovtMinistry.Text
        row("GovtPersonResponsible") = txtGovtPersonResponsible.Text

        ' Same rule as CentralStateGovtTick: the first checked caption wins, and none checked
        ' clears the column.
        If chkStatutoryAutonomous1.Checked = True Then
            row("StatutoryAutonomousTick") = chkStatutoryAutonomous1.Text
        Else
            If chkStatutoryAutonomous2.Checked = True Then
                row("StatutoryAutonomousTick") = chkStatutoryAutonomous2.Text
            Else
                row("StatutoryAutonomousTick") = DBNull.Value
            End If
        End If

        row("LAOffice") = txtLAOffice.Text
        row("LAOrganization") = txtLAOrganization.Text
        row("LAPersonResponsible") = txtLAPersonResponsible.Text

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkCompany1.Checked = True Then
            row("CompanyTick") = chkCompany1.Text
        Else
            If chkCompany2.Checked = True Then
                row("CompanyTick") = chkCompany2.Text
            Else
                If chkCompany3.Checked = True Then
                    row("CompanyTick") = chkCompany3.Text
                Else
                    If chkCompany4.Checked = True Then
                        row("CompanyTick") = chkCompany4.Text
                    Else
                        row("CompanyTick") = DBNull.Value
                    End If
                End If
            End If
        End If

        row("CoName") = txtCoName.Text
        row("CoPersonResponsible") = txtCoPersonResponsible.Text

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkCoBranchDivision1.Checked = True Then
            row("CoBranchDivisionTick") = chkCoBranchDivision1.Text
        Else
            If chkCoBranchDivision2.Checked = True Then
                row("CoBranchDivisionTick") = chkCoBranchDivision2.Text
            Else
                If chkCoBranchDivision3.Checked = True Then
                    row("CoBranchDivisionTick") = chkCoBranchDivision3.Text
                Else
                    If chkCoBranchDivision4.Checked = True Then
                        row("CoBranchDivisionTick") = chkCoBranchDivision4.Text
                    Else
                        row("CoBranchDivisionTick") = DBNull.Value
                    End If
                End If
            End If
        End If

        row("CoBranchName") = txtCoBranchName.Text
        row("CoBranchDivision") = txtCoBranchDivision.Text
        row("CoBranchLocation") = txtCoBranchLocation.Text
        row("CoBranchPersonResponsible") = txtCoBranchPersonResponsible.Text

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkIndividualHUF1.Checked = True Then
            row("IndividualHUFTick") = chkIndividualHUF1.Text
        Else
            If chkIndividualHUF2.Checked = True Then
                row("IndividualHUFTick") = chkIndividualHUF2.Text
            Else
                row("IndividualHUFTick") = DBNull.Value
            End If
        End If

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkIndividualBranchPrefix1.Checked = True Then
            row("IndividualBranchPrefixTick") = chkIndividualBranchPrefix1.Text
        Else
            If chkIndividualBranchPrefix2.Checked = True Then
                row("IndividualBranchPrefixTick") = chkIndividualBranchPrefix2.Text
            Else
                If chkIndividualBranchPrefix3.Checked = True Then
                    row("IndividualBranchPrefixTick") = chkIndividualBranchPrefix3.Text
                Else
                    row("IndividualBranchPrefixTick") = DBNull.Value
                End If
            End If
        End If

        row("LastName") = txtLastName.Text
        row("FirstName") = txtFirstName.Text
        row("MiddleName") = txtMiddleName.Text

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkIndividualHUFBranch1.Checked = True Then
            row("IndividualHUFBranchTick") = chkIndividualHUFBranch1.Text
        Else
            If chkIndividualHUFBranch2.Checked = True Then
                row("IndividualHUFBranchTick") = chkIndividualHUFBranch2.Text
            Else
                row("IndividualHUFBranchTick") = DBNull.Value
            End If
        End If

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkIndividualPrefix1.Checked = True Then
            row("IndividualPrefixTick") = chkIndividualPrefix1.Text
        Else
            If chkIndividualPrefix2.Checked = True Then
                row("IndividualPrefixTick") = chkIndividualPrefix2.Text
            Else
                If chkIndividualPrefix3.Checked = True Then
                    row("IndividualPrefixTick") = chkIndividualPrefix3.Text
                Else
                    row("IndividualPrefixTick") = DBNull.Value
                End If
            End If
        End If

        row("BussLastName") = txtBussLastName.Text
        row("BussFirstName") = txtBussFirstName.Text
        row("BussMiddleName") = txtBussMiddleName.Text
        row("BussLocation") = txtBussLocation.Text

        row("FirmName") = txtFirmName.Text
        row("FirmBranchName") = txtFirmBranchName.Text
        row("FirmBranchLocation") = txtFirmBranchLocation.Text
        row("Flat") = txtFlat.Text
        row("Premises") = txtPremises.Text
        row("Road") = txtRoad.Text
        row("Area") = txtArea.Text
        row("Town") = txtTown.Text
        row("state") = txtState.Text
        row("PinCode") = txtPINCode.Text
        row("STDNo") = txtSTDNo.Text
        row("TelNo") = txtTelNo.Text
        row("Email") = txtEmail.Text

        ' Same rule: the first checked caption wins, and none checked clears the column.
        If chkNationality1.Checked = True Then
            row("Nationality") = chkNationality1.Text
        Else
            If chkNationality2.Checked = True Then
                row("Nationality") = chkNationality2.Text
            Else
                row("Nationality") = DBNull.Value
            End If
        End If

        row("PAN") = txtPAN.Text
        row("Tan") = txtTAN.Text
        row("TCN") = txtTCN.Text
        ' The date is stored as the masked box's text in an nvarchar(20) column, not as a date
        ' value, so the format the mask produces is what is read back.
        row("Date") = mskDate.Text

        row("VerificationName") = txtVerificationName.Text
        row("VerificationCapacity") = txtVerificationCapacity.Text
        ' VerificationAt is filled from txtVerificationDay.
        row("VerificationAt") = txtVerificationDay.Text

        ' In a single-line If, both statements after Then are conditional. The row is appended and
        ' SaveFlag is set only when the select found nothing, which marks this save as an insert.
        If tblMain.Rows.Count = Nothing Then tblMain.Rows.Add(row) : SaveFlag = True
        ' The same select text that loaded tblMain is passed back with it, and the added or edited
        ' row is written through Connect.UpdateDataSet.
        Connect.UpdateDataSet(strSql, tblMain)

        ' The combo is rebuilt only after an insert. An update leaves the current list and
        ' selection as they are, even if ApplicantName changed.
        If SaveFlag = True Then
            FillCombo()
            ' FillCombo orders by ID, so the last item has the highest ID for this assessee and is
            ' taken as the row just inserted. For example, IDs 3, 7 and 12 give Count 3 and
            ' SelectedIndex 2, which selects ID 12.
            cboPendingTAN.SelectedIndex = cboPendingTAN.Items.Count - 1
        End If
exit_Renamed:
        Exit Sub
err_Renamed:
        MsgBox("Error at frmForm49B : SaveForm49B " & vbCrLf & Err.Description, vbInformation)
        Resume exit_Renamed
    End Sub

    ''' <summary>
    ''' Binds cboPendingTAN to the ID and ApplicantName of every TDS_Form49B row for the assessee in
    ''' lblAssesseeNo, in ascending ID order, and selects the first one.
    ''' </summary>
    Private Sub FillCombo()
        Dim strSql As String
        Dim tblTan As New DataTable
        ' It runs the connection and table checks itself, so it works whether or not a save came
        ' first. It has no error handler of its own, so when SaveForm49B calls it, a failure here
        ' ends in that routine's message box.
        CheckDatabaseConnection()
        checkForm49BTable()
        ' Val makes the filter numeric, so an empty lblAssesseeNo filters on AssesseeNo = 0.
        strSql = "Select ID,ApplicantName From TDS_Form49B where AssesseeNo=" & Val(lblAssesseeNo.Text).ToString & " Order by ID"
        tblTan = Connect.GetTable(strSql)
        ' When the assessee has no rows, nothing is rebound, and the combo keeps whatever list and
        ' selection it had before.
        If tblTan.Rows.Count > 0 Then
            ' DisplayMember and ValueMember are set before DataSource, so once the table is
            ' attached the items show ApplicantName and SelectedValue yields ID.
            cboPendingTAN.DisplayMember = "ApplicantName"
            cboPendingTAN.ValueMember = "ID"
            cboPendingTAN.DataSource = tblTan
            cboPendingTAN.SelectedIndex = 0
        End If
    End Sub
End Class
