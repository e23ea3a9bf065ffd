' Provides shared helpers for the TDS program. They check whether a database table exists, shift
' string characters to hide them and restore them, build the current financial-year label, set
' main-menu visibility, and create or extend the TDS_Option settings table. The database routines
' pick SQL Server or MySQL by the shared blnIsMySql flag and call
' DataGateway.CheckDatabaseConnection before querying. EnableDesableMenu reads the edition flags,
' the password-security setting, the access level and the license type, and writes directly to
' controls on MDIParent1 and frmAssesseeIndex. Errors in the database routines are shown in a
' message box and then resumed past rather than raised to the caller.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Returns True only when the catalog query returns at least one row for the given name. The
    ''' no-row path and the error path both end at L0 and return False, so a caller gets the same
    ''' answer for a missing table and a failed query.
    ''' </summary>
    Public Function CheckTableExist(ByVal strTableName As String) As Boolean
        ' Any runtime error jumps to L1, which shows the error text and resumes at L0.
        On Error GoTo L1
        Dim cmdTblExist As SqlCommand
        Dim dtReader As SqlDataReader
        Dim dtReaderMysql As MySqlDataReader

        Dim strTableQry As String
        ' blnIsMySql chooses the backend. The SQL Server lookup in sys.Tables matches on name
        ' alone, while the MySQL lookup also filters on the schema held in strMySQLDBname.
        If blnIsMySql = False Then
            DataGateway.CheckDatabaseConnection()
            strTableQry = "Select * from sys.Tables where name = @TableName"
            cmdTblExist = New SqlCommand(strTableQry, cnTPTDS)
            ' A Nothing table name is bound as an empty string, so AddWithValue always receives a
            ' value.
            cmdTblExist.Parameters.AddWithValue("@TableName", If(strTableName, ""))
            dtReader = cmdTblExist.ExecuteReader

            ' Only the presence of a row matters. The reader is closed before returning True so
            ' the shared connection is not left with an open reader for the next command.
            If dtReader.HasRows Then
                cmdTblExist = Nothing
                CheckTableExist = True
                dtReader.Close()
                Exit Function
            Else
                ' No row means the table is absent: the reader is closed and execution falls
                ' through to L0, which returns False.
                dtReader.Close()
                cmdTblExist = Nothing
            End If
        Else
            DataGateway.CheckDatabaseConnection()
            strTableQry = "Select * From information_schema.tables Where table_schema = @TableSchema AND table_name = @TableName"
            Dim cmdTblExistMysql As MySqlCommand
            cmdTblExistMysql = New MySqlCommand(strTableQry, cnTPTDSMySql)
            ' The schema name is bound the same way as the table name, with Nothing turned into an
            ' empty string.
            cmdTblExistMysql.Parameters.AddWithValue("@TableSchema", If(strMySQLDBname, ""))
            cmdTblExistMysql.Parameters.AddWithValue("@TableName", If(strTableName, ""))
            dtReaderMysql = cmdTblExistMysql.ExecuteReader

            If dtReaderMysql.HasRows Then
                cmdTblExistMysql = Nothing
                CheckTableExist = True
                dtReaderMysql.Close()
                Exit Function
            Else
                dtReaderMysql.Close()
                cmdTblExistMysql = Nothing
            End If

        End If

L0:
        ' Reached both when no matching row was found and after the error handler resumes.
        Return False
L1:
        ' The message names the routine so the user can tell which check failed. Execution then
        ' returns False through L0.
        MsgBox("Error at Module TaxPro_TDS : CheckTableExist " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Function

    ''' <summary>
    ''' Builds the result one character at a time, shifting each character code up by 127; for
    ''' example, code 65 becomes code 192. Mid uses 1-based positions, which is why the loop runs
    ''' from 1 to Len. An empty or Nothing input gives an empty result, because Len returns 0 and
    ''' the loop never runs.
    ''' </summary>
    Public Function EncryptString(ByVal strIn As String) As String
        Dim c As Integer
        Dim strOut As String = ""      ' Output string

        ' Step through every character in the string and add
        ' 127 to its ASCII value.
        For c = 1 To Len(strIn)
            strOut += Chr(Asc(Mid(strIn, c, 1)) + 127)
        Next c
        Return strOut
    End Function

    ''' <summary>
    ''' Inverse of EncryptString: each character code is shifted back down by 127, so code 192
    ''' returns to 65. The round trip only restores the text when the input came from EncryptString.
    ''' </summary>
    Public Function DecryptString(ByVal strIn As String) As String
        Dim c As Integer
        Dim strOut As String = ""      ' Output string

        ' Step through every character in the string and
        ' subtract 127 from its ASCII value.
        For c = 1 To Len(strIn)
            strOut += Chr(Asc(Mid(strIn, c, 1)) - 127)
        Next c
        Return strOut
    End Function

    ''' <summary>
    ''' Sets menu visibility in two passes. The edition flags first apply a complete profile.
    ''' Per-user permissions then can only hide items or disable options, never show them, so the
    ''' permission pass must run after the edition pass. Any item not named in the chosen edition
    ''' block keeps whatever visibility it already had.
    ''' </summary>
    Public Sub EnableDesableMenu()
        ' The flags are tested in the order Standard, Professional, Corporate, and only the first
        ' true one applies. If none is true, no edition block runs and the edition-controlled
        ' items stay as they were.
        If blnETDSStandard = True Then
            With MDIParent1
                ' Standard hides the SFT report, the challan submenu (except challan 281), mail
                ' manager, TRACES certificates, the PAN, TAN, salary, other and audit form menus,
                ' corporate reports, the 15G/15H and 12BA templates, and the 3CD report.
                .SFTReportToolStripMenuItem.Visible = False
                .ChallansToolStripMenuItem.Visible = False
                .Challan281ToolStripMenuItem1.Visible = True
                .Challan282ToolStripMenuItem.Visible = False
                .Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Visible = False
                .Challan285EqualizationLevyToolStrip.Visible = False
                .Challan286ToolStrip.Visible = False
                .Challan287ToolStrip.Visible = False
                .ChallancumReturn26QBToolStripMenuItem.Visible = True
                .Form24GToolStripMenuItem.Visible = True
                .Form24QToolStripMenuItem.Visible = True
                .Form24QNewFY201819ToolStripMenuItem7.Visible = True
                .Form26QToolStripMenuItem.Visible = True
                .Form27QToolStripMenuItem.Visible = True
                .Form27EQToolStripMenuItem.Visible = True
                .TDSMailManagerToolStripMenuItem8.Visible = False
                .Form16TRACESToolStripMenuItem.Visible = False
                .Form16AToolStripMenuItem.Visible = False
                .Form16ASoftwareToolStripMenuItem.Visible = True
                .Form16SoftwareToolStripMenuItem7.Visible = True
                .Form27DToolStripMenuItem.Visible = True
                .PANFormToolStripMenuItem.Visible = False
                .PANForm49AAToolStripMenuItem.Visible = False
                .PANCorrectionToolStripMenuItem.Visible = False
                .TANFormToolStripMenuItem.Visible = False
                .TANCorrectionToolStripMenuItem.Visible = False
                .SalaryRelatedFormToolStripMenuItem.Visible = False
                .OtherTDSFormToolStripMenuItem.Visible = False
                .AuditFormToolStripMenuItem.Visible = False

                .ToolsToolStripMenuItem.Visible = True
                .OnlineServicesToolStripMenuItem.Visible = True

                .ReportsToolStripMenuItem.Visible = True
                .CorporateReportToolStripMenuItem7.Visible = False
                .Form15G15HTemplateToolStripMenuItem7.Visible = False
                .Form12BATemplateToolStripMenuItem7.Visible = False

                ' Standard and Professional hide the computation group on frmAssesseeIndex; only
                ' Corporate shows it.
                frmAssesseeIndex.grpComputation.Visible = False

                .TDSReportFor3CDToolStripMenuItem7.Visible = False
            End With

        ElseIf blnETDSProfessional = True Then

            ' Professional differs from Corporate in only three items: the SFT report, the
            ' corporate report and the computation group, all of which it hides.
            With MDIParent1
                .SFTReportToolStripMenuItem.Visible = False
                .TDSMailManagerToolStripMenuItem8.Visible = True
                .ChallansToolStripMenuItem.Visible = True
                .Challan281ToolStripMenuItem1.Visible = True
                .Challan282ToolStripMenuItem.Visible = True
                .Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Visible = True
                .Challan285EqualizationLevyToolStrip.Visible = True
                .Challan286ToolStrip.Visible = True
                .Challan287ToolStrip.Visible = True
                .ChallancumReturn26QBToolStripMenuItem.Visible = True
                .Form24GToolStripMenuItem.Visible = True
                .Form24QToolStripMenuItem.Visible = True
                .Form24QNewFY201819ToolStripMenuItem7.Visible = True
                .Form26QToolStripMenuItem.Visible = True
                .Form27QToolStripMenuItem.Visible = True
                .Form27EQToolStripMenuItem.Visible = True
                .Form16TRACESToolStripMenuItem.Visible = True
                .Form16AToolStripMenuItem.Visible = True
                .Form16ASoftwareToolStripMenuItem.Visible = True
                .Form16SoftwareToolStripMenuItem7.Visible = True
                .Form27DToolStripMenuItem.Visible = True
                .PANFormToolStripMenuItem.Visible = True
                .PANForm49AAToolStripMenuItem.Visible = True
                .PANCorrectionToolStripMenuItem.Visible = True
                .TANFormToolStripMenuItem.Visible = True
                .TANCorrectionToolStripMenuItem.Visible = True
                .SalaryRelatedFormToolStripMenuItem.Visible = True
                .OtherTDSFormToolStripMenuItem.Visible = True
                .AuditFormToolStripMenuItem.Visible = True

                .ToolsToolStripMenuItem.Visible = True
                .OnlineServicesToolStripMenuItem.Visible = True

                .ReportsToolStripMenuItem.Visible = True
                .CorporateReportToolStripMenuItem7.Visible = False

                frmAssesseeIndex.grpComputation.Visible = False
                .Form15G15HTemplateToolStripMenuItem7.Visible = True
                .Form12BATemplateToolStripMenuItem7.Visible = True

                .TDSReportFor3CDToolStripMenuItem7.Visible = True

            End With

        ElseIf blnETDSCorporate = True Then
            ' Corporate sets every item touched by the edition blocks to visible.
            With MDIParent1
                .SFTReportToolStripMenuItem.Visible = True
                .TDSMailManagerToolStripMenuItem8.Visible = True
                .ChallansToolStripMenuItem.Visible = True
                .Challan281ToolStripMenuItem1.Visible = True
                .Challan282ToolStripMenuItem.Visible = True
                .Challan284TaxUnderTheUndisclosedForeignIncomeAndAssetsAndImpositionOfTaxACT2015ToolStripMenuItem.Visible = True
                .Challan285EqualizationLevyToolStrip.Visible = True
                .Challan286ToolStrip.Visible = True
                .Challan287ToolStrip.Visible = True
                .ChallancumReturn26QBToolStripMenuItem.Visible = True
                .Form24GToolStripMenuItem.Visible = True
                .Form24QToolStripMenuItem.Visible = True
                .Form24QNewFY201819ToolStripMenuItem7.Visible = True
                .Form26QToolStripMenuItem.Visible = True
                .Form27QToolStripMenuItem.Visible = True
                .Form27EQToolStripMenuItem.Visible = True
                .Form16TRACESToolStripMenuItem.Visible = True
                .Form16AToolStripMenuItem.Visible = True
                .Form16ASoftwareToolStripMenuItem.Visible = True
                .Form16SoftwareToolStripMenuItem7.Visible = True
                .Form27DToolStripMenuItem.Visible = True
                .PANFormToolStripMenuItem.Visible = True
                .PANForm49AAToolStripMenuItem.Visible = True
                .PANCorrectionToolStripMenuItem.Visible = True
                .TANFormToolStripMenuItem.Visible = True
                .TANCorrectionToolStripMenuItem.Visible = True
                .SalaryRelatedFormToolStripMenuItem.Visible = True
                .OtherTDSFormToolStripMenuItem.Visible = True
                .AuditFormToolStripMenuItem.Visible = True

                .ToolsToolStripMenuItem.Visible = True
                .OnlineServicesToolStripMenuItem.Visible = True

                .ReportsToolStripMenuItem.Visible = True
                .CorporateReportToolStripMenuItem7.Visible = True
                frmAssesseeIndex.grpComputation.Visible = True
                .Form15G15HTemplateToolStripMenuItem7.Visible = True
                .Form12BATemplateToolStripMenuItem7.Visible = True
                .TDSReportFor3CDToolStripMenuItem7.Visible = True

            End With

        End If

        Dim strTmp As String = ""
        ' Permission checks run only when password security is on and the access level is anything
        ' other than "Admin". Admins keep the full edition profile.
        If blnEnablePasswordSecurity = True And Not strAccessLevel = "Admin" Then
            strTmp = GetModulePermission("Challan(s) / Challan Register")
            ' A permission of "No", or an empty result, hides the item. Any other value leaves the
            ' setting chosen by the edition block.
            If strTmp = "No" Or strTmp = "" Then

                MDIParent1.ChallansToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("Short Deduction Register")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.ShortDeductionRegisterToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("Certificate")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.CertificateToolStripMenuItem.Visible = False
            End If

            ' One PAN Form permission controls all three PAN items, and the TAN Form permission
            ' below controls both TAN items.
            strTmp = GetModulePermission("PAN Form")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.PANFormToolStripMenuItem.Visible = False
                MDIParent1.PANForm49AAToolStripMenuItem.Visible = False
                MDIParent1.PANCorrectionToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("TAN Form")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.TANFormToolStripMenuItem.Visible = False
                MDIParent1.TANCorrectionToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("AIN Application Form")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.AINApplicationToolStripMenuItem7.Visible = False
            End If

            ' The "AIR Return" permission is the one that governs the SFT report item.
            strTmp = GetModulePermission("AIR Return")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.SFTReportToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("Salary Related Form")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.SalaryRelatedFormToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("User Management")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.UserManagementToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("Other TDS Form")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.OtherTDSFormToolStripMenuItem.Visible = False
            End If

            strTmp = GetModulePermission("Other Form")

            ' Denying "Report" hides both the Reports menu and the corporate report item, even in
            ' the Corporate edition.
            strTmp = GetModulePermission("Report")
            If strTmp = "No" Or strTmp = "" Then
                MDIParent1.ReportsToolStripMenuItem.Visible = False
                MDIParent1.CorporateReportToolStripMenuItem7.Visible = False
            End If

            ' Computation permissions are checked only in the Corporate edition, the only one that
            ' shows the computation group. They disable the individual option buttons instead of
            ' hiding them.
            If blnETDSCorporate = True Then

                strTmp = GetModulePermission("Salary Computation")
                If strTmp = "No" Or strTmp = "" Then
                    frmAssesseeIndex.optSal.Enabled = False
                End If

                strTmp = GetModulePermission("Non-Salary Computation")
                If strTmp = "No" Or strTmp = "" Then
                    frmAssesseeIndex.optNonSal.Enabled = False
                End If

                strTmp = GetModulePermission("Non-Residence Computation")
                If strTmp = "No" Or strTmp = "" Then
                    frmAssesseeIndex.optNonRes.Enabled = False
                End If

                strTmp = GetModulePermission("TCS Computation")
                If strTmp = "No" Or strTmp = "" Then
                    frmAssesseeIndex.optTCS.Enabled = False
                End If
            End If


        End If
        ' The backup-copy item depends only on the license type, not on the edition or the
        ' permissions. It is shown for LIC_VERSION and hidden for any other type.
        If LicenseType = License_Type.LIC_VERSION Then
            MDIParent1.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Visible = True
        Else
            MDIParent1.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Returns a "start-end" label for a financial year running from April to March. A date in
    ''' months 4 to 12 of year Y gives "Y-(Y+1)". A date in months 1 to 3 of year Y gives "(Y-1)-Y",
    ''' because that year started the previous April.
    ''' </summary>
    Public Function GetFYFromdate() As String
        Dim retVal As String = ""

        Dim rtnFYVal As String
        If Month(Date.Today) >= 4 And Month(Date.Today) <= 12 Then
            rtnFYVal = Year(Date.Today).ToString & "-" & (Year(Date.Today) + 1).ToString
        Else
            rtnFYVal = (Year(Date.Today) - 1).ToString & "-" & Year(Date.Today).ToString
        End If

        retVal = rtnFYVal

        Return retVal

    End Function

    ''' <summary>
    ''' Makes sure the TDS_Option settings table has its columns. If the table already exists, each
    ''' later column is added with its own ALTER statement. If it is absent, the table is created
    ''' with its columns in one statement. The routine can therefore be called on every start-up
    ''' against old or new databases.
    ''' </summary>
    Public Sub CheckTDSOptionTable()
        On Error GoTo L1
        Dim strTableQry As String
        Dim dtReader As SqlDataReader
        Dim dtReaderMysql As MySqlDataReader

        ' The connection is checked once here, before the backend is chosen.
        DataGateway.CheckDatabaseConnection()


        Dim cmdExcScript As SqlCommand
        Dim strTableName As String = "TDS_Option"
        If blnIsMySql = False Then

            ' The table name is the fixed constant set above, so the lookup matches the name used
            ' in the ALTER and CREATE statements.
            strTableQry = "Select * from sys.Tables where name ='" & strTableName & "'"
            cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
            dtReader = cmdExcScript.ExecuteReader

            If dtReader.HasRows Then
                dtReader.Close()
                cmdExcScript = Nothing
                ' From here on, an ALTER that fails (for example because the column already
                ' exists) is skipped and the next one runs. This also replaces the L1 handler for
                ' the rest of the routine.
                On Error Resume Next
                strTableQry = "Alter Table [TDS_Option] Add [DoNotAutoUpdate] [tinyint] NULL"

                ' Each ALTER gets its own command so that a failure in one does not stop the later
                ' columns from being added.
                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [LoadAssesseeList] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [PANVerification] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [UseMobile1ForSMS] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [UseMobile2ForSMS] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [AlwaysLoadChallanWiseData] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [PasswordSecurity] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [Form24QSalAddColumnNotApplicable] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

                strTableQry = "Alter Table [TDS_Option] Add [DoNotConsiderInterestMonthInCaseOfLastDateOfMonth] [tinyint] NULL"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()
                cmdExcScript = Nothing

            Else
                ' The reader must be closed before the CREATE runs on the same connection.
                dtReader.Close()
                cmdExcScript = Nothing

                ' The new table gets all its settings columns at once. SharedFolderPath is
                ' nvarchar(max) here but nvarchar(500) in the MySQL branch, so very long paths
                ' behave differently between the backends.
                strTableQry = "CREATE TABLE [dbo].[" & strTableName & "](" &
                            "[SharedFolderPath] [nvarchar](max) NULL," &
                            "[DoNotUseJarFile] [tinyint] NULL," &
                            "[PrintFileNo] [tinyint] NULL," &
                            "[AskBackup] [tinyint] NULL," &
                            "[ShowInIT] [tinyint] NULL," &
                            "[ShowPrevFY] [tinyint] NULL," &
                            "[RoundTDS] [tinyint] NULL," &
                            "[UseMobile1ForSMS] [tinyint] NULL," &
                            "[UseMobile2ForSMS] [tinyint] NULL," &
                            "[AlwaysLoadChallanWiseData] [tinyint] NULL," &
                            "[Form24QSalAddColumnNotApplicable] [tinyint] NULL," &
                            "[PasswordSecurity] [tinyint] NULL," &
                            "[PANVerification] [tinyint] NULL," &
                            "[DoNotAutoUpdate] [tinyint] NULL," &
                            "[DoNotConsiderInterestMonthInCaseOfLastDateOfMonth] [tinyint] NULL" &
                            ") ON [PRIMARY]"

                cmdExcScript = New SqlCommand(strTableQry, cnTPTDS)
                cmdExcScript.ExecuteNonQuery()

            End If

        Else
            ' The MySQL existence test also filters on the schema in strMySQLDBname, like the
            ' MySQL branch of CheckTableExist, but it runs through Connect.GetReaderMysql instead
            ' of a local command.
            strTableQry = "Select * From information_schema.tables Where table_schema = '" & strMySQLDBname & "' AND table_name ='" & strTableName & "'"
            dtReaderMysql = Connect.GetReaderMysql(strTableQry)

            If dtReaderMysql.HasRows Then
                dtReaderMysql.Close()
                ' As in the SQL Server branch, each ALTER that fails is passed over so that the
                ' remaining columns are still attempted.
                On Error Resume Next
                strTableQry = "Alter Table TDS_Option Add DoNotAutoUpdate tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add LoadAssesseeList tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add PANVerification tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add UseMobile1ForSMS tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add UseMobile2ForSMS tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add AlwaysLoadChallanWiseData tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add PasswordSecurity tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add Form24QSalAddColumnNotApplicable tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

                strTableQry = "Alter Table TDS_Option Add DoNotConsiderInterestMonthInCaseOfLastDateOfMonth tinyint NULL"
                Connect.RunSqlResumeNext(strTableQry)

            Else
                dtReaderMysql.Close()
                ' "If Not Exists" makes the create do nothing if the table has appeared since the
                ' existence check.
                strTableQry = "CREATE TABLE If Not EXISTS " & strTableName & "(" &
                            "SharedFolderPath nvarchar(500) NULL," &
                            "DoNotUseJarFile tinyint NULL," &
                            "PrintFileNo tinyint NULL," &
                            "AskBackup tinyint NULL," &
                            "ShowInIT tinyint NULL," &
                            "ShowPrevFY tinyint NULL," &
                            "RoundTDS tinyint NULL," &
                            "UseMobile1ForSMS tinyint NULL," &
                            "UseMobile2ForSMS tinyint NULL," &
                            "AlwaysLoadChallanWiseData tinyint NULL," &
                            "Form24QSalAddColumnNotApplicable tinyint NULL," &
                            "PasswordSecurity tinyint NULL," &
                            "PANVerification tinyint NULL," &
                            "DoNotAutoUpdate tinyint NULL," &
                            "DoNotConsiderInterestMonthInCaseOfLastDateOfMonth tinyint NULL" &
                            ")"
                Connect.RunSqlResumeNext(strTableQry)

            End If


        End If

' Normal exit, and also the point where the error handler resumes.
L0:
        Exit Sub
L1:
        ' Only errors raised before the "On Error Resume Next" statements reach this message.
        ' Later errors are skipped in place.
        MsgBox("Error at TaxProTDS: CheckTDSOptionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

End Module
