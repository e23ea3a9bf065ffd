' Creates the SQL Server database and its tables, saves the connection and product settings when
' OK is pressed, and handles folder browsing, product selection and the download links on the
' settings form. Both the create and OK handlers refuse to run until blnSuccess is True, so the
' connection test must succeed first. They also rely on txtConnectionString already holding a
' string that ends with ";". The create handler connects to master to check for the database, then
' reconnects to the new catalog to build its tables. The OK handler writes each setting through
' AddUpdateApplicationSetting, calls CheckDatabaseConnection, writes the shared folder path into
' TDS_Option and closes the form.
Imports System.IO
Imports System.Data.SqlClient
Imports Microsoft.Win32

Partial Public Class frmApplicationSetting
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' If no database with the fixed name exists, creates it, reconnects to it and runs one CREATE
    ''' TABLE command for each of eight tables, in order. If the database exists, it only reports
    ''' that. Any error jumps to L1 and stops the remaining steps. A table that was already created
    ''' stays, and a later click finds the database present and creates nothing more.
    ''' </summary>
    Private Sub btnCreateDatabaseList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCreateDatabaseList.Click

       On Error GoTo L1

        ' blnSuccess is set True only after a test connection opens, so this makes sure
        ' txtConnectionString has actually connected before any DDL is sent.
        If (blnSuccess = False) Then
            MsgBox("First Check the Test Connection and Then Try", MsgBoxStyle.Information)
            Exit Sub
        End If

        Dim strConnectionString As String
        ' The appended keys work because the built string ends with ";". Master is used because
        ' the product database may not exist yet. In SqlClient, "timeout" is the connect timeout,
        ' and 0 means wait with no limit.
        strConnectionString = txtConnectionString.Text & " Initial Catalog = master ; timeout=0 "

        Dim Cn As New SqlConnection(strConnectionString)

        Cn.Open()

        Dim cmd As New SqlCommand
        Dim SQL As String

        Dim sdr As SqlDataReader

        ' Only the presence of a row matters. HasRows decides between creating the database and
        ' reporting that it already exists.
        SQL = "select * from sys.databases where name='GalreRenTDS'"

        cmd = New SqlClient.SqlCommand(SQL, Cn)

        sdr = cmd.ExecuteReader

        ' The reader is closed before the next command because the connection cannot run a new
        ' command while a reader is open on it.
        If Not sdr.HasRows Then
            sdr.Read()
            sdr.Close()
            cmd = Nothing

            ' The three statements run as one batch on the master connection, so the TRUSTWORTHY
            ' and ENABLE_BROKER settings apply as soon as the database is created.
            SQL = "Create database [GalreRenTDS]"
            SQL = SQL & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET TRUSTWORTHY ON "
            SQL = SQL & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET enable_broker "

            cmd = New SqlCommand(SQL, Cn)

            cmd.ExecuteNonQuery()

            cmd = Nothing

            ' The connection is closed and reopened with the new database as Initial Catalog, so
            ' each [dbo] table below is created there and not in master.
            Cn.Close()


            strConnectionString = txtConnectionString.Text & " Initial Catalog = GalreRenTDS ; timeout=0 "

            Cn = New SqlConnection(strConnectionString)


            Cn.Open()

            ' AssesseeNo is an IDENTITY key starting at 1 and rising by 1. The later tables carry
            ' an AssesseeNo column, but none of them declares a foreign key to this table.
            SQL = "CREATE TABLE [dbo].[TDS_AssesseeInfo](" & _
                  "[AssesseeNo] [bigint] IDENTITY(1,1) NOT NULL," & _
                  "[Name_Prefix] [nvarchar](20) NULL," & _
                  "[Assessee_Name] [nvarchar](150) NULL," & _
                  "[Assessee_Group] [nvarchar](50) NULL," & _
                  "[Father_Name] [nvarchar](150) NULL," & _
                  "[PAN] [nvarchar](50) NULL," & _
                  "[TAN] [nvarchar](50) NULL," & _
                  "[Office_Name] [nvarchar](250) NULL," & _
                  "[GSTIN] [nvarchar](15) NULL," & _
                  "[Address1] [nvarchar](max) NULL," & _
                  "[Address2] [nvarchar](max) NULL," & _
                  "[City] [nvarchar](max) NULL," & _
                  "[District] [nvarchar](max) NULL," & _
                  "[State] [nvarchar](max) NULL," & _
                  "[PIN] [nvarchar](50) NULL," & _
                  "[Phone] [nvarchar](50) NULL," & _
                  "[eMail] [nvarchar](150) NULL," & _
                  "[Status] [nvarchar](100) NULL," & _
                  "[Residential_Status] [nvarchar](50) NULL," & _
                  "[Date_of_Birth] [nvarchar](50) NULL," & _
                  "[Ward] [nvarchar](max) NULL," & _
                  "[Sex] [nvarchar](10) NULL," & _
                  "[File_No] [nvarchar](50) NULL," & _
                  "[Call_Flag] [tinyint] NULL, " & _
                  "[Remarks] [nvarchar](max) NULL," & _
                  "[FirstName] [nvarchar](max) NULL," & _
                  "[MiddleName] [nvarchar](max) NULL," & _
                  "[LastName] [nvarchar](max) NULL," & _
                 "[Address3] [nvarchar](max) NULL," & _
                 "[Address4] [nvarchar](max) NULL," & _
                 "[Fax] [nvarchar](50) NULL," & _
                 "[MobileNo] [nvarchar](100) NULL," & _
                 "[STDCode] [nvarchar](50) NULL," & _
                 "[PwdProtectedFlag] [tinyint] NULL," & _
                 "[AltSTD] [nvarchar](50) NULL," & _
                 "[AltPhone] [nvarchar](50) NULL," & _
                 "[MobileNo2] [nvarchar](50) NULL," & _
                 "[Email2] [nvarchar](175) NULL," & _
                 "[BranchName] [nvarchar](max) NULL," & _
                 "[DeductorType] [nvarchar](150) NULL," & _
                 "[SubGroup] [nvarchar](75) NULL," & _
                 "[Category] [nvarchar](50) NULL, " & _
                  "[AsdhaarNo] [nvarchar](50) NULL, " & _
                 "[TANRegNo] [nvarchar](50) NULL," & _
                 "[ITEfilingPassword] [nvarchar](50) NULL," & _
                 "[NSDLLogin] [nvarchar](50) NULL," & _
                 "[NSDLPassword] [nvarchar](50) NULL," & _
                 "[TRACESLogin] [nvarchar](50) NULL," & _
                 "[TRACESPassword] [nvarchar](50) NULL," & _
                 "[TDSLogin] [nvarchar](50) NULL," & _
                 "[TDSPassword] [nvarchar](50) NULL," & _
                 "[OldAssesseeNo] [bigint] NULL," & _
                 "[AssesseeNo1] [bigint] NULL," & _
                 "[AssesseeNo2] [bigint] NULL," & _
                 "[TaxPayerID] [nvarchar](50) NULL," & _
                 "[MarkSMS] [tinyint] NULL," & _
                 "[HideFlag][tinyint] NULL," & _
                 "[TaxPayerPassword] [nvarchar](50) NULL," & _
                 "[DeductorEfilingOtherFormPassword] [nvarchar](50) NULL," & _
                  "CONSTRAINT [PK_TDS_AssesseeInfo] PRIMARY KEY CLUSTERED " & _
                  "( " & _
                  "[AssesseeNo] Asc" & _
                  ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                 ") ON [PRIMARY]"

            ' Each table is its own command on the same open connection. A failure here sends
            ' control to L1, and the tables after it are not created.
            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Bank rows have their own identity ID as key. AssesseeNo is nullable, and several
            ' rows may share one assessee.
            SQL = "CREATE TABLE [dbo].[TDS_Bank](" & _
            "[AssesseeNo] [bigint] NULL," & _
            "[BankName] [nvarchar](max) NULL," & _
            "[BranchAddress] [nvarchar](120) NULL," & _
            "[BSRCode] [nvarchar](50) NULL," & _
            "[Account_Type] [nvarchar](50) NULL," & _
            "[ECS] [tinyint] NULL," & _
            "[MICR_Code] [nvarchar](50) NULL," & _
            "[Account_Number] [nvarchar](50) NULL," & _
            "[IFSCCode] [nvarchar](50) NULL," & _
            "[City] [nvarchar](150) NULL," & _
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
            "CONSTRAINT [PK_TDS_Bank] PRIMARY KEY CLUSTERED " & _
            "( " & _
            "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
        ") ON [PRIMARY]"
            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Challan amounts are float columns, and ChallanID is the identity primary key. AY
            ' allows nine characters and Quarter two.
            SQL = "CREATE TABLE [dbo].[TDS_Challan](" & _
            "[ChallanID] [bigint] IDENTITY(1,1) NOT NULL," & _
            "[AssesseeNo] [bigint] NULL," & _
            "[AY] [nvarchar](9) NULL," & _
            "[ChallanNo] [nvarchar](50) NULL," & _
            "[ChallanDate] [datetime] NULL," & _
            "[InstallmentNo] [tinyint] NULL," & _
            "[MajorHead] [nvarchar](100) NULL," & _
            "[NatureOfPayment] [nvarchar](max) NULL," & _
            "[IncomeTax] [float] NULL," & _
            "[Surcharge] [float] NULL," & _
            "[Interest] [float] NULL," & _
            "[Penalty] [float] NULL," & _
            "[Other] [float] NULL," & _
            "[Total] [float] NULL," & _
            "[ChqNo] [nvarchar](100) NULL," & _
            "[ChqDate] [datetime] NULL," & _
            "[DrawnOnBank] [nvarchar](100) NULL," & _
            "[DateOfPayment] [datetime] NULL," & _
            "[BankBranchName] [nvarchar](100) NULL," & _
            "[BSRCode] [nvarchar](20) NULL," & _
            "[ChallanSrNo] [nvarchar](20) NULL," & _
            "[EducationCess] [float] NULL," & _
            "[MinorHead] [nvarchar](50) NULL," & _
            "[Quarter] [nvarchar](2) NULL," & _
            "[TransferVoucherNo] [nvarchar](50) NULL," & _
            "[ModeOfDeposit] [nvarchar](50) NULL," & _
            "[Fees] [float] NULL," & _
            "[ChallanType] [nvarchar](20) NULL," & _
            "[EPaymentType][tinyint] NULL," & _
            "[AckNo] [nvarchar](50) NULL," & _
            "[EqualizationLevy] [float] NULL," & _
            "CONSTRAINT [PK_TDS_Challan] PRIMARY KEY CLUSTERED " & _
            "( " & _
            "[ChallanID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
        ") ON [PRIMARY]"
            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing


            ' This table has no key, and no row is inserted here, so it starts empty.
            SQL = "CREATE TABLE [dbo].[TDS_DatabaseVersion](" & _
            "[Version] [nvarchar](9) NULL," & _
            "[Major] [int] NULL, " & _
            "[Minor] [int] NULL" & _
            ") ON [PRIMARY]"

            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing
            
            ' Deductee rows are keyed by their own identity ID. Dates such as DOB and JoiningDate
            ' are stored as text, not datetime.
            SQL = "CREATE TABLE [dbo].[TDS_DeducteeDetails](" & _
            "[ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL," & _
            "[DeducteeName] [nvarchar](200) NULL," & _
            " [PAN] [nvarchar](50) NULL," & _
            "[Address1] [nvarchar](max) NULL," & _
            "[Address2] [nvarchar](max) NULL," & _
            "[Address3] [nvarchar](max) NULL," & _
            "[FormNo] [nvarchar](10) NULL," & _
            "[Pin] [nvarchar](50) NULL," & _
            "[DeducteeID] [nvarchar](50) NULL," & _
            "[Status] [nvarchar](150) NULL," & _
            "[Sex] [nvarchar](50) NULL," & _
            "[DOB] [nvarchar](50) NULL," & _
            "[Designation] [nvarchar](150) NULL," & _
            "[JoiningDate] [nvarchar](50) NULL," & _
             "[LeavingDate] [nvarchar](50) NULL," & _
            "[Branch] [nvarchar](150) NULL," & _
            "[ResStatus] [nvarchar](50) NULL," & _
            "[PANVerified] [tinyint] NULL," & _
            "[HideFlag][tinyint] NULL," & _
            "[EmailID]  [nvarchar](75) NULL," & _
            "[TIN]  [nvarchar](50) NULL," & _
            "[ContactNo]  [nvarchar](50) NULL," & _
            "[DeducteeType]  [nvarchar](75) NULL," & _
            "[DeducteeState]  [nvarchar](max) NULL, " & _
            "CONSTRAINT [PK_TDS_DeducteeDetails] PRIMARY KEY CLUSTERED " & _
            "( " & _
            "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
            ") ON [PRIMARY]"

            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' Unlike the other tables, AssesseeNo here is NOT NULL, so every authority row must
            ' name an assessee.
            SQL = "CREATE TABLE [dbo].[TDS_TDSAuthority](" & _
               "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
               "[AssesseeNo] [bigint] NOT NULL," & _
               "[PRName] [nvarchar](150) NULL," & _
               "[PRDesignation] [nvarchar](150) NULL, " & _
               "[PRFlat] [nvarchar](150) NULL, " & _
               "[PRPremises] [nvarchar](150) NULL," & _
               "[PRRoad] [nvarchar](150) NULL," & _
               "[PRArea] [nvarchar](150) NULL," & _
               "[PRCity] [nvarchar](150) NULL, " & _
               "[PRState] [nvarchar](150) NULL," & _
               "[PRSTD] [nvarchar](150) NULL, " & _
               "[PRPhone] [nvarchar](150) NULL, " & _
               "[PRPin] [nvarchar](150) NULL, " & _
               "[PREmailID] [nvarchar](175) NULL," & _
               "[Remark] [nvarchar](175) NULL," & _
               "[PRFatherName] [nvarchar](150) NULL, " & _
               "[PAOCode] [nvarchar](50) NULL, " & _
               "[DDOCode] [nvarchar](50) NULL, " & _
               "[MinistryCode] [nvarchar](200) NULL, " & _
               "[PAORegistrationNumber] [nvarchar](50) NULL," & _
               "[DDORegistrationNumber] [nvarchar](50) NULL," & _
               "[MinistryOtherName] [nvarchar](150) NULL," & _
               "[StateName] [nvarchar](255) NULL," & _
               "[CITAddress] [nvarchar](max) NULL," & _
               "[CITPin] [nvarchar](255) NULL," & _
               "[CitCity] [nvarchar](255) NULL," & _
               "[PRMobileNo] [nvarchar](255) NULL," & _
               "[MinistryType] [nvarchar](255) NULL," & _
               "[AccountOfficerIDNo] [nvarchar](255) NULL," & _
               "[PRPAN] [nvarchar](50) NULL," & _
               "[PRDOB] [nvarchar](50) NULL," & _
               "[PRAltEmail] [nvarchar](150) NULL," & _
               "[PRAltPhone] [nvarchar](50) NULL," & _
               "[PRALTSTD] [nvarchar](10) NULL," & _
               "CONSTRAINT [PK_TDS_TDSAuthority] PRIMARY KEY CLUSTERED " & _
               "( " & _
               "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
               ") ON [PRIMARY]"


            cmd = New SqlCommand(SQL, Cn)

            cmd.ExecuteNonQuery()

            cmd = Nothing
            ' ThemeIndex has no primary key, so nothing at the database level stops two rows with
            ' the same ComputerName.
            SQL = "CREATE TABLE [dbo].[ThemeIndex](" & _
              "[ComputerName] [nvarchar](50) NULL," & _
              "[Theme] [tinyint] NULL" & _
          ") ON [PRIMARY]"


            cmd = New SqlCommand(SQL, Cn)

            cmd.ExecuteNonQuery()

            cmd = Nothing
           
            ' ReceiptCopy is varbinary(max) and holds binary content. ReturnDate and
            ' TRACESStatusAsOn are stored as text.
            SQL = "CREATE TABLE [dbo].[TDS_ReturnDetails](" & _
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
              "[AssesseeNo] [bigint] NULL," & _
              "[FY] [nvarchar](10) NULL," & _
              "[TDSForm] [nvarchar](10) NULL," & _
              "[Quarter] [nvarchar](10) NULL," & _
              "[AckNo] [nvarchar](50) NULL," & _
              "[ReturnStatus] [nvarchar](50) NULL," & _
              "[ReturnDate] [nvarchar](10) NULL," & _
              "[ReceiptNo] [nvarchar](20) NULL," & _
              "[CorrectionType] [nvarchar](50) NULL," & _
              "[Remarks] [nvarchar](max) NULL," & _
              "[ReceiptCopy] [varbinary](max) NULL," & _
              "[ReceiptStatus] [nvarchar](10) NULL," & _
              "[TRACESReturnStatus] [nvarchar](max) NULL," & _
              "[TRACESStatusAsOn] [nvarchar](20) NULL," & _
              "[TRACESRemarks] [nvarchar](max) NULL," & _
                    " CONSTRAINT [PK_TDS_ReturnDetails] PRIMARY KEY CLUSTERED " & _
                    "( " & _
                    "[ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    ") ON [PRIMARY]"


            cmd = New SqlCommand(SQL, Cn)
            cmd.ExecuteNonQuery()
            cmd = Nothing

            ' The connection is closed only on the success path. The error path at L1 shows a
            ' message and exits.
            Cn.Close()

            MsgBox("Database Created Successfully")
        Else
            ' When the database already exists, the reader is still open and is closed before the
            ' connection.
            sdr.Close()
            Cn.Close()
            MsgBox("GalreRenTDS Database Already Exist on Server")

        End If

        cmd = Nothing

        Exit Sub
L1:
        ' Err.Description carries the SQL Server or SqlClient message for whichever step failed.
        MsgBox("Error at btnCreateDatabaseList_Click : " & Err.Description)
        Exit Sub
    End Sub

    ''' <summary>
    ''' Saves either the MySQL or the SQL Server settings, depending on chkMySql. It then refreshes
    ''' menus, the MDI caption and the shared folder path, and closes the form. Even the MySQL path
    ''' requires a successful SQL Server connection test, because blnSuccess is checked first.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click

        If blnSuccess = False Then
            MsgBox("First Check the Test Connection and Then Try", MsgBoxStyle.Information)
            Exit Sub
        End If

        ' The wait cursor is reset to Default before every early Exit Sub below, so a failed
        ' validation does not leave it showing.
        Me.Cursor = Cursors.WaitCursor

        ' In the MySQL branch, host, user, password, port and connection string are saved through
        ' EncryptString, while the database name and instance are saved as typed. The load code
        ' decrypts these same keys when the stored connection string is found encrypted.
        If (chkMySql.Checked = True) Then

            If radStandard.Checked = True Then
                ' Each product radio writes its ProductType and sets the MDI title with the
                ' running version. The load code maps STANDARD and CORPORATE back to their radios
                ' and any other value to Professional.
                AddUpdateApplicationSetting("ProductType", "STANDARD")
               MDIParent1.Text = "GalreRen e-TDS - Version " & Application.ProductVersion
            End If

            If radCorporate.Checked = True Then
                AddUpdateApplicationSetting("ProductType", "CORPORATE")
                MDIParent1.Text = "GalreRen e-TDS Corporate" & " - Version " & Application.ProductVersion
            End If

            If radProfessional.Checked = True Then
                AddUpdateApplicationSetting("ProductType", "PROFESSIONAL")
                MDIParent1.Text = "GalreRen e-TDS Professional" & " - Version " & Application.ProductVersion
            End If

            AddUpdateApplicationSetting("CompanyName", Trim(txtCompanyName.Text))
            AddUpdateApplicationSetting("DBType", "MySQL")
            AddUpdateApplicationSetting("MySQLHost", EncryptString(txtMySQLHost.Text))
            AddUpdateApplicationSetting("MySQLDBName", txtMySQLDBName.Text)

            AddUpdateApplicationSetting("MySQLUserID", EncryptString(txtMySQLUserID.Text))
            AddUpdateApplicationSetting("MySQLPwd", EncryptString(txtMySQLPwd.Text))
            AddUpdateApplicationSetting("MySQLPort", EncryptString(txtMySQLPort.Text))
            AddUpdateApplicationSetting("MYSQLConnectionString", EncryptString(txtMySQLConString.Text))
            AddUpdateApplicationSetting("MYSQLInstance", txtMySqlInstance.Text)
            AddUpdateApplicationSetting("DumpFilePath", Trim(txtMySqlDumpFilePath.Text))
            AddUpdateApplicationSetting("ServerPCName", Trim(txtMachineNameMySql.Text))
            ' The cloud checkbox maps to ServerType "CloudServer". Unchecked, it stores an empty
            ' value, which load treats as not cloud.
            If (chkCloudServer.Checked = True) Then
                AddUpdateApplicationSetting("ServerType", "CloudServer")
            Else
                AddUpdateApplicationSetting("ServerType", "")
            End If


            ' The plain text string from the box is kept in strRegConnectionString, not the
            ' encrypted copy. blnIsMySql is set before CheckDatabaseConnection runs.
            strRegConnectionString = txtMySQLConString.Text
            blnIsMySql = True
            CheckDatabaseConnection()

        Else
            ' The SQL Server checks run in this order: server name and mode, then a user and
            ' password for SQL authentication, then the mode text, then the machine name. Each
            ' failure resets the cursor and stops.
            If (Trim(txtServerNameWithInstance.Text) = "" Or cboAuthenticationMode.SelectedIndex = -1) Then
                MsgBox("Please Specify Server Name with Instance & Authentication Mode.", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Index 1 is SQL Server authentication. This matches MakeConnectionString, which adds
            ' User Id and Password only for index 1.
            If (cboAuthenticationMode.SelectedIndex = 1) Then
                If (Trim(txtUserID.Text) = "" Or Trim(txtPassword.Text) = "") Then
                    MsgBox("In SQL Server Authentication Mode you need to specify User ID. & Password.", MsgBoxStyle.Information)
                    Me.Cursor = Cursors.Default
                    Exit Sub
                End If
            End If

            If cboAuthenticationMode.Text = "" Then
                MsgBox("Please provide the Authentication Mode", MsgBoxStyle.Information)
                Me.Cursor = Cursors.Default
                Exit Sub
            End If

            ' Focus moves to the machine-name box so the user can fill it in straight away.
            If txtMachineName.Text = "" Then
                MsgBox("Please provide the Machine Name for Licensing of Software", MsgBoxStyle.Information)
                txtMachineName.Focus()
                Me.Cursor = Cursors.Default

                Exit Sub
            End If


            Dim strCPNCN As String
            strCPNCN = txtConnectionString.Text
            ' The catalog comes from strDBname. For example, "Data Source =SRV ; Integrated
            ' Security=True ;" becomes "Data Source =SRV ; Integrated Security=True ; Initial
            ' Catalog = <strDBname> ; timeout=0 ".
            strCPNCN = strCPNCN & " Initial Catalog = " & strDBname & " ; timeout=0 "


            strRegConnectionString = strCPNCN

            AddUpdateApplicationSetting("InstanceName", cboInstanceName.Text.ToString)
            AddUpdateApplicationSetting("SQlServerName", Trim(txtServerNameWithInstance.Text))


            strSQLServerName = Trim(txtServerNameWithInstance.Text)
            AddUpdateApplicationSetting("ServerVersion", Trim(txtSQLServerVerion.Text))
            AddUpdateApplicationSetting("SQLServerType", cboSQLServerType.Text.ToString)
            ' The mode is saved as its index, not its text. The load code reads it back with Val
            ' and assigns it to SelectedIndex.
            AddUpdateApplicationSetting("AuthenticationMode", cboAuthenticationMode.SelectedIndex)
            AddUpdateApplicationSetting("UserName", Trim(txtUserID.Text))
            strUserID = Trim(txtUserID.Text)
            ' The global strUserID and strPassword are set together with the saved values, so the
            ' running session uses them without reloading the settings.
            AddUpdateApplicationSetting("Password", Trim(txtPassword.Text))
            strPassword = Trim(txtPassword.Text)

            AddUpdateApplicationSetting("SQLConnectionString", Trim(strRegConnectionString))
            AddUpdateApplicationSetting("ServerPCName", Trim(txtMachineName.Text))
            AddUpdateApplicationSetting("SharedFolder", Trim(txtSharedPath.Text))

            ' In the SQL Server branch, chkStaticIP drives ServerType. The load code checks the
            ' same "CloudServer" value to tick it again.
            If (chkStaticIP.Checked = True) Then
                AddUpdateApplicationSetting("ServerType", "CloudServer")
            Else
                AddUpdateApplicationSetting("ServerType", "")
            End If

            If radStandard.Checked = True Then
                AddUpdateApplicationSetting("ProductType", "STANDARD")
                MDIParent1.Text = "GalreRen e-TDS - Version " & Application.ProductVersion
            End If

            If radCorporate.Checked = True Then
                AddUpdateApplicationSetting("ProductType", "CORPORATE")
                MDIParent1.Text = "GalreRen e-TDS Corporate" & " - Version " & Application.ProductVersion
            End If

            If radProfessional.Checked = True Then
                AddUpdateApplicationSetting("ProductType", "PROFESSIONAL")
                MDIParent1.Text = "GalreRen e-TDS Professional" & " - Version " & Application.ProductVersion
            End If

            AddUpdateApplicationSetting("CompanyName", Trim(txtCompanyName.Text))

            ' CheckDatabaseConnection runs only after strRegConnectionString and the user globals
            ' have been updated above.
            CheckDatabaseConnection()

            ' The global shared path changes only when the typed folder is non-empty and exists on
            ' this machine. The setting itself was already saved in either case.
            If (Trim(txtSharedPath.Text) <> "" And Directory.Exists(Trim(txtSharedPath.Text)) = True) Then
                strSharedFolderPath = Trim(txtSharedPath.Text)
            End If
        End If
        ' These steps run after either branch, so menus and the company label reflect the settings
        ' just saved.
        EnableDesableMenu()

        MDIParent1.lblCompanyName.Text = txtCompanyName.Text
        Me.Cursor = Cursors.Default

        ' The shared path is written into TDS_Option after CheckDatabaseConnection, through the
        ' connection that call prepared.
        UpdateSharedFolderPath()

        Me.Close()

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Puts the typed shared path into TDS_Option. The statement has no WHERE clause, so every row
    ''' in that table gets the same path.
    ''' </summary>
    Private Sub UpdateSharedFolderPath()

        On Error GoTo L1

        Dim SQL As String

        ' Single quotes are doubled so the path stays one SQL literal. For example, D:\O'Data
        ' becomes 'D:\O''Data'.
        SQL = "Update TDS_Option Set SharedFolderPath='" & Replace(txtSharedPath.Text, "'", "''") & "'"

        RunSql(SQL)

        Exit Sub

' After the message, Resume Next continues at the statement after the one that failed, so the
' caller carries on with closing the form.
L1:     MsgBox("Error at GalreRen TDS : UpdateSharedFolderPath " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Next


    End Sub
    ''' <summary>
    ''' Returns the shared folder path as a string. The load code calls it only when no SharedFolder
    ''' setting exists and a connection string is known.
    ''' </summary>
    Private Function GetSharedFolderPath() As String

        On Error GoTo L1

        Dim strFolderPath As String
        Dim strTable As Boolean

        strTable = False
        strFolderPath = ""

        If strTable = True Then
            Dim strSQL As String

            strSQL = "Select SharedFolderPath From TDS_Option"

            strFolderPath = Getsqlvalue(strSQL)
        End If

        GetSharedFolderPath = strFolderPath

        Exit Function

' After the message, Resume Next returns to the statement after the failing one, so the function
' still assigns its result and exits normally.
L1:
        strFolderPath = ""
        MsgBox("Error at frmApplicationSetting : GetSharedFolderPath " & vbCrLf & Err.Description, MsgBoxStyle.Information)

        Resume Next
    End Function

    ''' <summary>
    ''' Closes without saving anything. Settings already written by earlier handlers stay as they
    ''' are.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Cursor = Cursors.Default
        Me.Close()
    End Sub


    ''' <summary>
    ''' Lets the user pick the shared folder. On a "Server" install, a local drive path is turned
    ''' into a UNC path on this computer. Otherwise the path is kept as chosen.
    ''' </summary>
    Private Sub btnBrowse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBrowse.Click
        On Error Resume Next
        On Error Resume Next
        Dim GalreRenServer_Installation As Boolean
        Dim GalreRenClient_Installation As Boolean
        ' Reads the installation type from the current user's registry. A missing value gives "",
        ' which matches neither branch, so both flags stay False.
        If Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\GalreRen Forms", "Forms Installation", "") = "Server" Then
            GalreRenServer_Installation = True
        ElseIf Registry.GetValue("HKEY_CURRENT_USER\Software\JalviDex\GalreRen Forms", "Forms Installation", "") = "Client" Then
            GalreRenClient_Installation = True
        End If
        Dim FolderDialog As New FolderBrowserDialog
        ' Cancelling the dialog leaves txtSharedPath unchanged.
        If FolderDialog.ShowDialog() <> DialogResult.OK Then Exit Sub
        If (FolderDialog.SelectedPath.Contains(":\") And Not GalreRenClient_Installation) And GalreRenServer_Installation Then
            txtSharedPath.Text = FolderDialog.SelectedPath
            ' The first three characters (drive, colon, backslash) are replaced by "\\" plus the
            ' computer name and "\". For example, on computer PC1, "D:\Data" becomes "\\PC1\Data".
            txtSharedPath.Text = FolderDialog.SelectedPath.ToString.Replace(FolderDialog.SelectedPath.ToString.Substring(0, 3), "\\" & SystemInformation.ComputerName & "\")
        Else

            txtSharedPath.Text = FolderDialog.SelectedPath
        End If
    End Sub


    ''' <summary>
    ''' Unchecking a radio also raises CheckedChanged, so each handler acts only when its own radio
    ''' is checked. The three flags therefore end up with exactly one True.
    ''' </summary>
    Private Sub radStandard_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radStandard.CheckedChanged
        If radStandard.Checked Then
            blnETDSStandard = True
            blnETDSCorporate = False
            blnETDSProfessional = False
        End If
    End Sub

    Private Sub radProfessional_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radProfessional.CheckedChanged
        If radProfessional.Checked Then
            blnETDSStandard = False
            blnETDSCorporate = False
            blnETDSProfessional = True
        End If
    End Sub

    Private Sub radCorporate_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles radCorporate.CheckedChanged
        If radCorporate.Checked Then
            blnETDSStandard = False
            blnETDSCorporate = True
            blnETDSProfessional = False
        End If
    End Sub

    ''' <summary>
    ''' Each link handler opens a download page through Shell. On Error Resume Next means a missing
    ''' program or failed launch is ignored without a message.
    ''' </summary>
    Private Sub lnkSQL200532Bit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSQL200532Bit.LinkClicked
        On Error Resume Next

        Call Shell("explorer https://downloads.example/Temp/sqlexpr32.exe", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lnkSQL200564Bit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSQL200564Bit.LinkClicked
        On Error Resume Next

        ' This handler starts the browser from a fixed program path instead of through explorer.
        ' If that executable is absent, Shell fails and the error is swallowed.
        Call Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://www.microsoft.com/en-in/download/details.aspx?id=21844", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub LinkLabel7_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCR2008Link32.LinkClicked
        On Error Resume Next
        Call Shell("explorer https://downloads.example/Downloads/CR2008.msi", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub LinkLabel8_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCR2008Link64.LinkClicked
        On Error Resume Next
        Call Shell("explorer https://downloads.example/Downloads/CRRedist2008_x64.msi", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lblSQLStudio2005Link32_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSQLStudio2005Link32.LinkClicked

        On Error Resume Next

        Call Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://go.microsoft.com/fwlink/?LinkId=65110", AppWinStyle.MaximizedFocus)

    End Sub


    Private Sub lblSQLStudio2005Link64_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSQLStudio2005Link64.LinkClicked

        On Error Resume Next

        Call Shell("explorer https://downloads.example/Temp/SQLServer2005_SSMSEE_x64.msi", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lblSQLStudio2012Link64_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSQLStudio2012Link64.LinkClicked

        On Error Resume Next

        Call Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)

    End Sub

    Private Sub lblSQLStudio2012Link32_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblSQLStudio2012Link32.LinkClicked

        On Error Resume Next

        Call Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)

    End Sub


End Class
