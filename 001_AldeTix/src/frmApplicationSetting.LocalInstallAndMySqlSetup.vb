' Sets up where the application keeps its data. It covers a local SQL Server database, a MySQL
' connection panel, and links that open runtime installer pages. btnNewUser_Click fills in default
' server and shared-folder values and connects to master. If the GalreRenTDS database is missing,
' it creates it with its tables. It then saves the connection details through
' GalreRen_TDS.AddUpdateApplicationSetting and closes the form. The MySQL handlers rebuild
' txtMySQLConString from five text boxes, test it, and pass saving to btnOk_Click. Connection
' results are recorded in the form-level blnSuccess field, which both the SQL Server and MySQL
' paths write.
Imports System.Data.SqlClient
Imports TPITTDSTools
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports GalreRenUpdate
Imports MySql.Data.MySqlClient
Imports System.IO
Imports Microsoft.Win32

Partial Public Class frmApplicationSetting
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the download page in the browser at this fixed executable path. With On Error Resume
    ''' Next, a missing browser or a Shell failure does nothing visible.
    ''' </summary>
    Private Sub lnkSQL201264Bit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSQL201264Bit.LinkClicked
        On Error Resume Next
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Opens the same download page as the 64-bit link, and Shell errors are ignored in the same
    ''' way.
    ''' </summary>
    Private Sub lnkSQL201232Bit_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkSQL201232Bit.LinkClicked
        On Error Resume Next
        Shell("C:\Program Files\Internet Explorer\IEXPLORE.EXE http://www.microsoft.com/en-in/download/details.aspx?id=29062", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Passes the installer address to explorer, which opens it with the system's default handler
    ''' for that address. Any Shell error is skipped.
    ''' </summary>
    Private Sub lblCR2008Link642_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCR2008Link642.LinkClicked
        On Error Resume Next
        Shell("explorer https://vendor.example/Downloads/CRRedist2008_x64.msi", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Passes the 32-bit installer address to explorer in the same way as the 64-bit link, with
    ''' errors skipped.
    ''' </summary>
    Private Sub lblCR2008Link322_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lblCR2008Link322.LinkClicked
        On Error Resume Next
        Shell("explorer https://vendor.example/Downloads/CR2008.msi", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Sets up the default local SQL Server store in order: fill defaults, open master, create
    ''' GalreRenTDS and eight tables if absent, save all settings, refresh the main window and
    ''' close. Any error outside the registry block jumps to L1, which reports it and resumes at L0
    ''' to restore the cursor and dispose the connection. Because of that, a failure partway through
    ''' leaves whatever was already created or saved in place.
    ''' </summary>
    Public Sub btnNewUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewUser.Click
        Dim blnSystem, blnNetSystem As Boolean
        On Error GoTo L1
        Me.Cursor = Cursors.WaitCursor
        Dim uc As UpdateConstants
        ' Defaults to this computer's SQLExpress named instance. For example, a computer named
        ' PC01 gives "PC01\SQLExpress". The machine name may be replaced below for client
        ' installs.
        txtServerNameWithInstance.Text = System.Windows.Forms.SystemInformation.ComputerName & "\SQLExpress"
        txtMachineName.Text = System.Windows.Forms.SystemInformation.ComputerName
        cboAuthenticationMode.SelectedIndex = 0 'SQL setup
        If txtSharedPath.Text = "" Then
            ' This replaces the L1 handler while the shared path is read from the registry, so
            ' errors in that step are stepped over instead of reported.
            On Error Resume Next
            ' Registry.GetValue returns Nothing when the key is absent and "" when only the value
            ' is absent. Either way both comparisons are false, both flags stay False, and the
            ' TPDBPath value is used.
            If Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "Forms Installation", "") = "Server" Then
                blnSystem = True
                GoTo L2
            ElseIf Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\GalreRen Forms", "Forms Installation", "") = "Client" Then
                blnNetSystem = True
                GoTo L2
            End If

' Reached by either GoTo or by falling through when neither install type matched.
L2:
            If blnNetSystem = True Then
                ' Client installs take both the shared path and the server PC name from the
                ' server-side values. This overwrites the local computer name set above.
                txtSharedPath.Text = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPathServer", "")
                txtMachineName.Text = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "SitekeyServerPCName", "")
            Else
                If blnSystem = True Then
                    txtSharedPath.Text = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
                Else
                    txtSharedPath.Text = Microsoft.Win32.Registry.GetValue("HKEY_CURRENT_USER\Software\Chartered Information System\Shared", "TPDBPath", "")
                End If
            End If
            ' Scans backwards for a backslash and replaces what follows it with SQLData. For
            ' "D:\TP\Data" (length 10) the loop starts at i=9 and finds "\" at i=6. The result is
            ' "D:\TP\" & "SQLData" = "D:\TP\SQLData". An empty path gives a start of -1, so the
            ' loop runs no iterations and the path stays empty.
            For i As Integer = Len(txtSharedPath.Text) - 1 To 0 Step -1
                If Mid(txtSharedPath.Text, i, 1) = "\" Then
                    txtSharedPath.Text = Mid(txtSharedPath.Text, 1, i) + "SQLData"
                    Exit For
                End If
            Next
            ' Puts back the L1 handler, so failures from here on are reported instead of skipped.
            On Error GoTo L1
        End If
        ' Connects to master because GalreRenTDS may not exist yet. txtConnectionString must end
        ' with ";" or this key runs into the previous value; timeout is the connect timeout in
        ' seconds.
        Dim sqlconnection1_string As String = txtConnectionString.Text + " Initial Catalog = master ; timeout=600 "
        Dim sqlconnection1 As New SqlConnection(sqlconnection1_string)
        ' If Open fails, it raises an error and control goes to L1. So neither message box below
        ' is shown for a refused connection.
        sqlconnection1.Open()
        If sqlconnection1.State = ConnectionState.Open Then
            ' blnSuccess is a form-level field that is also written by
            ' btnTestConnectionMySql_Click, so it holds the result of whichever test ran last.
            blnSuccess = True
        Else
            blnSuccess = False
        End If
        Dim blnResultOk As Boolean = False

        If blnSuccess Then
            Dim sqlCmd As New SqlCommand()
            Dim strSQL As String
            ' Any returned row means the database exists, and the whole creation block is skipped.
            ' Tables missing from an existing GalreRenTDS are therefore not created by this
            ' method.
            strSQL = "select * from sys.databases where name='GalreRenTDS'"
            sqlCmd = New SqlCommand(strSQL, sqlconnection1)
            Dim sqlRead As SqlDataReader
            sqlRead = sqlCmd.ExecuteReader()
            If sqlRead.HasRows = False Then
                'Database not created so create it
                sqlRead.Read()
                sqlRead.Close()
                sqlCmd = Nothing
                ' Runs as one batch on the master connection. It creates the database, sets it
                ' TRUSTWORTHY and enables Service Broker before any table exists.
                strSQL = "Create database [GalreRenTDS]"
                strSQL = strSQL & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET TRUSTWORTHY ON "
                strSQL = strSQL & vbCrLf & "ALTER DATABASE [GalreRenTDS] SET enable_broker "
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing
                ' Reconnects with GalreRenTDS as the initial catalog so the CREATE TABLE
                ' statements below land in the new database, not in master. timeout=0 waits with
                ' no limit.
                sqlconnection1.Close()
                sqlconnection1_string = txtConnectionString.Text + " Initial Catalog = GalreRenTDS ; timeout=0 "
                sqlconnection1 = New SqlConnection(sqlconnection1_string)
                sqlconnection1.Open()

                ' Each CREATE TABLE runs as its own command. If one fails, control goes to L1,
                ' leaving the database and earlier tables behind. A later click then finds the
                ' database and skips creation entirely. TDS_AssesseeInfo is keyed by the identity
                ' AssesseeNo, which the other tables carry as a plain column with no declared
                ' foreign key.
                strSQL = "CREATE TABLE [dbo].[TDS_AssesseeInfo]([AssesseeNo] [bigint] IDENTITY(1,1) NOT NULL,[Name_Prefix] [nvarchar](20) NULL,[Assessee_Name] [nvarchar](150) NULL,[Assessee_Group] [nvarchar](50) NULL,[Father_Name] [nvarchar](150) NULL,[PAN] [nvarchar](50) NULL,[TAN] [nvarchar](50) NULL,[Office_Name] [nvarchar](250) NULL,[Address1] [nvarchar](max) NULL,[Address2] [nvarchar](max) NULL,[City] [nvarchar](max) NULL,[District] [nvarchar](max) NULL,[State] [nvarchar](max) NULL,[PIN] [nvarchar](50) NULL,[Phone] [nvarchar](50) NULL,[eMail] [nvarchar](150) NULL,[Status] [nvarchar](100) NULL,[Residential_Status] [nvarchar](50) NULL,[Date_of_Birth] [nvarchar](50) NULL,[Ward] [nvarchar](max) NULL,[Sex] [nvarchar](10) NULL,[File_No] [nvarchar](50) NULL,[Call_Flag] [tinyint] NULL, [Remarks] [nvarchar](max) NULL,[FirstName] [nvarchar](max) NULL,[MiddleName] [nvarchar](max) NULL,[LastName] [nvarchar](max) NULL,[Address3] [nvarchar](max) NULL,[Address4] [nvarchar](max) NULL,[Fax] [nvarchar](50) NULL,[MobileNo] [nvarchar](100) NULL,[STDCode] [nvarchar](50) NULL,[PwdProtectedFlag] [tinyint] NULL,[AltSTD] [nvarchar](50) NULL,[AltPhone] [nvarchar](50) NULL,[MobileNo2] [nvarchar](50) NULL,[Email2] [nvarchar](175) NULL,[BranchName] [nvarchar](max) NULL,[DeductorType] [nvarchar](150) NULL,[SubGroup] [nvarchar](75) NULL,[Category] [nvarchar](50) NULL, [AsdhaarNo] [nvarchar](50) NULL, [TANRegNo] [nvarchar](50) NULL,[ITEfilingPassword] [nvarchar](50) NULL,[NSDLLogin] [nvarchar](50) NULL,[NSDLPassword] [nvarchar](50) NULL,[TRACESLogin] [nvarchar](50) NULL,[TRACESPassword] [nvarchar](50) NULL,[TDSLogin] [nvarchar](50) NULL,[TDSPassword] [nvarchar](50) NULL,[OldAssesseeNo] [bigint] NULL,[AssesseeNo1] [bigint] NULL,[AssesseeNo2] [bigint] NULL,[TaxPayerID] [nvarchar](50) NULL,[MarkSMS] [tinyint] NULL,[HideFlag][tinyint] NULL,[TaxPayerPassword] [nvarchar](50) NULL,[DeductorEfilingOtherFormPassword] [nvarchar](50) NULL,CONSTRAINT [PK_TDS_AssesseeInfo] PRIMARY KEY CLUSTERED ( [AssesseeNo] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                ' TDS_Bank rows hang off an assessee through AssesseeNo and have their own
                ' identity ID as the clustered primary key.
                strSQL = "CREATE TABLE [dbo].[TDS_Bank]([AssesseeNo] [bigint] NULL,[BankName] [nvarchar](max) NULL,[BranchAddress] [nvarchar](120) NULL,[BSRCode] [nvarchar](50) NULL,[Account_Type] [nvarchar](50) NULL,[ECS] [tinyint] NULL,[MICR_Code] [nvarchar](50) NULL,[Account_Number] [nvarchar](50) NULL,[IFSCCode] [nvarchar](50) NULL,[City] [nvarchar](150) NULL,[ID] [bigint] IDENTITY(1,1) NOT NULL,CONSTRAINT [PK_TDS_Bank] PRIMARY KEY CLUSTERED ( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                ' TDS_Challan stores amounts as float and dates as datetime. AY is limited to nine
                ' characters.
                strSQL = "CREATE TABLE [dbo].[TDS_Challan]([ChallanID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[AY] [nvarchar](9) NULL,[ChallanNo] [nvarchar](50) NULL,[ChallanDate] [datetime] NULL,[InstallmentNo] [tinyint] NULL,[MajorHead] [nvarchar](100) NULL,[NatureOfPayment] [nvarchar](max) NULL,[IncomeTax] [float] NULL,[Surcharge] [float] NULL,[Interest] [float] NULL,[Penalty] [float] NULL,[Other] [float] NULL,[Total] [float] NULL,[ChqNo] [nvarchar](100) NULL,[ChqDate] [datetime] NULL,[DrawnOnBank] [nvarchar](100) NULL,[DateOfPayment] [datetime] NULL,[BankBranchName] [nvarchar](100) NULL,[BSRCode] [nvarchar](20) NULL,[ChallanSrNo] [nvarchar](20) NULL,[EducationCess] [float] NULL,[MinorHead] [nvarchar](50) NULL,[Quarter] [nvarchar](2) NULL,[TransferVoucherNo] [nvarchar](50) NULL,[ModeOfDeposit] [nvarchar](50) NULL,[Fees] [float] NULL,[ChallanType] [nvarchar](20) NULL,[EPaymentType][tinyint] NULL,[AckNo] [nvarchar](50) NULL,[EqualizationLevy] [float] NULL,CONSTRAINT [PK_TDS_Challan] PRIMARY KEY CLUSTERED ( [ChallanID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                ' Created without a key and left empty. No version row is inserted here.
                strSQL = "CREATE TABLE [dbo].[TDS_DatabaseVersion]([Version] [nvarchar](9) NULL,[Major] [int] NULL, [Minor] [int] NULL) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                strSQL = "CREATE TABLE [dbo].[TDS_DeducteeDetails]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[DeducteeName] [nvarchar](200) NULL, [PAN] [nvarchar](50) NULL,[Address1] [nvarchar](max) NULL,[Address2] [nvarchar](max) NULL,[Address3] [nvarchar](max) NULL,[FormNo] [nvarchar](10) NULL,[Pin] [nvarchar](50) NULL,[DeducteeID] [nvarchar](50) NULL,[Status] [nvarchar](150) NULL,[Sex] [nvarchar](50) NULL,[DOB] [nvarchar](50) NULL,[Designation] [nvarchar](150) NULL,[JoiningDate] [nvarchar](50) NULL,[LeavingDate] [nvarchar](50) NULL,[Branch] [nvarchar](150) NULL,[ResStatus] [nvarchar](50) NULL,[PANVerified] [tinyint] NULL,[HideFlag][tinyint] NULL,[EmailID]  [nvarchar](75) NULL,[TIN]  [nvarchar](50) NULL,[ContactNo]  [nvarchar](50) NULL,[DeducteeType]  [nvarchar](75) NULL,[DeducteeState]  [nvarchar](max) NULL, CONSTRAINT [PK_TDS_DeducteeDetails] PRIMARY KEY CLUSTERED ( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                strSQL = "CREATE TABLE [dbo].[TDS_TDSAuthority]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NOT NULL,[PRName] [nvarchar](150) NULL,[PRDesignation] [nvarchar](150) NULL, [PRFlat] [nvarchar](150) NULL, [PRPremises] [nvarchar](150) NULL,[PRRoad] [nvarchar](150) NULL,[PRArea] [nvarchar](150) NULL,[PRCity] [nvarchar](150) NULL, [PRState] [nvarchar](150) NULL,[PRSTD] [nvarchar](150) NULL, [PRPhone] [nvarchar](150) NULL, [PRPin] [nvarchar](150) NULL, [PREmailID] [nvarchar](175) NULL,[Remark] [nvarchar](175) NULL,[PRFatherName] [nvarchar](150) NULL, [PAOCode] [nvarchar](50) NULL, [DDOCode] [nvarchar](50) NULL, [MinistryCode] [nvarchar](200) NULL, [PAORegistrationNumber] [nvarchar](50) NULL,[DDORegistrationNumber] [nvarchar](50) NULL,[MinistryOtherName] [nvarchar](150) NULL,[StateName] [nvarchar](255) NULL,[CITAddress] [nvarchar](max) NULL,[CITPin] [nvarchar](255) NULL,[CitCity] [nvarchar](255) NULL,[PRMobileNo] [nvarchar](255) NULL,[MinistryType] [nvarchar](255) NULL,[AccountOfficerIDNo] [nvarchar](255) NULL,[PRPAN] [nvarchar](50) NULL,[PRDOB] [nvarchar](50) NULL,[PRAltEmail] [nvarchar](150) NULL,[PRAltPhone] [nvarchar](50) NULL,[PRALTSTD] [nvarchar](10) NULL,CONSTRAINT [PK_TDS_TDSAuthority] PRIMARY KEY CLUSTERED ( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                ' ThemeIndex has no key, so nothing at the database level stops several rows for
                ' the same computer name.
                strSQL = "CREATE TABLE [dbo].[ThemeIndex]([ComputerName] [nvarchar](50) NULL,[Theme] [tinyint] NULL) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing

                ' ReceiptCopy is varbinary(max), so receipt files are stored inside the database.
                ' ReturnDate, by contrast, is kept as a ten-character string rather than a date
                ' type.
                strSQL = "CREATE TABLE [dbo].[TDS_ReturnDetails]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[FY] [nvarchar](10) NULL,[TDSForm] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[AckNo] [nvarchar](50) NULL,[ReturnStatus] [nvarchar](50) NULL,[ReturnDate] [nvarchar](10) NULL,[ReceiptNo] [nvarchar](20) NULL,[CorrectionType] [nvarchar](50) NULL,[Remarks] [nvarchar](max) NULL,[ReceiptCopy] [varbinary](max) NULL,[ReceiptStatus] [nvarchar](10) NULL,[TRACESReturnStatus] [nvarchar](max) NULL,[TRACESStatusAsOn] [nvarchar](20) NULL,[TRACESRemarks] [nvarchar](max) NULL, CONSTRAINT [PK_TDS_ReturnDetails] PRIMARY KEY CLUSTERED ( [ID] Asc)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                sqlCmd = New SqlCommand(strSQL, sqlconnection1)
                sqlCmd.ExecuteNonQuery()
                sqlCmd = Nothing
                ' Set only after all eight CREATE TABLE commands have returned without error.
                blnResultOk = True
                sqlconnection1.Close()

            Else
                ' An existing database counts as success with nothing created. The reader is
                ' closed before the connection.
                sqlRead.Close()
                sqlconnection1.Close()
                blnResultOk = True
            End If

            If blnResultOk = True Then
                ' The saved connection string always targets GalreRenTDS with no connect timeout,
                ' whether the database was just created or already existed.
                sqlconnection1_string = txtConnectionString.Text
                sqlconnection1_string = sqlconnection1_string + " Initial Catalog = GalreRenTDS ; timeout=0 "
                ' The connection string is kept in the shared GalreRen_TDS field and is also saved
                ' under SQLConnectionString below.
                GalreRen_TDS.strRegConnectionString = sqlconnection1_string
                Call GalreRen_TDS.AddUpdateApplicationSetting("InstanceName", cboInstanceName.Text.ToString)
                Call GalreRen_TDS.AddUpdateApplicationSetting("SQlServerName", Trim(txtServerNameWithInstance.Text))
                GalreRen_TDS.strSQLServerName = Trim(txtServerNameWithInstance.Text)
                Call GalreRen_TDS.AddUpdateApplicationSetting("ServerVersion", Trim(txtSQLServerVerion.Text))
                Call GalreRen_TDS.AddUpdateApplicationSetting("SQLServerType", cboSQLServerType.Text.ToString)
                ' Saves the selected index number of the authentication mode, not its displayed
                ' text.
                Call GalreRen_TDS.AddUpdateApplicationSetting("AuthenticationMode", cboAuthenticationMode.SelectedIndex)
                Call GalreRen_TDS.AddUpdateApplicationSetting("UserName", Trim(txtUserID.Text))
                GalreRen_TDS.strUserID = Trim(txtUserID.Text)
                ' The password is saved as entered, through the same setting call as the other
                ' values, and is also kept in GalreRen_TDS.strPassword.
                Call GalreRen_TDS.AddUpdateApplicationSetting("Password", Trim(txtPassword.Text))
                GalreRen_TDS.strPassword = Trim(txtPassword.Text)
                Call GalreRen_TDS.AddUpdateApplicationSetting("SQLConnectionString", Trim(GalreRen_TDS.strRegConnectionString))
                Call GalreRen_TDS.AddUpdateApplicationSetting("ServerPCName", Trim(txtMachineName.Text))
                Call GalreRen_TDS.AddUpdateApplicationSetting("SharedFolder", Trim(txtSharedPath.Text))
                ' These three checks are independent. If none of the radio buttons is checked,
                ' neither ProductType nor the main window title is changed.
                If radStandard.Checked = True Then
                    Call GalreRen_TDS.AddUpdateApplicationSetting("ProductType", "STANDARD")
                    MDIParent1.Text = "GalreRen e-TDS  - Version " + Application.ProductVersion
                End If
                If radCorporate.Checked = True Then
                    Call GalreRen_TDS.AddUpdateApplicationSetting("ProductType", "CORPORATE")
                    MDIParent1.Text = "GalreRen e-TDS Corporate  - Version " + Application.ProductVersion
                End If
                If radProfessional.Checked = True Then
                    Call GalreRen_TDS.AddUpdateApplicationSetting("ProductType", "PROFESSIONAL")
                    MDIParent1.Text = "GalreRen e-TDS Professional - Version " + Application.ProductVersion
                End If
                Call GalreRen_TDS.AddUpdateApplicationSetting("CompanyName", Trim(txtCompanyName.Text))
                ' Runs after every setting above has been saved, so it sees the new values.
                DataGateway.CheckDatabaseConnection()
                ' The in-memory shared folder path changes only if the folder exists. The
                ' SharedFolder setting was saved above whether it exists or not.
                If Trim(txtSharedPath.Text) <> "" And System.IO.Directory.Exists(Trim(txtSharedPath.Text)) = True Then
                    GalreRen_TDS.strSharedFolderPath = Trim(txtSharedPath.Text)
                End If
                GalreRen_TDS.EnableDesableMenu()
                MDIParent1.lblCompanyName.Text = txtCompanyName.Text
                Me.Cursor = Cursors.Default
                ' Close does not end this method, so UpdateSharedFolderPath still runs after the
                ' form closes.
                Me.Close()
                ' Runs whenever the text is non-empty, including when the folder did not exist at
                ' the check above.
                If txtSharedPath.Text <> "" Then
                    UpdateSharedFolderPath()
                End If
            Else
                MsgBox("Database Default Connection Setting not successful." & vbCrLf & "SQL Express might not be installed properly. " &
                       "You can install it from GalreRen CD or from https://vendor.example/Support/ProductUpdates.aspx page. " + vbCrLf + vbCrLf +
                       "If SQL Express is already insalled then follow these Steps" & vbCrLf &
                       "1. Enter your SQL setting " & vbCrLf &
                       "2. Check database connection by pressing Test Connection Button." & vbCrLf &
                       "3. If connection successful then press Create Database button. ", MsgBoxStyle.Information)
            End If
            sqlCmd = Nothing
        Else
            ' Shown only when Open returned without error but the connection is not in the Open
            ' state.
            MsgBox("Database Default Connection Setting not successful." & vbCrLf & "SQL Express might not be installed properly. " &
                   "You can install it from GalreRen CD or from https://vendor.example/Support/ProductUpdates.aspx page. " + vbCrLf + vbCrLf +
                   "If SQL Express is already insalled then follow these Steps" & vbCrLf &
                   "1. Enter your SQL setting " & vbCrLf &
                   "2. Check database connection by pressing Test Connection Button." & vbCrLf &
                   "3. If connection successful then press Create Database button. ", MsgBoxStyle.Information)
        End If
' Common exit for success and error paths. It resets the cursor again because the error path skips
' the earlier reset.
L0:
        Me.Cursor = Cursors.Default
        ' After creation, this refers to the second connection opened on GalreRenTDS. The first
        ' connection was already closed before it was replaced.
        If sqlconnection1 IsNot Nothing Then sqlconnection1.Dispose()
        Exit Sub
L1:
        MsgBox("Error at btnNewUser_Click : " + Err.Description)
        ' Resume L0 clears the error state and continues at the cleanup code instead of returning
        ' mid-handler.
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills the instance list from the SQL Server instances the enumerator can find. It reads the
    ''' first column, ServerName, into the form-level dt. Items are added each time the box is
    ''' checked and the list is not cleared, so checking it again adds the same names again. Errors,
    ''' such as a failed enumeration, are skipped.
    ''' </summary>
    Private Sub chkFillList_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkFillList.CheckedChanged
        If chkFillList.Checked = True Then
            On Error Resume Next
            dt = System.Data.Sql.SqlDataSourceEnumerator.Instance.GetDataSources()
            Dim dr As DataRow = Nothing
            For Each dr In dt.Rows
                cboInstanceName.Items.Add(dr(0).ToString())
            Next
            If txtServerNameWithInstance.Text = "" Then
                ' Preselects this computer only when no server name has been entered and the list
                ' holds the plain computer name, which is how a default instance is listed.
                If cboInstanceName.Items.Contains(SystemInformation.ComputerName) Then
                    cboInstanceName.SelectedIndex = cboInstanceName.Items.IndexOf(SystemInformation.ComputerName)
                    cboInstanceName_SelectedIndexChanged(sender, e)
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Shows the MySQL panel at a fixed position and size over the rest of the tab. It fills in a
    ''' fixed default host only when the host box is empty, so a typed host is kept.
    ''' </summary>
    Private Sub chkMySql_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkMySql.CheckedChanged
        If chkMySql.Checked = True Then
            grpMySql.Visible = True
            grpMySql.Location = New Point(4, 17)
            grpMySql.Size = New Point(1063, 461)
            If txtMySQLHost.Text = "" Then
                txtMySQLHost.Text = "203.0.113.10"
            End If
        Else
            grpMySql.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Tests the connection string exactly as shown in txtMySQLConString, as built by
    ''' txtMySQLHost_TextChanged. Any exception goes to L1, which sets blnSuccess False before the
    ''' connection is disposed at L0.
    ''' </summary>
    Private Sub btnTestConnectionMySql_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnTestConnectionMySql.Click
        On Error GoTo L1
        Dim cn As MySqlConnection = Nothing
        Dim strConnectionString As String
        strConnectionString = txtMySQLConString.Text
        cn = New MySqlConnection(strConnectionString)
        cn.Open()
        If cn.State = ConnectionState.Open Then

            GalreRen_TDS.ShowMessage("Database connection succeeded..")
            blnSuccess = True
        Else
            GalreRen_TDS.ShowMessage("Database Connection fail")
            blnSuccess = False
        End If
L0:
        If cn IsNot Nothing Then cn.Dispose()
        Exit Sub
L1:
        blnSuccess = False
        GalreRen_TDS.ShowMessage("Test Connection failed.")
        Resume L0
    End Sub

    Private Sub btnMySQLOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnMySQLOk.Click
        ' Calls btnOk_Click with Nothing for both sender and e, so that handler must not depend on
        ' either argument.
        btnOk_Click(Nothing, Nothing)
    End Sub

    Private Sub txtMySQLHost_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtMySQLHost.TextChanged, txtMySQLPort.TextChanged, txtMySQLPwd.TextChanged, txtMySQLUserID.TextChanged, txtMySQLDBName.TextChanged
        If txtMySQLDBName.Text <> "" Then
            txtMySQLConString.Text = "Server=" + txtMySQLHost.Text + ";Database=" + txtMySQLDBName.Text + ";Uid=" + txtMySQLUserID.Text + ";Pwd=" + txtMySQLPwd.Text + ";Port=" + txtMySQLPort.Text
        Else
            txtMySQLConString.Text = "Server=" + txtMySQLHost.Text + ";Uid=" + txtMySQLUserID.Text + ";Pwd=" + txtMySQLPwd.Text + ";Port=" + txtMySQLPort.Text
        End If
    End Sub

    ''' <summary>
    ''' Runs the three clsCreateTable steps in this order: create tables, update, then auto
    ''' increment. The message appears once all three calls have returned.
    ''' </summary>
    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click
        clsCreateTable.CreateTableMySql()
        clsCreateTable.UpdateDataBase()
        clsCreateTable.AutoIncrement()
        MsgBox("Script Run Successfully")
    End Sub

    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        MsgBox("Script Run Successfully")
    End Sub

    ''' <summary>
    ''' Despite the button's name, this switches GalreRenTDS to multi-user access, with NO_WAIT,
    ''' through Connect.RunSql. The message is shown once that call returns.
    ''' </summary>
    Private Sub btnSingleUser_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSingleUser.Click
        Dim StrQuery As String = "ALTER DATABASE GalreRenTDS SET MULTI_USER WITH NO_WAIT;"
        Connect.RunSql(StrQuery)
        GalreRen_TDS.ShowMessage("Database set multiuser successfully..")
    End Sub

    ''' <summary>
    ''' On Enter, the typed text is compared with a fixed value. Only an exact match removes the
    ''' masking from the five MySQL boxes. Whether it matches or not, the box is hidden and chkpwd
    ''' is unchecked, which also raises chkpwd_CheckedChanged.
    ''' </summary>
    Private Sub txtpwd_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtpwd.KeyDown
        If e.KeyCode = Windows.Forms.Keys.Enter Then
            If txtpwd.Text = "UNLOCK_PASSWORD_PLACEHOLDER" Then
                txtMySQLConString.PasswordChar = ""
                txtMySQLHost.PasswordChar = ""
                txtMySQLUserID.PasswordChar = ""
                txtMySQLPwd.PasswordChar = ""
                txtMySQLPort.PasswordChar = ""
            End If
            txtpwd.Visible = False
            chkpwd.Checked = False
        End If
    End Sub

    ''' <summary>
    ''' Shows the unlock box only while the check box is ticked. txtpwd_KeyDown unticks it after
    ''' Enter, which hides the box again.
    ''' </summary>
    Private Sub chkpwd_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles chkpwd.CheckedChanged
        If chkpwd.Checked = True Then
            txtpwd.Visible = True
        Else
            txtpwd.Visible = False
        End If
    End Sub

    ''' <summary>
    ''' Runs only the UpdateDataBase step, without the table creation and auto-increment steps that
    ''' Button1_Click also runs.
    ''' </summary>
    Private Sub btnRunPatch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRunPatch.Click
        clsCreateTable.UpdateDataBase()
        MsgBox("Patch Run Successfully")
    End Sub
End Class
