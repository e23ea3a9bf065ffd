' Makes sure the three Form 24G tables exist with their current columns on either SQL Server or
' MySQL, and saves the form's header fields as one row. Each Check method picks the backend from
' blnIsMySql. On SQL Server it looks the table up in sys.Tables and either creates it in full or
' adds the later columns. On MySQL it issues CREATE TABLE IF NOT EXISTS. SaveForm24G loads the row
' keyed by assessee, FY, month and return type, overwrites it from the form's controls, appends it
' if new and writes it back; it writes to TDS_Form137_24G, the default name in Check24GTable.
Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports CrystalDecisions.CrystalReports.Engine
Imports System.ComponentModel
Imports System.Math
Imports Syncfusion.DocIO.DLS
Imports Syncfusion.DocToPDFConverter
Partial Public Class frmForm137_24G
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' An empty or omitted strTabName selects the default table name, so the same schema can also
    ''' be built under another name. Any error not otherwise handled shows a message box naming this
    ''' method, then exits through L0.
    ''' </summary>
    Sub Check24GTable(Optional ByVal strTabName As String = "")
        On Error GoTo L2
        Dim TabName As String
        Dim strSql As String
        If strTabName = "" Then TabName = "TDS_Form137_24G" Else TabName = strTabName
        If blnIsMySql = False Then
            ' The table name is concatenated into the query text. Existence is decided only by
            ' whether sys.Tables returns a row for that name in the current database.
            strSql = "Select * from sys.Tables where name ='" & TabName & "'"
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                ' The reader is closed on both branches before any other command runs, because an
                ' open SqlDataReader keeps its connection busy.
                dr.Close()
                ' Later columns are added in three separate groups. One ALTER with several ADD
                ' clauses fails as a whole if any of its columns already exists, so a group that
                ' is already present is confined to its own statement.
                strSql = "Alter Table [" & TabName & "] Add msktxtAOTAN [nvarchar](max) NULL,msktxtSplTAN [nvarchar](max) NULL,txtAGCode [nvarchar](max) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table [" & TabName & "] Add PRFName [nvarchar](max) NULL,PRMName [nvarchar](max) NULL"
                RunSqlResumeNext(strSql)
                strSql = "Alter Table [" & TabName & "] Add CboAOCountry [nvarchar](max) NULL,CboPRCountry [nvarchar](max) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                ' A new table gets the full schema, including the columns the ALTER branch adds,
                ' so it never needs that branch. ID is an identity clustered primary key whose
                ' constraint name follows the table name, for example PK_TDS_Form137_24G.
                strSql = "CREATE TABLE [dbo].[" & TabName & "](" _
& "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
& "[AssesseeNo] [bigint] NULL," _
& "[FY] [nvarchar](10) NULL," _
& "[MonthName] [nvarchar](50) NULL," _
& "[ReturnType] [nvarchar](50) NULL," _
& "[AIN] [nvarchar](max) NULL," _
& "[PAORegNo] [nvarchar](max) NULL," _
& "[AOName] [nvarchar](max) NULL," _
& "[AOAddress1] [nvarchar](max) NULL," _
& "[AOAddress2] [nvarchar](max) NULL," _
& "[AOAddress3] [nvarchar](max) NULL," _
& "[AOAddress4] [nvarchar](max) NULL," _
& "[AOCity] [nvarchar](max) NULL," _
& "[AOState] [nvarchar](max) NULL," _
& "[AOPincode] [nvarchar](10) NULL," _
& "[AOEmail] [nvarchar](max) NULL," _
& "[AOSTD] [nvarchar](10) NULL," _
& "[AOPhone] [nvarchar](50) NULL," _
& "[PRFName] [nvarchar](max) NULL," _
& "[PRMName] [nvarchar](max) NULL," _
& "[PRName] [nvarchar](max) NULL," _
& "[PRDesignation] [nvarchar](max) NULL," _
& "[PRAddress1] [nvarchar](max) NULL," _
& "[PRAddress2] [nvarchar](max) NULL," _
& "[PRAddress3] [nvarchar](max) NULL," _
& "[PRAddress4] [nvarchar](max) NULL," _
& "[PRCity] [nvarchar](max) NULL," _
& "[PRState] [nvarchar](max) NULL," _
& "[PREMail] [nvarchar](max) NULL," _
& "[PRPin] [nvarchar](10) NULL," _
& "[PRSTD] [nvarchar](10) NULL," _
& "[PRPhone] [nvarchar](50) NULL," _
& "[PRMobileNo] [nvarchar](10) NULL," _
& "[PreviousStatementFiled] [bit] NULL," _
& "[PRNNumber] [nvarchar](max) NULL," _
& "[DeductorState] [nvarchar](max) NULL," _
& "[MinistryName] [nvarchar](max) NULL," _
& "[SubMinistryName] [nvarchar](max) NULL," _
& "[CountOfDistinctDDO] [nvarchar](max) NULL," _
& "[NumberOfEntries] [nvarchar](max) NULL," _
& "[NoOfDDOAdded] [nvarchar](max) NULL," _
& "[NoOfDDODeleted] [nvarchar](max) NULL," _
& "[NoOfDDOUpdated] [nvarchar](max) NULL," _
& "[TotalTDSRemitted] [float] NULL," _
& "[TotalTDSReported] [float] NULL," _
& "[VerificationName] [nvarchar](max) NULL," _
& "[VerificationPlace] [nvarchar](max) NULL," _
& "[VerificationDate] [nvarchar](10) NULL," _
& "[OriginalReceiptNo] [nvarchar](max) NULL," _
& "[PreviousReceiptNo] [nvarchar](max) NULL," _
& "[AOCategory] [nvarchar](max) NULL," _
& "[LastAOCategory] [nvarchar](max) NULL," _
& "[SubMinistryOther] [nvarchar](max) NULL," _
& "[msktxtAOTAN] [nvarchar](max) NULL," _
& "[msktxtSplTAN] [nvarchar](max) NULL," _
& "[txtAGCode] [nvarchar](max) NULL," _
& "[CboAOCountry] [nvarchar](max) NULL," _
& "[CboPRCountry] [nvarchar](max) NULL," _
& "CONSTRAINT [PK_" & TabName & "] PRIMARY KEY CLUSTERED ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                ' RunSql is used for the create, not RunSqlResumeNext, so whatever it raises comes
                ' back here. With On Error GoTo L2 in force, that leads to the message box.
                RunSql(strSql)
            End If
        Else
            ' MySQL has no nvarchar(max), so bounded lengths are used: 350 for most text columns,
            ' and 50 for msktxtAOTAN, msktxtSplTAN and txtAGCode. The statement runs on every call
            ' and changes nothing when the table already exists.
            strSql = "CREATE TABLE  IF NOT EXISTS " & TabName & "(ID bigint NOT NULL AUTO_INCREMENT," _
& "AssesseeNo bigint NULL," _
& "FY nvarchar(10) NULL," _
& "MonthName nvarchar(50) NULL," _
& "ReturnType nvarchar(50) NULL," _
& "AIN nvarchar(350) NULL," _
& "PAORegNo nvarchar(350) NULL," _
& "AOName nvarchar(350) NULL," _
& "AOAddress1 nvarchar(350) NULL," _
& "AOAddress2 nvarchar(350) NULL," _
& "AOAddress3 nvarchar(350) NULL," _
& "AOAddress4 nvarchar(350) NULL," _
& "AOCity nvarchar(350) NULL," _
& "AOState nvarchar(350) NULL," _
& "AOPincode nvarchar(10) NULL," _
& "AOEmail nvarchar(350) NULL," _
& "AOSTD nvarchar(10) NULL," _
& "AOPhone nvarchar(50) NULL," _
& "PRFName nvarchar(350) NULL," _
& "PRMName nvarchar(350) NULL," _
& "PRName nvarchar(350) NULL," _
& "PRDesignation nvarchar(350) NULL," _
& "PRAddress1 nvarchar(350) NULL," _
& "PRAddress2 nvarchar(350) NULL," _
& "PRAddress3 nvarchar(350) NULL," _
& "PRAddress4 nvarchar(350) NULL," _
& "PRCity nvarchar(350) NULL," _
& "PRState nvarchar(350) NULL," _
& "PREMail nvarchar(350) NULL," _
& "PRPin nvarchar(10) NULL," _
& "PRSTD nvarchar(10) NULL," _
& "PRPhone nvarchar(50) NULL," _
& "PRMobileNo nvarchar(10) NULL," _
& "PreviousStatementFiled bit NULL," _
& "PRNNumber nvarchar(350) NULL," _
& "DeductorState nvarchar(350) NULL," _
& "MinistryName nvarchar(350) NULL," _
& "SubMinistryName nvarchar(350) NULL," _
& "CountOfDistinctDDO nvarchar(350) NULL," _
& "NumberOfEntries nvarchar(350) NULL," _
& "NoOfDDOAdded nvarchar(350) NULL," _
& "NoOfDDODeleted nvarchar(350) NULL," _
& "NoOfDDOUpdated nvarchar(350) NULL," _
& "TotalTDSRemitted Double NULL," _
& "TotalTDSReported Double NULL," _
& "VerificationName nvarchar(350) NULL," _
& "VerificationPlace nvarchar(350) NULL," _
& "VerificationDate nvarchar(10) NULL," _
& "OriginalReceiptNo nvarchar(350) NULL," _
& "PreviousReceiptNo nvarchar(350) NULL," _
& "AOCategory nvarchar(350) NULL," _
& "LastAOCategory nvarchar(350) NULL," _
& "msktxtAOTAN nvarchar(50) NULL," _
& "msktxtSplTAN nvarchar(50) NULL," _
& "txtAGCode nvarchar(50) NULL," _
& "CboAOCountry nvarchar(350) NULL," _
& "CboPRCountry nvarchar(350) NULL," _
& "SubMinistryOther nvarchar(350) NULL ," _
& "PRIMARY KEY (`ID`));"
            RunSql(strSql)
            'Add previous year fields
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & TabName & "' "

            ' When the table is found, the same three column groups are added as on SQL Server.
            ' For a table just created, those columns are already in its schema.
            If Getsqlvalue(strSql, Nothing).ToString <> "" Then
                ' From here on, errors no longer jump to L2, so a failing ALTER does not produce a
                ' message box.
                On Error Resume Next
                strSql = "ALTER TABLE `" & TabName & "` ADD COLUMN `msktxtAOTAN` nvarchar(50) NULL, ADD COLUMN `msktxtSplTAN` nvarchar(50) NULL, ADD COLUMN `txtAGCode` nvarchar(50) NULL"
                RunSqlResumeNext(strSql)
                strSql = "ALTER TABLE `" & TabName & "` ADD COLUMN `PRFName` nvarchar(350) NULL, ADD COLUMN `PRMName` nvarchar(350) NULL"
                RunSqlResumeNext(strSql)
                strSql = "ALTER TABLE `" & TabName & "` ADD COLUMN `CboAOCountry` nvarchar(350) NULL, ADD COLUMN `CboPRCountry` nvarchar(350) NULL"
                RunSqlResumeNext(strSql)
            Else
                ' If the lookup comes back empty, no ALTER is tried and the method simply exits.
                GoTo L0
            End If

        End If
L0:
        Exit Sub
L2:
        ' Err.Description is shown with the method name. Resume L0 clears the error and leaves the
        ' method.
        MsgBox("Error at frmForm137_24G : Check24GTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0


    End Sub

    ''' <summary>
    ''' This follows the Check24GTable pattern for the details table. That table has no identity
    ''' column and no primary key.
    ''' </summary>
    Sub Check24GDetailsTable(Optional ByVal strTabName As String = "")
        On Error GoTo L1
        Dim TabName As String
        Dim strSql As String
        If strTabName = "" Then TabName = "TDS_Form137_24GDetails" Else TabName = strTabName
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & TabName & "'"
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                dr.Close()
                ' Error handling is switched off before the ALTER, so an error raised because
                ' TANFlag already exists does not reach L1.
                On Error Resume Next
                strSql = "Alter Table " & TabName & " Add [TANFlag] [nvarchar](10) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                ' TANFlag is part of the create, so a newly built table already has the only
                ' column the ALTER branch adds.
                strSql = "CREATE TABLE [dbo].[" & TabName & "](" _
& "[AssesseeNo] [bigint] NULL," _
& "[FY] [nvarchar](10) NULL," _
& "[MonthName] [nvarchar](50) NULL," _
& "[SrNo] [bigint] NULL," _
& "[NatureOfDeduction] [nvarchar](max) NULL," _
& "[DDOMapping] [nvarchar](max) NULL," _
& "[DDORegNo] [nvarchar](max) NULL," _
& "[DDOCode] [nvarchar](max) NULL," _
& "[TANOFDDO] [nvarchar](max) NULL," _
& "[NameOfDDO] [nvarchar](max) NULL," _
& "[Address1] [nvarchar](max) NULL," _
& "[Address2] [nvarchar](max) NULL," _
& "[Address3] [nvarchar](max) NULL," _
& "[Address4] [nvarchar](max) NULL," _
& "[City] [nvarchar](max) NULL," _
& "[DDOState] [nvarchar](max) NULL," _
& "[PinCode] [nvarchar](10) NULL," _
& "[Email] [nvarchar](max) NULL," _
& "[TaxDeducted] [float] NULL," _
& "[TANFlag] [nvarchar](10) NULL," _
& "[TDSRemitted] [float] NULL" _
& ") ON [PRIMARY]"
                RunSql(strSql)
            End If
        Else
            ' Unlike the SQL Server branch, this path adds no column to a MySQL table that already
            ' exists. It only creates a missing one.
            strSql = "CREATE TABLE  IF NOT EXISTS " & TabName & "(AssesseeNo bigint NULL," _
& "FY nvarchar(10) NULL," _
& "MonthName nvarchar(50) NULL," _
& "SrNo bigint NULL," _
& "NatureOfDeduction nvarchar(350) NULL," _
& "DDOMapping nvarchar(350) NULL," _
& "DDORegNo nvarchar(350) NULL," _
& "DDOCode nvarchar(350) NULL," _
& "TANOFDDO nvarchar(350) NULL," _
& "NameOfDDO nvarchar(350) NULL," _
& "Address1 nvarchar(350) NULL," _
& "Address2 nvarchar(350) NULL," _
& "Address3 nvarchar(350) NULL," _
& "Address4 nvarchar(350) NULL," _
& "City nvarchar(350) NULL," _
& "DDOState nvarchar(350) NULL," _
& "PinCode nvarchar(10) NULL," _
& "Email nvarchar(350) NULL," _
& "TaxDeducted Double NULL," _
& "TANFlag nvarchar(10) NULL," _
& "TDSRemitted Double NULL" _
& ")"
            RunSql(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm137_24G : Check24GDetailsTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub

    ''' <summary>
    ''' This follows the same pattern for the revision table. Its schema pairs Last and current
    ''' values for TAN, registration number, DDO code, nature of deduction, tax deducted and TDS
    ''' remitted, and has Change columns for the two amounts.
    ''' </summary>
    Sub Check24GRevisedTable(Optional ByVal strTabName As String = "")
        On Error GoTo L1
        Dim TabName As String
        Dim strSql As String
        If strTabName = "" Then TabName = "TDS_Form137_24GRevised" Else TabName = strTabName
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & TabName & "'"
            Dim dr As SqlDataReader = GetReader(strSql)
            If dr.HasRows Then
                dr.Close()
                ' Errors are ignored from here, so adding a TANFlag column that already exists
                ' does not show the L1 message.
                On Error Resume Next
                strSql = "Alter Table [" & TabName & "] Add [TANFlag] [nvarchar](10) NULL"
                RunSqlResumeNext(strSql)
            Else
                dr.Close()
                ' Here TANOFDDO is declared nvarchar(50), unlike the max-length text columns
                ' around it. The MySQL branch uses the same 50.
                strSql = "CREATE TABLE [dbo].[" & TabName & "](" _
& "[AssesseeNo] [bigint] NULL," _
& "[FY] [nvarchar](10) NULL," _
& "[MonthName] [nvarchar](50) NULL," _
& "[SrNo] [bigint] NULL," _
& "[RevisionMode] [nvarchar](max) NULL," _
& "[LastTANOFDDO] [nvarchar](max) NULL," _
& "[TANOFDDO] [nvarchar](50) NULL," _
& "[NameOfDDO] [nvarchar](max) NULL," _
& "[LastDDORegNo] [nvarchar](max) NULL," _
& "[DDORegNo] [nvarchar](max) NULL," _
& "[LastDDOCode] [nvarchar](max) NULL," _
& "[DDOCode] [nvarchar](max) NULL," _
& "[LastNatureOfDeduction] [nvarchar](max) NULL," _
& "[NatureOfDeduction] [nvarchar](max) NULL," _
& "[DDOMapping] [nvarchar](max) NULL," _
& "[Address1] [nvarchar](max) NULL," _
& "[Address2] [nvarchar](max) NULL," _
& "[Address3] [nvarchar](max) NULL," _
& "[Address4] [nvarchar](max) NULL," _
& "[City] [nvarchar](max) NULL," _
& "[DDOState] [nvarchar](max) NULL," _
& "[PinCode] [nvarchar](10) NULL," _
& "[Email] [nvarchar](max) NULL," _
& "[LastTaxDeducted] [float] NULL," _
& "[TaxDeducted] [float] NULL," _
& "[TaxDeductedChange] [float] NULL," _
& "[LastTDSRemitted] [float] NULL," _
& "[TDSRemitted] [float] NULL," _
& "[TANFlag] [nvarchar](10) NULL," _
& "[TDSRemittedChange] [float] NULL" _
& ") ON [PRIMARY]"
                RunSql(strSql)

            End If
        Else
            ' The MySQL schema mirrors the SQL Server one column for column, with 350 in place of
            ' max. No ALTER runs here for a table that already exists.
            strSql = "CREATE TABLE  IF NOT EXISTS " & TabName & "(AssesseeNo bigint NULL," _
& "FY nvarchar(10) NULL," _
& "MonthName nvarchar(50) NULL," _
& "SrNo bigint NULL," _
& "RevisionMode nvarchar(350) NULL," _
& "LastTANOFDDO nvarchar(350) NULL," _
& "TANOFDDO nvarchar(50) NULL," _
& "NameOfDDO nvarchar(350) NULL," _
& "LastDDORegNo nvarchar(350) NULL," _
& "DDORegNo nvarchar(350) NULL," _
& "LastDDOCode nvarchar(350) NULL," _
& "DDOCode nvarchar(350) NULL," _
& "LastNatureOfDeduction nvarchar(350) NULL," _
& "NatureOfDeduction nvarchar(350) NULL," _
& "DDOMapping nvarchar(350) NULL," _
& "Address1 nvarchar(350) NULL," _
& "Address2 nvarchar(350) NULL," _
& "Address3 nvarchar(350) NULL," _
& "Address4 nvarchar(350) NULL," _
& "City nvarchar(350) NULL," _
& "DDOState nvarchar(350) NULL," _
& "PinCode nvarchar(10) NULL," _
& "Email nvarchar(350) NULL," _
& "LastTaxDeducted Double NULL," _
& "TaxDeducted Double NULL," _
& "TaxDeductedChange Double NULL," _
& "LastTDSRemitted Double NULL," _
& "TDSRemitted Double NULL," _
& "TANFlag nvarchar(10) NULL," _
& "TDSRemittedChange Double NULL" _
& ")"
            RunSql(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm137_24G : Check24GRevisedTable " & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub
    ''' <summary>
    ''' There is at most one header row per assessee, FY, month and return type. The select below
    ''' both finds that row and defines the columns of the table it returns.
    ''' </summary>
    Private Sub SaveForm24G()
        On Error GoTo L1
        Dim tblForm24G As DataTable 'Table
        Dim rowForm24G As DataRow 'Row
        'Set Table Properties
        Dim strSql As String
        ' The assessee number goes in unquoted as a number. Text values have single quotes
        ' doubled, so a month text of O'X becomes 'O''X' inside the literal.
        strSql = "select * from TDS_Form137_24G" _
                & " Where AssesseeNo=" & lblAssesseeNo.Text.ToString _
                & " and FY='" & Replace(lblFY.Text, "'", "''") & "'" _
                & " and MonthName='" & Replace(cboMonth.Text, "'", "''") _
                & "' and ReturnType='" & Replace(cboReturnType.Text, "'", "''") & "'"
        tblForm24G = GetTable(strSql)
        ' With no match, a new row is built from the returned table's schema. It is not attached
        ' until it is added near the end.
        If tblForm24G.Rows.Count = 0 Then
            rowForm24G = tblForm24G.NewRow
        Else
            ' If several rows match the four keys, only the first is overwritten.
            rowForm24G = tblForm24G.Rows(0)
        End If

        'Details of AO
        rowForm24G("AssesseeNo") = Val(lblAssesseeNo.Text)
        ' The key fields are written back from the same controls used in the select, so an
        ' existing row keeps the same key values.
        rowForm24G("FY") = lblFY.Text
        rowForm24G("MonthName") = cboMonth.Text
        rowForm24G("ReturnType") = cboReturnType.Text
        rowForm24G("AIN") = txtAIN.Text
        rowForm24G("PAORegNo") = txtPAORegistrationNo.Text
        rowForm24G("AOName") = txtAccountantName.Text
        rowForm24G("AOAddress1") = txtAddress1.Text
        rowForm24G("AOAddress2") = txtAddress2.Text
        rowForm24G("AOAddress3") = txtAddress3.Text
        rowForm24G("AOAddress4") = txtAddress4.Text
        rowForm24G("AOCity") = txtCity.Text
        rowForm24G("AOState") = cboState.Text
        rowForm24G("AOPincode") = txtPIN.Text
        rowForm24G("AOEmail") = txtEmail.Text
        rowForm24G("AOSTD") = txtAOSTD.Text
        rowForm24G("AOPhone") = txtAOPhone.Text

        'Details of PR
        rowForm24G("PRFName") = txtPRFName.Text
        rowForm24G("PRMName") = txtPRMName.Text
        rowForm24G("PRName") = txtPRName.Text
        rowForm24G("PRDesignation") = txtPRDesignation.Text
        rowForm24G("PRAddress1") = txtPRAddress1.Text
        rowForm24G("PRAddress2") = txtPRAddress2.Text
        rowForm24G("PRAddress3") = txtPRAddress3.Text
        rowForm24G("PRAddress4") = txtPRAddress4.Text
        rowForm24G("PRCity") = txtPRCity.Text
        rowForm24G("PRState") = cboPRState.Text
        rowForm24G("PREMail") = txtPREmail.Text
        rowForm24G("PRPin") = txtPRPin.Text
        rowForm24G("PRSTD") = txtPRSTD.Text
        rowForm24G("PRPhone") = txtPRPhone.Text
        rowForm24G("PRMobileNo") = txtPRMobileNo.Text

        'Other Details by Deductor
        If chkReturnFiledEarlier0.Checked = True Then
            rowForm24G("PreviousStatementFiled") = True
        Else
            rowForm24G("PreviousStatementFiled") = False
        End If
        rowForm24G("PRNNumber") = txtProvisionalReceiptNo.Text
        rowForm24G("DeductorState") = cboDeductorState.Text
        rowForm24G("MinistryName") = cboMinistry.Text
        rowForm24G("SubMinistryName") = cboSubMinistry.Text
        ' The counts go through Val before being stored in nvarchar columns. Non-numeric or empty
        ' text is saved as 0, and "7 items" is saved as 7.
        rowForm24G("CountOfDistinctDDO") = Val(txtCountOfDDO.Text)
        rowForm24G("NumberOfEntries") = Val(txtNoOfItem5.Text)
        rowForm24G("NoOfDDOAdded") = Val(txtDDOAdded.Text)
        rowForm24G("NoOfDDODeleted") = Val(txtDDODeleted.Text)
        rowForm24G("NoOfDDOUpdated") = Val(txtDDOUpdated.Text)
        ' The totals are stored as floats. Val stops at the first character it cannot read, so
        ' "1,500" gives 1.
        rowForm24G("TotalTDSRemitted") = Val(txtTotalTDSRemitted.Text)
        rowForm24G("TotalTDSReported") = Val(txtTotalTDSReported.Text)
        rowForm24G("VerificationName") = txtVerName.Text
        rowForm24G("VerificationPlace") = txtPlace.Text
        ' The masked text is stored unconverted in an nvarchar(10) column.
        rowForm24G("VerificationDate") = mskDate.Text
        rowForm24G("OriginalReceiptNo") = txtOriginalReceiptNo.Text
        rowForm24G("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        rowForm24G("AOCategory") = cboCategory.Text
        rowForm24G("LastAOCategory") = cboLastCategory.Text
        rowForm24G("SubMinistryOther") = txtSubMinistryNameOther.Text
        ' These five columns exist only because Check24GTable adds or creates them. Assigning to
        ' them fails on a table without them, and the error goes to L1.
        rowForm24G("msktxtAOTAN") = msktxtAOTAN.Text
        rowForm24G("msktxtSplTAN") = msktxtSplTAN.Text
        rowForm24G("txtAGCode") = txtAGCode.Text
        rowForm24G("CboAOCountry") = CboAOCountry.Text
        rowForm24G("CboPRCountry") = CboPRCountry.Text
        ' Only a new row needs adding. An existing row was edited in place and is already part of
        ' the table.
        If tblForm24G.Rows.Count = 0 Then
            tblForm24G.Rows.Add(rowForm24G)
        End If
        ' The same select that loaded the table is passed along with it, so the query and the
        ' edited table describe the same columns and row.
        UpdateDataSet(strSql, tblForm24G)
L0:
        Exit Sub
L1:
        ' Any failure from the select onward shows this message. The save then ends without
        ' retrying.
        MsgBox("Error at frmForm137_24G : SaveForm24G" & vbCrLf & Err.Description, vbInformation)
        Resume L0

    End Sub

End Class
