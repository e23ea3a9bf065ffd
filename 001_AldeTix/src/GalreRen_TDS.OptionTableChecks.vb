' Holds startup and helper routines for the TDS module: a pair of character-shift string
' transforms, menu visibility by product edition and user permission, the current financial year
' as text, schema checks that create or extend the option and SMS tables, and the lookup of an
' earlier return's acknowledgement number. The schema checks follow one pattern. They first call
' DataGateway.CheckDatabaseConnection. On SQL Server they query sys.Tables through cnTPTDS, close
' that reader before any further command, and create the table if it is missing. On MySQL they
' send CREATE TABLE IF NOT EXISTS or ALTER statements through Connect.RunSqlResumeNext. Errors
' caught by these routines are shown in a MsgBox, and the routine then exits without rethrowing.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Module GalreRen_TDS
    ''' <summary>
    ''' Shifts each character code up by 127 and joins the results, so the output is always the same
    ''' length as the input. An empty string gives "".
    ''' </summary>
    Public Function EncryptString(ByVal strIn As String) As String
        Dim i As Integer
        EncryptString = ""
        For i = 1 To Len(strIn)
            ' Asc takes the code of one character and Chr builds the shifted one; for example "A"
            ' (65) becomes the character with code 192.
            EncryptString = EncryptString & Chr(Asc(Mid$(strIn, i, 1)) + 127)
        Next
    End Function


    ''' <summary>
    ''' Reverses EncryptString by lowering each character code by 127, so feeding it EncryptString's
    ''' output gives back the original text.
    ''' </summary>
    Public Function DecryptString(ByVal strIn As String) As String

        Dim i As Integer

        DecryptString = ""
        For i = 1 To Len(strIn)
            ' A character whose code is below 127 gives a negative argument to Chr here, so this
            ' should only receive text that EncryptString produced.
            DecryptString = DecryptString & Chr(Asc(Mid$(strIn, i, 1)) - 127)
        Next

    End Function
    ''' <summary>
    ''' Sets menu and form visibility in two passes. The first pass chooses the items shown for the
    ''' product edition. The second pass can only hide items or disable options, never show them, so
    ''' it must stay after the first or the edition settings would override the permission settings.
    ''' </summary>
    Sub EnableDesableMenu()
        ' The edition flags are tested in order Standard, Professional, Corporate, and the first
        ' one that is true wins. If none is set, the edition block leaves every item as it was.
        If blnETDSStandard = True Then
            MDIParent1.SFTReportToolStripMenuItem.Visible = False
            MDIParent1.ChallansToolStripMenuItem.Visible = False
            MDIParent1.Challan281ToolStripMenuItem1.Visible = True
            MDIParent1.Form24G_137ToolStripMenuItem.Visible = True
            MDIParent1.Form24Q_138NewFY201819ToolStripMenuItem7.Visible = True
            MDIParent1.Form26QToolStripMenuItem.Visible = True
            MDIParent1.Form27EQ_143ToolStripMenuItem.Visible = True
            MDIParent1.Form27Q_144ToolStripMenuItem.Visible = True
            MDIParent1.TDSMailManagerToolStripMenuItem8.Visible = False
            MDIParent1.Form16ASoftwareToolStripMenuItem.Visible = True
            MDIParent1.Form27DToolStripMenuItem.Visible = True
            MDIParent1.SalaryRelatedFormToolStripMenuItem.Visible = False
            MDIParent1.OtherTDSFormToolStripMenuItem.Visible = False
            MDIParent1.ToolsToolStripMenuItem.Visible = True
            MDIParent1.OnlineServicesToolStripMenuItem.Visible = True
            MDIParent1.ReportsToolStripMenuItem.Visible = True
            MDIParent1.CorporateReportToolStripMenuItem7.Visible = False
            MDIParent1.Form15G15HTemplateToolStripMenuItem7.Visible = False
            MDIParent1.Form12BATemplateToolStripMenuItem7.Visible = False

            ' The computation group on the assessee index form is shown only in the Corporate
            ' branch.
            frmAssesseeIndex.grpComputation.Visible = False
            MDIParent1.TDSReportFor3CDToolStripMenuItem7.Visible = False
        ElseIf blnETDSProfessional = True Then
            MDIParent1.SFTReportToolStripMenuItem.Visible = False
            MDIParent1.TDSMailManagerToolStripMenuItem8.Visible = True
            MDIParent1.ChallansToolStripMenuItem.Visible = True
            MDIParent1.Challan281ToolStripMenuItem1.Visible = True
            MDIParent1.Form24G_137ToolStripMenuItem.Visible = True
            MDIParent1.Form24Q_138NewFY201819ToolStripMenuItem7.Visible = True
            MDIParent1.Form26QToolStripMenuItem.Visible = True
            MDIParent1.Form27EQ_143ToolStripMenuItem.Visible = True
            MDIParent1.Form27Q_144ToolStripMenuItem.Visible = True
            MDIParent1.Form16ASoftwareToolStripMenuItem.Visible = True
            MDIParent1.Form27DToolStripMenuItem.Visible = True
            MDIParent1.SalaryRelatedFormToolStripMenuItem.Visible = True
            MDIParent1.OtherTDSFormToolStripMenuItem.Visible = True
            MDIParent1.ToolsToolStripMenuItem.Visible = True
            MDIParent1.OnlineServicesToolStripMenuItem.Visible = True
            MDIParent1.ReportsToolStripMenuItem.Visible = True
            MDIParent1.CorporateReportToolStripMenuItem7.Visible = False

            frmAssesseeIndex.grpComputation.Visible = False
            MDIParent1.Form15G15HTemplateToolStripMenuItem7.Visible = True
            MDIParent1.Form12BATemplateToolStripMenuItem7.Visible = True
            MDIParent1.TDSReportFor3CDToolStripMenuItem7.Visible = True
        ElseIf blnETDSCorporate = True Then
            MDIParent1.SFTReportToolStripMenuItem.Visible = True
            MDIParent1.TDSMailManagerToolStripMenuItem8.Visible = True
            MDIParent1.ChallansToolStripMenuItem.Visible = True
            MDIParent1.Challan281ToolStripMenuItem1.Visible = True
            MDIParent1.Form24G_137ToolStripMenuItem.Visible = True
            MDIParent1.Form24Q_138NewFY201819ToolStripMenuItem7.Visible = True
            MDIParent1.Form26QToolStripMenuItem.Visible = True
            MDIParent1.Form27EQ_143ToolStripMenuItem.Visible = True
            MDIParent1.Form27Q_144ToolStripMenuItem.Visible = True
            MDIParent1.Form16ASoftwareToolStripMenuItem.Visible = True
            MDIParent1.Form27DToolStripMenuItem.Visible = True
            MDIParent1.SalaryRelatedFormToolStripMenuItem.Visible = True
            MDIParent1.OtherTDSFormToolStripMenuItem.Visible = True
            MDIParent1.ToolsToolStripMenuItem.Visible = True
            MDIParent1.OnlineServicesToolStripMenuItem.Visible = True
            MDIParent1.ReportsToolStripMenuItem.Visible = True
            MDIParent1.CorporateReportToolStripMenuItem7.Visible = True

            frmAssesseeIndex.grpComputation.Visible = True
            MDIParent1.Form15G15HTemplateToolStripMenuItem7.Visible = True
            MDIParent1.Form12BATemplateToolStripMenuItem7.Visible = True
            MDIParent1.TDSReportFor3CDToolStripMenuItem7.Visible = True
        End If
        ' Permission checks run only when password security is on and the user is not "Admin", so
        ' administrators keep every item the edition allows.
        If blnEnablePasswordSecurity = True And strAccessLevel <> "Admin" Then
            Dim strModuleAccess As String = ""
            strModuleAccess = GetModulePermission("Challan(s) / Challan Register")
            ' A permission of "No" or an empty result both hide the item, so a module with no
            ' stored permission is treated as denied.
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.ChallansToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("Short Deduction Register")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.ShortDeductionRegisterToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("Certificate")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.CertificateToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("AIR Return")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.SFTReportToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("Salary Related Form")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.SalaryRelatedFormToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("User Management")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.UserManagementToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("Other TDS Form")
            If strModuleAccess = "No" Or strModuleAccess = "" Then MDIParent1.OtherTDSFormToolStripMenuItem.Visible = False
            strModuleAccess = GetModulePermission("Other Form")
            strModuleAccess = GetModulePermission("Report")
            ' A "Report" denial hides both the general reports menu and the corporate report menu,
            ' even though the corporate menu was shown by the edition block.
            If strModuleAccess = "No" Or strModuleAccess = "" Then
                MDIParent1.ReportsToolStripMenuItem.Visible = False
                MDIParent1.CorporateReportToolStripMenuItem7.Visible = False
            End If

            ' These computation options exist only for the Corporate edition. They are disabled
            ' rather than hidden.
            If blnETDSCorporate Then
                strModuleAccess = GetModulePermission("Salary Computation")
                If strModuleAccess = "No" Or strModuleAccess = "" Then frmAssesseeIndex.optSal.Enabled = False
                strModuleAccess = GetModulePermission("Non-Salary Computation")
                If strModuleAccess = "No" Or strModuleAccess = "" Then frmAssesseeIndex.optNonSal.Enabled = False
                strModuleAccess = GetModulePermission("Non-Residence Computation")
                If strModuleAccess = "No" Or strModuleAccess = "" Then frmAssesseeIndex.optNonRes.Enabled = False
                strModuleAccess = GetModulePermission("TCS Computation")
                If strModuleAccess = "No" Or strModuleAccess = "" Then frmAssesseeIndex.optTCS.Enabled = False
            End If
        End If
        ' Only the LIC_VERSION licence type shows the menu for copying assessee data from a
        ' backup. Every other licence type hides it.
        If LicenseType = License_Type.LIC_VERSION Then
            MDIParent1.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Visible = True
        Else
            MDIParent1.CopyAssesseewiseDataFromBackupToolStripMenuItem8.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the financial year that contains today, as "start-end" with four-digit years,
    ''' treating April as the first month.
    ''' </summary>
    Public Function GetFYFromdate() As String
        GetFYFromdate = ""
        Dim strTemp As String
        ' April through December of year N gives "N-(N+1)", and January through March of year N
        ' gives "(N-1)-N". For example, a May date in 2024 gives "2024-2025" and a February date
        ' in 2024 gives "2023-2024".
        If Month(Date.Today) >= 4 And Month(Date.Today) <= 12 Then
            strTemp = Year(Date.Today).ToString & "-" & (Year(Date.Today) + 1).ToString
        Else
            strTemp = (Year(Date.Today) - 1).ToString & "-" & Year(Date.Today).ToString
        End If

        GetFYFromdate = strTemp
    End Function
    ''' <summary>
    ''' Makes sure TDS_Option exists with its full set of option columns. New databases get the full
    ''' column list at once. Existing ones are brought up to date with one ALTER per later column.
    ''' </summary>
    Public Sub CheckTDSOptionTable()
        On Error GoTo L1
        Dim strSQL As String
        Dim strTableName As String = "TDS_Option"

        Call DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            ' The table name is compared against sys.Tables in whatever database cnTPTDS is
            ' connected to.
            strSQL = "Select * from sys.Tables where name =" & "'" & strTableName & "'"
            Dim cmd As SqlCommand : Dim dr As SqlDataReader

            cmd = New SqlCommand(strSQL, cnTPTDS)
            dr = cmd.ExecuteReader
            If dr.HasRows Then
                ' The reader is closed before the ALTER commands run, because the same connection
                ' cannot run another command while a reader is open.
                dr.Close() : cmd = Nothing
                'here we need to check newly added column in database if not available then it will generate error
                On Error Resume Next
                ' From here on, On Error Resume Next is in force, so an ALTER that fails because
                ' the column already exists is skipped and the next one runs. This lets the
                ' routine run on every start without reporting an error for columns that are
                ' already there.
                strSQL = "Alter Table [" & strTableName & "] Add [DoNotAutoUpdate] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing

                strSQL = "Alter Table [" & strTableName & "] Add [LoadAssesseeList] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [PANVerification] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [UseMobile1ForSMS] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [UseMobile2ForSMS] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [AlwaysLoadChallanWiseData] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [PasswordSecurity] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [Form24QSalAddColumnNotApplicable] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                strSQL = "Alter Table [" & strTableName & "] Add [DoNotConsiderInterestMonthInCaseOfLastDateOfMonth] [tinyint] NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery() : cmd = Nothing
                ' Jumping to L0 skips the CREATE, since the table already exists.
                GoTo L0
            End If
            dr.Close() : cmd = Nothing

            ' The CREATE lists every column, including those the ALTERs add. A new option column
            ' must be added both here and to the ALTER list above, and the same applies to the
            ' MySQL branch. The table has no key, so nothing here limits it to one row.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                  "[SharedFolderPath] [nvarchar](max) NULL," & _
                  "[DoNotUseJarFile] [tinyint] NULL," & _
                  "[PrintFileNo] [tinyint] NULL," & _
                  "[AskBackup] [tinyint] NULL," & _
                  "[ShowInIT] [tinyint] NULL," & _
                  "[ShowPrevFY] [tinyint] NULL," & _
                  "[RoundTDS] [tinyint] NULL," & _
                  "[UseMobile1ForSMS] [tinyint] NULL," & _
                  "[UseMobile2ForSMS] [tinyint] NULL," & _
                  "[AlwaysLoadChallanWiseData] [tinyint] NULL," & _
                  "[Form24QSalAddColumnNotApplicable] [tinyint] NULL," & _
                  "[PasswordSecurity] [tinyint] NULL," & _
                  "[PANVerification] [tinyint] NULL," & _
                  "[DoNotAutoUpdate] [tinyint] NULL," & _
                  "[LoadAssesseeList] [tinyint] NULL," & _
                  "[DoNotConsiderInterestMonthInCaseOfLastDateOfMonth] [tinyint] NULL" & _
                  ") ON [PRIMARY]"
            cmd = New SqlCommand(strSQL, cnTPTDS)
            cmd.ExecuteNonQuery()
        Else
            ' The existence check is limited to the schema named by strMySQLDBname, with any quote
            ' in that name doubled so the literal stays closed.
            strSQL = "Select * From information_schema.tables Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND table_name ='" & strTableName & "'"
            Dim DR As MySqlDataReader
            DR = Connect.GetReaderMysql(strSQL)
            If DR.HasRows Then
                DR.Close()
                'here we need to check newly added column in database if not available then it will generate error
                On Error Resume Next
                strSQL = "Alter Table " & strTableName & " Add DoNotAutoUpdate tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add LoadAssesseeList tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add PANVerification tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add UseMobile1ForSMS tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add UseMobile2ForSMS tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add AlwaysLoadChallanWiseData tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add PasswordSecurity tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)

                strSQL = "Alter Table " & strTableName & " Add Form24QSalAddColumnNotApplicable tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTableName & " Add DoNotConsiderInterestMonthInCaseOfLastDateOfMonth tinyint NULL"
                Connect.RunSqlResumeNext(strSQL)
                GoTo L0
            End If
            DR.Close()

            ' IF NOT EXISTS makes this CREATE do nothing if the table appeared after the check
            ' above.
            strSQL = "CREATE TABLE If Not EXISTS " & strTableName & "(" & _
                  "SharedFolderPath nvarchar(500) NULL," & _
                  "DoNotUseJarFile tinyint NULL," & _
                  "PrintFileNo tinyint NULL," & _
                  "AskBackup tinyint NULL," & _
                  "ShowInIT tinyint NULL," & _
                  "ShowPrevFY tinyint NULL," & _
                  "RoundTDS tinyint NULL," & _
                  "UseMobile1ForSMS tinyint NULL," & _
                  "UseMobile2ForSMS tinyint NULL," & _
                  "AlwaysLoadChallanWiseData tinyint NULL," & _
                  "Form24QSalAddColumnNotApplicable tinyint NULL," & _
                  "PasswordSecurity tinyint NULL," & _
                  "PANVerification tinyint NULL," & _
                  "DoNotAutoUpdate tinyint NULL," & _
                  "LoadAssesseeList tinyint NULL," & _
                  "DoNotConsiderInterestMonthInCaseOfLastDateOfMonth tinyint NULL" & _
                  ")"
            Connect.RunSqlResumeNext(strSQL)
        End If

L0:     Exit Sub
' The handler reports the error and resumes at L0, so the caller is never told that the check
' failed.
L1:     MsgBox("Error at GalreRenTDS: CheckTDSOptionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Creates TDS_SMSOption if it is missing. An existing table is left unchanged, with no columns
    ''' added.
    ''' </summary>
    Public Sub CheckSMSOptionTable()
        On Error GoTo L1
        Dim strSQL As String
        Dim strTableName As String = "TDS_SMSOption"

        Call DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name =" & "'" & strTableName & "'"
            Dim cmd As SqlCommand : Dim dr As SqlDataReader

            cmd = New SqlCommand(strSQL, cnTPTDS)
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Close() : cmd = Nothing
                GoTo L0
            End If
            dr.Close() : cmd = Nothing

            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[SMSHostName] [nvarchar](100) NULL," & _
                        "[SMSUserID] [nvarchar](50) NULL," & _
                        "[SMSPassword] [nvarchar](50) NULL," & _
                        "[RememberUserID] [tinyint] NULL," & _
                        "[RememberPassword] [tinyint] NULL," & _
                         " CONSTRAINT [PK_TDS_SMSOption1] PRIMARY KEY CLUSTERED " & _
                      "(" & _
                      "[ID] ASC" & _
                      ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                      ") ON [PRIMARY]"
            cmd = New SqlCommand(strSQL, cnTPTDS)
            cmd.ExecuteNonQuery() : cmd = Nothing
        Else
            ' On MySQL there is no existence query, because IF NOT EXISTS already makes repeated
            ' calls do nothing.
            strSQL = "CREATE TABLE If Not EXISTS " & strTableName & "(" & _
                        "ID bigint NOT NULL AUTO_INCREMENT," & _
                        "SMSHostName nvarchar(100) NULL," & _
                        "SMSUserID nvarchar(50) NULL," & _
                        "SMSPassword nvarchar(50) NULL," & _
                        "RememberUserID tinyint NULL," & _
                        "RememberPassword tinyint NULL," & _
                        "PRIMARY KEY (ID))"
            Connect.RunSqlResumeNext(strSQL)
        End If
L0:     Exit Sub
L1:     MsgBox("Error at GalreRenTDS: CheckSMSOptionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Makes sure TDS_SMSMaster exists and has the TempletId column.
    ''' </summary>
    Public Sub CheckSMSMasterTable()
        On Error GoTo L1
        Dim strSQL As String
        Dim strTableName As String = "TDS_SMSMaster"

        Call DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name =" & "'" & strTableName & "'"
            Dim cmd As SqlCommand : Dim dr As SqlDataReader

            cmd = New SqlCommand(strSQL, cnTPTDS)
            dr = cmd.ExecuteReader

            If dr.HasRows Then
                dr.Close() : cmd = Nothing
                ' An existing SQL Server table gets TempletId through RunSqlResumeNext, and that
                ' call runs the same way whether or not the column is already there.
                strSQL = "Alter Table [" & strTableName & "] Add [TempletId][nvarchar](Max) NULL"
                Connect.RunSqlResumeNext(strSQL)
                GoTo L0
            End If
            dr.Close() : cmd = Nothing
            ' A newly created table already includes TempletId, so no ALTER is needed on this
            ' path.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[SMSSubject] [nvarchar](100) NULL,[SMSText] [nvarchar](max) NULL,[TempletId] [nvarchar](max) NULL,CONSTRAINT [PK_TDS_SMSMaster1] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            cmd = New SqlCommand(strSQL, cnTPTDS)
            cmd.ExecuteNonQuery() : cmd = Nothing
        Else
            ' The MySQL branch only adds the column, and there it is nvarchar(50) while SQL Server
            ' uses nvarchar(max). Values longer than 50 characters may fit one backend and not the
            ' other.
            strSQL = "Alter Table " & strTableName & " Add column TempletId nvarchar (50) NULL"
            Connect.RunSqlResumeNext(strSQL)
        End If
L0:     Exit Sub
L1:     MsgBox("Error at GalreRenTDS: CheckSMSMasterTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Returns the AckNo of the original or regular return filed for the current assessee
    ''' (lnAssesseeNo), for the given form, FY and quarter. It returns "" when no query is built.
    ''' </summary>
    Public Function GetPreviousPRN(ByVal strForm As String, ByVal strReturnFY As String, ByVal strQuarter As String, Optional blnCorporate As Boolean = False) As String
        On Error GoTo L1
        Dim strSQL As String
        Dim i As Integer = 0
        ' FY and quarter are placed inside quoted literals, so any single quote in them is
        ' doubled. strForm is only compared with fixed codes and is never put into the SQL.
        strReturnFY = Replace(strReturnFY, "'", "''")
        strQuarter = Replace(strQuarter, "'", "''")
        ' Every pass builds the same text, so only the final value matters. When the
        ' return-details grid has no non-empty rows, the loop never runs and strSQL stays unset.
        For i = 0 To frmTDSReturnFileDetails.sprReturnDetails_Sheet1.NonEmptyRowCount - 1
            ' Only forms 140, 144, 138, 143, 137 and 121 build a query. Any other code leaves
            ' strSQL as it was.
            If strForm = "140" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                    "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='140' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "144" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                    "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='144' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "138" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                    "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='138' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "143" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                    "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='143' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "137" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                    "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='137' And Quarter = '" & strQuarter & "'"
            ElseIf strForm = "121" Then
                strSQL = "Select AckNo from TDS_ReturnDetails Where AssesseeNo = " & lnAssesseeNo & " And FY ='" & strReturnFY & "' " & _
                "And ReturnStatus In( 'Original Return Filed','Regular') And TDSForm ='121' And Quarter = '" & strQuarter & "'"
            End If
        Next

        ' An unset strSQL is Nothing, and Visual Basic treats Nothing as equal to "". An empty
        ' grid or an unknown form therefore returns "" without touching the database.
        If strSQL <> "" Then
            ' Connect.Getsqlvalue is given the text of the last query built. Its result is
            ' converted to a string before it is returned.
            GetPreviousPRN = Connect.Getsqlvalue(strSQL, Nothing).ToString
        Else
            GetPreviousPRN = ""
        End If
L0:     Exit Function
' On error the message is shown and the function returns whatever value GetPreviousPRN already
' held when the error occurred.
L1:     MsgBox("Module - GalreRen TDS - GetPreviousPRN :-" & Err.Description)
        Resume L0
    End Function

End Module
