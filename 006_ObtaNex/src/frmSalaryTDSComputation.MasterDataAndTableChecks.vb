' Loads branch and deductee pick lists for the current assessee from TDS_DeducteeDetails. It saves
' the deductor and responsible-person fields for one return period, and makes sure the challan,
' deductor-info and per-year salary transaction tables exist. Every routine checks blnIsMySql and
' either builds SQL Server text and reads through SqlClient, or builds MySQL text and reads
' through the MySql client, always going through Connect. The assessee number is read as
' CLng(Val(lblAssesseeNo.Text)), so label text "12abc" gives 12 and an empty label gives 0.
' SaveDeductorInfo calls CheckTDSComputationDeductorInfoTable first, so the table and its optional
' columns are in place before the delete and insert. Every routine except LoadDeducteeMaster
' catches errors, shows them in a message box naming the routine, and exits.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread.CellType
Imports MySql.Data.MySqlClient

Partial Public Class frmSalaryTDSComputation
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Rebuilds cboBranch with "All" first, followed by each distinct non-empty Branch among the
    ''' assessee's '24Q' deductees. The query has no Order By, so the branches appear in the order
    ''' the database returns them.
    ''' </summary>
    Private Sub LoadBranchCombo()
        ' If an error occurs, the combo keeps whatever items were added before the failure.
        On Error GoTo Err_Renamed

        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")

        Dim strSql As String = ""
        Dim rsTemp As SqlDataReader
        Dim rsTempMySQL As MySqlDataReader

        strSql = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q'"

        ' The connection is checked once before either reader is opened.
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            rsTemp = Connect.GetReader(strSql)
            While rsTemp.Read
                ' A NULL Branch is mapped to "" and then skipped along with truly empty ones. This
                ' leaves "All" as the only catch-all entry, and LoadDeducteeMaster treats "",
                ' "All" and "(Blank)" alike as no branch filter.
                If IIf(IsDBNull(rsTemp.Item("Branch")), "", rsTemp.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(rsTemp.Item("Branch")), "", rsTemp.Item("Branch")))
                End If
            End While
            ' The reader is closed once every row has been read.
            rsTemp.Close()
        Else
            rsTempMySQL = Connect.GetReaderMysql(strSql)
            While rsTempMySQL.Read
                If IIf(IsDBNull(rsTempMySQL.Item("Branch")), "", rsTempMySQL.Item("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(rsTempMySQL.Item("Branch")), "", rsTempMySQL.Item("Branch")))
                End If
            End While
            rsTempMySQL.Close()
        End If

Exit_Here:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : LoadBranchCombo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub
    ''' <summary>
    ''' Picks one of six queries based on the branch selection, the hidden-deductee checkbox and the
    ''' backend. It loads the result into dtPAN, then fits sheet cell (2,1) with a drop-down of
    ''' deductee names whose stored value is the row ID. There is no error handler here, so
    ''' exceptions reach the caller.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        Dim strSql As String = ""

        ' "All", an empty selection and "(Blank)" all mean that no Branch condition is added.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            ' When hidden deductees are included, no HideFlag test is needed, so one query text
            ' serves both backends.
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q' Order by DeducteeName"
            Else
                ' Isnull on SQL Server and Ifnull on MySQL both treat a NULL HideFlag as 0, so
                ' rows with no flag count as visible; the two queries differ only in that function
                ' name.
                If blnIsMySql = False Then
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q'  And Isnull(HideFlag,0)=0   Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q'  And Ifnull(HideFlag,0)=0   Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                ' The chosen branch text goes through SqlText before it is quoted into the filter.
                ' Results are still ordered by DeducteeName.
                strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q' And Branch='" & SqlText(cboBranch.Text) & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q' And Branch='" & SqlText(cboBranch.Text) & "'  And Isnull(HideFlag,0)=0   Order by DeducteeName"
                Else
                    strSql = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FormNo='24Q' And Branch='" & SqlText(cboBranch.Text) & "'  And Ifnull(HideFlag,0)=0   Order by DeducteeName"
                End If
            End If
        End If

        ' dtPAN is form-level state, so the loaded rows stay available after this method returns.
        ' That includes PAN, status, sex and DOB, which the drop-down itself does not use.
        dtPAN = Connect.GetTable(strSql)

        ' The drop-down cannot be typed into freely. It searches on several typed characters,
        ' suggests and appends from its own items, and opens 300 wide with up to 25 visible rows.
        Dim blank As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim blank1 As New FarPoint.Win.Spread.CellType.ComboBoxCellType

        blank.Editable = False
        blank.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        blank.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        blank.AutoCompleteSource = AutoCompleteSource.ListItems
        blank.ListWidth = 300
        blank.MaxDrop = 25

        ' The upper bound is Rows.Count - 1, so with no rows the bound is -1, both arrays are
        ' empty, and the cell gets an empty list.
        Dim panList(dtPAN.Rows.Count - 1) As String
        Dim panCodeList(dtPAN.Rows.Count - 1) As String
        Dim i As Integer = 0

        ' Using the same index i in both arrays keeps each name paired with its ID, in
        ' DeducteeName order. A NULL name or ID becomes "".
        For i = 0 To dtPAN.Rows.Count - 1
            panList(i) = IIf(IsDBNull(dtPAN.Rows(i).Item("DeducteeName")), "", dtPAN.Rows(i).Item("DeducteeName"))
            panCodeList(i) = IIf(IsDBNull(dtPAN.Rows(i).Item("ID")), "", dtPAN.Rows(i).Item("ID"))
        Next

        blank.Items = panList
        blank.ItemData = panCodeList
        ' With ItemData as the editor value, choosing a name stores the matching ID in the cell.
        ' For example, choosing the third name stores panCodeList(2).
        blank.EditorValue = EditorValue.ItemData
        ' The FarPoint indices are zero-based, so this is the third row, second column. Only this
        ' one cell receives the type.
        sprEntry_Sheet1.Cells(2, 1).CellType = blank
    End Sub
    ''' <summary>
    ''' Replaces the stored deductor record for the key of assessee, FY, form '24Q', return type and
    ''' quarter. It makes sure the table exists, keeps a copy of the existing rows, deletes them,
    ''' and re-reads the now-empty key to get a DataTable shaped like the real table. It then fills
    ''' one row from the form and writes it back with Connect.UpdateDataSet.
    ''' </summary>
    Private Sub SaveDeductorInfo()
        On Error GoTo Err_Renamed
        Dim strSql As String = ""
        Dim dtCarryForwarded As New DataTable
        DataGateway.CheckDatabaseConnection()
        CheckTDSComputationDeductorInfoTable()
        ' The Delete text doubles as the filter for the snapshot: the next line swaps "Delete
        ' From" for "Select * From" on the same string.
        strSql = "Delete From TDS_Computation_DeductorInfo  Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FY='" & SqlText(lblFY.Text) & "' And Form ='24Q'   And ReturnType='" & SqlText(cboReturnType.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'"
        ' The snapshot has to be taken before the delete runs, because it is what RestoreRows
        ' writes back if the insert fails.
        Dim dtOld As DataTable = Connect.GetTable(Replace(strSql, "Delete From", "Select * From"))
        ' Once this runs, no rows remain for the key.
        Connect.RunSql(strSql)
        ' This Select finds nothing after the delete. It serves two purposes: to give an empty
        ' table carrying the live column set, and as the command text that UpdateDataSet and
        ' RestoreRows work from.
        strSql = "Select * From TDS_Computation_DeductorInfo Where AssesseeNo =" & CLng(Val(lblAssesseeNo.Text)) & " And FY='" & SqlText(lblFY.Text) & "' And Form ='24Q'   And ReturnType='" & SqlText(cboReturnType.Text) & "' And Quarter ='" & SqlText(cboQuarter.Text) & "'"

        dtCarryForwarded = Connect.GetTable(strSql)

        Dim drow As DataRow

        ' NewRow takes its columns from the real table, so columns added by
        ' CheckTDSComputationDeductorInfoTable appear here once they exist.
        drow = dtCarryForwarded.NewRow
        ' Val turns the label into a number for the bigint AssesseeNo column, while the key text
        ' fields are stored exactly as shown.
        drow("AssesseeNo") = Val(lblAssesseeNo.Text)
        drow("Form") = "24Q"
        drow("FY") = lblFY.Text
        drow("ReturnType") = cboReturnType.Text
        drow("Quarter") = cboQuarter.Text
        drow("PAN") = txtPAN.Text
        drow("TanRegNo") = txtTANRegNo.Text
        ' ReplaceSpecialCharacter is applied only to the deductor name, branch, responsible-person
        ' name and designation; every other field is saved as typed.
        drow("DeductorName") = ReplaceSpecialCharacter(txtDeductorName.Text)
        drow("Branch") = ReplaceSpecialCharacter(txtBranch.Text)
        drow("DeductorType") = cboDeductorType.Text
        drow("LastDeductorType") = cboLastDeductorType.Text
        drow("FlatNo") = txtFlatNo.Text
        drow("Premise") = txtPremise.Text
        drow("Road") = txtRoad.Text
        drow("Area") = txtArea.Text
        drow("City") = txtCity.Text
        drow("State") = cboState.Text
        drow("PIN") = txtPIN.Text
        drow("ChangeInAddress") = cboAddressChange.Text
        drow("STD1") = txtSTD.Text
        drow("Phone1") = txtPhone.Text
        drow("STD2") = txtAltSTD.Text
        drow("Phone2") = txtAltPhone.Text
        drow("Email1") = txtEmail.Text
        drow("Email2") = txtAltEmail.Text
        drow("PAOCode") = txtPAOCode.Text
        drow("PAORegNo") = txtPAORegNo.Text
        drow("DDOCode") = txtDDOCode.Text
        drow("DDORegNo") = txtDDORegNo.Text
        drow("AIN") = txtAIN.Text
        drow("MinistryState") = cboMinistryState.Text
        drow("MinistryName") = cboMinistry.Text
        drow("MinistryOtherName") = txtMinistryOther.Text
        drow("PRName") = ReplaceSpecialCharacter(txtPRName.Text)
        ' PRPAN and PreviousAckNo are written only if the column exists, for example when the
        ' Alter that adds them failed and was skipped. Other columns are assumed present, and a
        ' missing one raises an error that goes to the handler.
        If dtCarryForwarded.Columns.Contains("PRPAN") = True Then
            drow("PRPAN") = txtPRPAN.Text
        End If
        drow("PRDesignation") = ReplaceSpecialCharacter(txtPRDesignation.Text)
        drow("PRFlat") = txtPRFlat.Text
        drow("PRPremises") = txtPRPremise.Text
        drow("PRRoad") = txtPRRoad.Text
        drow("PRArea") = txtPRArea.Text
        drow("PRCity") = txtPRTown.Text
        drow("PRState") = cboPRState.Text
        drow("PRPIN") = txtPRPIN.Text
        drow("PRChangeINAddress") = cboPRChangeINAddress.Text
        drow("PRSTD1") = txtPRSTD.Text
        drow("PRPhone1") = txtPRPhone.Text
        drow("PRSTD2") = txtPRAltSTD.Text
        drow("PRPhone2") = txtPRAltPhone.Text
        drow("PREmail1") = txtPREmail.Text
        drow("PREmail2") = txtPRAltEmail.Text
        drow("PRMobile") = txtPRMobileNo.Text
        If dtCarryForwarded.Columns.Contains("PreviousAckNo") = True Then
            drow("PreviousAckNo") = txtPreviousAckNo.Text
        End If
        ' Receipt numbers and the consolidated hash text are copied straight from their text
        ' boxes.
        drow("OriginalReceiptNo") = txtOrgReceiptNo.Text
        drow("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        drow("ConsolidateHashCode") = txtConsolidateHash.Text
        ' After a successful save, the key holds exactly one row, because the delete removed every
        ' earlier row.
        dtCarryForwarded.Rows.Add(drow)

        ' If the new row cannot be written, the rows read before the delete are written back.
        If Connect.UpdateDataSet(strSql, dtCarryForwarded) = False Then Connect.RestoreRows(strSql, dtOld)

Exit_Here:
        Exit Sub
' An error raised after the delete jumps straight here, so the RestoreRows call is not reached in
' that case.
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : SaveDeductorInfo " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub
    ''' <summary>
    ''' Makes sure TDS_ComputationChallan exists. If the table is already there, it tries to add
    ''' FormType and widen MinorHead, ignoring any errors. If not, it creates the full table,
    ''' FormType included.
    ''' </summary>
    Public Sub CheckTDSComputationChallanTable()
        On Error GoTo Err_Renamed

        Dim strSql As String = ""
        Dim cmdTemp As SqlCommand
        Dim rsTemp As SqlDataReader

        DataGateway.CheckDatabaseConnection()

        Dim strTableName = "TDS_ComputationChallan"
        If blnIsMySql = False Then
            ' The lookup in sys.Tables matches on name only, with no schema filter.
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = Connect.GetReader(strSql)
            ' HasRows alone decides whether the table exists. The reader is closed before any new
            ' command runs on cnTPTDS.
            If rsTemp.HasRows Then
                rsTemp.Close()
                ' From here to the end of the routine, errors are skipped instead of handled.
                ' After the first run, the Add on an already existing FormType fails every time
                ' and is simply passed over.
                On Error Resume Next
                strSql = "Alter Table [" & strTableName & "] Add [FormType] [nvarchar](10) NULL"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()

                ' On SQL Server, MinorHead is widened to nvarchar(max). The MySQL path uses 500
                ' instead, so the two backends hold different widths.
                strSql = "Alter Table [TDS_ComputationChallan] Alter Column MinorHead nvarchar(max) null"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()

                ' Returning here skips the create branch and the shared exit label.
                Exit Sub
            Else
                rsTemp.Close()
                ' A newly created table already has FormType and MinorHead nvarchar(max), so it
                ' needs no Alter. ChallanID starts at 1, rises by 1, and is the clustered primary
                ' key.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "]([ChallanID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL,[Other] [float] NULL,[TotalTaxDeposited] [float] NULL,[ModeOfDeposite] [nvarchar](50) NULL,[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL,[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](max) NULL,[Utilization] [float] NULL,[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL,[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL,[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL,[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL,[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()
            End If
        Else
            ' On MySQL, existence is checked in information_schema and limited to the schema named
            ' in strMySQLDBname. An empty result is taken to mean the table is missing.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Connect.Getsqlvalue(strSql, Nothing).ToString <> "" Then
                On Error Resume Next
                strSql = "Alter Table " & strTableName & " Add COLUMN FormType nvarchar(10) NULL"
                ' RunSqlResumeNext is used for the Alters because they are expected to fail once
                ' the change has already been applied.
                Connect.RunSqlResumeNext(strSql)

                ' A table created on a first run has MinorHead at 350; any later call finds the
                ' table and widens it to 500.
                strSql = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                Connect.RunSqlResumeNext(strSql)

                Exit Sub
            Else
                ' IF NOT EXISTS guards the create a second time, in case the existence check
                ' missed the table. Money columns are Double here where SQL Server uses float, and
                ' ChallanID auto-increments as the primary key.
                strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(ChallanID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL,FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,Interest Double NULL,Fees Double NULL,Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL,BSRCode nvarchar(10) NULL,ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL,MinorHead nvarchar(350) NULL,Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(350) NULL,Utilization Double NULL,PendingBalance Double NULL,LastTotalTaxDeposited Double NULL,ChallanMatchStatus nvarchar(1) NULL,LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL,LastDateOfDeposit nvarchar(20) NULL,ChallanDate nvarchar(20) NULL,ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL,DrawanOnBank nvarchar(100) NULL,ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL ,PRIMARY KEY (`ChallanID`));"
                Connect.RunSql(strSql)
            End If
        End If

Exit_Here:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationChallanTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub
    ''' <summary>
    ''' Follows the same pattern for TDS_Computation_DeductorInfo. If the table exists, it tries to
    ''' add PreviousAckNo and PRPAN; if not, it creates the full table with both columns.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        On Error GoTo Err_Renamed

        Dim strSql As String = ""
        Dim cmdTemp As SqlCommand
        Dim rsTemp As SqlDataReader

        DataGateway.CheckDatabaseConnection()

        Dim strTableName = "TDS_Computation_DeductorInfo"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = Connect.GetReader(strSql)
            If rsTemp.HasRows = True Then
                rsTemp.Close()
                ' Each Alter is attempted on its own, so a failure on PreviousAckNo does not stop
                ' the attempt on PRPAN.
                On Error Resume Next
                strSql = "Alter Table [" & strTableName & "] Add [PreviousAckNo] [nvarchar](20) NULL"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()
                strSql = "Alter Table [" & strTableName & "] Add [PRPAN] [nvarchar](20) NULL"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()
                Exit Sub
            Else
                rsTemp.Close()
                ' The table has no key or identity column. That a key holds only one row rests on
                ' SaveDeductorInfo deleting before it inserts.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "]([AssesseeNo] [bigint] NULL,[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[Quarter] [nvarchar](5) NULL,[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL,[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL,[LastDeductorType] [nvarchar](150) NULL,[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL,[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL,[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL,[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL,[PAOCode] [nvarchar](20) NULL,[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL,[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL,[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL,[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL,[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL,[PRCity] [nvarchar](50) NULL,[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL,[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL,[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL,[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRMobile] [nvarchar](50) NULL,[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL,[ConsolidateHashCode] [nvarchar](30) NULL) ON [PRIMARY]"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()
            End If
        Else
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            ' An empty result from information_schema within strMySQLDBname sends control to the
            ' create branch.
            If Connect.Getsqlvalue(strSql, Nothing).ToString <> "" Then
                On Error Resume Next
                strSql = "Alter Table " & strTableName & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                Connect.RunSqlResumeNext(strSql)
                ' On MySQL the Alters go through RunSqlResumeNext, so a column that already exists
                ' does not stop the routine.
                strSql = "Alter Table " & strTableName & " Add COLUMN PRPAN nvarchar(20) NULL"
                Connect.RunSqlResumeNext(strSql)
                Exit Sub
            Else
                ' Same column list and widths as the SQL Server create, plus IF NOT EXISTS, and
                ' likewise without a primary key.
                strSql = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(AssesseeNo bigint NULL,Form nvarchar(5) NULL,FY nvarchar(10) NULL,ReturnType nvarchar(10) NULL,Quarter nvarchar(5) NULL,PAN nvarchar(20) NULL,TanRegNo nvarchar(20) NULL,DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL,DeductorType nvarchar(150) NULL,LastDeductorType nvarchar(150) NULL,FlatNo nvarchar(50) NULL,Premise nvarchar(50) NULL,Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL,State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL,STD1 nvarchar(10) NULL,Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL,Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL,Email2 nvarchar(50) NULL,PAOCode nvarchar(20) NULL,PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL,DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL,MinistryName nvarchar(200) NULL,MinistryOtherName nvarchar(75) NULL,PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL,PRDesignation nvarchar(75) NULL,PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL,PRArea nvarchar(50) NULL,PRCity nvarchar(50) NULL,PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL,PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL,PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL,PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL,PRMobile nvarchar(50) NULL,PreviousAckNo nvarchar(20) NULL,OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL,ConsolidateHashCode nvarchar(30) NULL)"
                Connect.RunSql(strSql)
            End If
        End If

Exit_Here:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub
    ''' <summary>
    ''' Makes sure a salary transaction table exists. Its name defaults to
    ''' "TDS_SalaryTDSTransaction_" followed by the lblFY text as shown, or strTabName when one is
    ''' passed. An existing table is left as it is, since no columns are added to it.
    ''' </summary>
    Public Sub CheckTDSSalaryTDSComputationTable(Optional strTabName As String = "")
        On Error GoTo Err_Renamed
        Dim strSql As String = ""
        Dim cmdTemp As SqlCommand
        Dim rsTemp As SqlDataReader

        DataGateway.CheckDatabaseConnection()
        Dim strTableName = ""
        ' An empty strTabName, the default, picks the per-year name. For example, if lblFY shows
        ' "X", the table is TDS_SalaryTDSTransaction_X.
        If strTabName = "" Then
            strTableName = "TDS_SalaryTDSTransaction_" & lblFY.Text
        Else
            strTableName = strTabName
        End If
        If blnIsMySql = False Then
            ' The SQL Server name stays unchanged. For MySQL, the name is wrapped in backticks so
            ' the year text is quoted as an identifier.
            strTableName = (strTableName) & ""
        Else
            strTableName = "`" & strTableName & "`"
        End If

        If blnIsMySql = False Then
            ' If the name is found in sys.Tables, the routine exits with no further checks.
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = Connect.GetReader(strSql)
            If rsTemp.HasRows Then
                rsTemp.Close()
                Exit Sub
            Else
                rsTemp.Close()
                ' The table name also appears in the constraint name, PK_ followed by the table
                ' name. ID starts at 1, rises by 1, and is the clustered primary key.
                strSql = "CREATE TABLE [dbo].[" & strTableName & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL,[EmployeeName] [nvarchar](150) NULL,[EmpRefNo] [nvarchar](20) NULL,[PAN] [nvarchar](50) NULL,[PANFlag] [nvarchar](5) NULL,[PaymentDate] [nvarchar](20) NULL,[DeductionDate] [nvarchar](20) NULL,[TDSSection] [nvarchar](10) NULL,[AmountPaid] [float] NULL,[TotalTaxDeducted] [float] NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL,[AmtAfterTDS] [float] NULL,[ReasonForDeduction] [nvarchar](10) NULL,[CertNo] [nvarchar](20) NULL,[TagedChallanID] [bigint] NULL,[DeducteeRecNo] [nvarchar](20) NULL,[Pancounter] [nvarchar](5) NULL,[SurchargeApplicable] [tinyint] NULL,[Branch] [nvarchar](50) NULL,[LastPAN] [nvarchar](20) NULL,[LastPANRefNo] [nvarchar](10) NULL,[LastTotalTDSDeducted] [float] NULL,[LastTotalTDSDeposited] [float] NULL,[LastTDS] [float] NULL,[LastSurcharge] [float] NULL,[LastEduCess] [float] NULL,[Sex] [nvarchar](10) NULL,[DOB] [nvarchar](20) NULL,CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                cmdTemp = New SqlCommand(strSql, cnTPTDS)
                cmdTemp.ExecuteNonQuery()
            End If
        Else
            ' The MySQL path has no existence query and relies on IF NOT EXISTS, so this statement
            ' runs on every call and does nothing once the table exists.
            strSql = "CREATE TABLE  IF NOT EXISTS " & strTableName & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL,EmployeeName nvarchar(150) NULL,EmpRefNo nvarchar(20) NULL,PAN nvarchar(50) NULL,PANFlag nvarchar(5) NULL,PaymentDate nvarchar(20) NULL,DeductionDate nvarchar(20) NULL,TDSSection nvarchar(10) NULL,AmountPaid Double NULL,TotalTaxDeducted Double NULL,TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL,AmtAfterTDS Double NULL,ReasonForDeduction nvarchar(10) NULL,CertNo nvarchar(20) NULL,TagedChallanID bigint NULL,DeducteeRecNo nvarchar(20) NULL,Pancounter nvarchar(5) NULL,SurchargeApplicable tinyint NULL,Branch nvarchar(50) NULL,LastPAN nvarchar(20) NULL,LastPANRefNo nvarchar(10) NULL,LastTotalTDSDeducted Double NULL,LastTotalTDSDeposited Double NULL,LastTDS Double NULL,LastSurcharge Double NULL,LastEduCess Double NULL,Sex nvarchar(10) NULL,DOB nvarchar(20) NULL ,PRIMARY KEY (`ID`));"
            Connect.RunSql(strSql)
        End If

Exit_Here:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmSalaryTDSComputation : CheckTDSSalaryTDSComputationTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Here
    End Sub
End Class
