' Form routines that fill the branch and deductee pickers from TDS_DeducteeDetails, save one
' deductor header row for Form 138, and make sure three tables exist with the columns the form
' writes. Every routine checks blnIsMySql and uses the matching SQL Server or MySQL syntax and
' reader. SaveDeductorInfo calls CheckTDSComputationDeductorInfoTable before deleting and
' re-inserting, so the later-added columns exist before the row is built. LoadDeducteeMaster
' filters on the branch chosen in cboBranch, whose list LoadBranchCombo builds, and keeps its rows
' in the form-level dtPAN table.
Imports FarPoint.Win
Imports FarPoint.Win.Spread
Imports FarPoint.Win.Spread.CellType
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Math
Imports System.Web
Imports HtmlAgilityPack
Imports mshtml
Imports Microsoft.Web.WebView2.Core
Imports Newtonsoft.Json
Imports Newtonsoft.Json.Linq
Imports RestSharp


Partial Public Class frm138_SalaryTDSComputation
    Inherits System.Windows.Forms.Form


    ''' <summary>
    ''' Rebuilds the branch list from scratch: "All" is always the first item, then each distinct
    ''' non-blank branch recorded for this assessee's 24Q deductees.
    ''' </summary>
    Private Sub LoadBranchCombo()

        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")
        '26.3
        Dim strSQL As String = ""
        ' Distinct makes each branch appear once. The assessee number goes into the query without
        ' quotes, so lblAssesseeNo must hold numeric text.
        strSQL = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text & " And FormNo='24Q'"
        ' The connection is checked before the reader is opened, because the reader needs it live.
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            Dim dr As SqlDataReader
            dr = GetReader(strSQL)
            While dr.Read
                ' IIf evaluates both of its arguments, but the DBNull test still turns a null into
                ' "" before the comparison. Example: rows Main, NULL, "" and North give the items
                ' All, Main, North.
                If IIf(IsDBNull(dr("Branch")), "", dr("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(dr("Branch")), "", dr("Branch")))
                End If
            End While
            ' An open SqlDataReader keeps its connection busy for other commands on SQL Server, so
            ' it is closed once the loop ends.
            dr.Close()
        Else
            ' MySQL path with the same skip-null-or-empty rule as the SQL Server loop above.
            Dim dr As MySql.Data.MySqlClient.MySqlDataReader
            dr = GetReaderMysql(strSQL)
            While dr.Read
                If IIf(IsDBNull(dr("Branch")), "", dr("Branch")) <> "" Then
                    cboBranch.Items.Add(IIf(IsDBNull(dr("Branch")), "", dr("Branch")))
                End If
            End While
            dr.Close()
        End If
    End Sub

    ''' <summary>
    ''' Chooses one of several query texts from the branch choice, the hidden-deductee checkbox and
    ''' the database dialect. It then turns the rows into a name-picking combo for the Spread cell
    ''' at row 2, column 1.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        '26.3
        Dim strSQL As String = ""
        ' "All", an empty text and "(Blank)" all mean no branch filter.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            ' When hidden deductees are wanted, there is no HideFlag condition, so one text works
            ' for both dialects.
            If chkDeducteeListWithHiddenDeductee.Checked Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                         & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' Order by DeducteeName"
            Else
                ' A null HideFlag counts as 0, so the row is shown; HideFlag 1 excludes it. SQL
                ' Server spells this Isnull and MySQL spells it Ifnull.
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                    & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q'  And Isnull(HideFlag,0)=0   Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                   & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q'  And Ifnull(HideFlag,0)=0   Order by DeducteeName"
                End If
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked Then
                ' The branch text is escaped with SqlLiteral before it goes inside the quotes. On
                ' SQL Server, O'Hara becomes O''Hara.
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & SqlLiteral(cboBranch.Text) & "' Order by DeducteeName"
            Else
                If blnIsMySql = False Then
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                   & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & SqlLiteral(cboBranch.Text) & "'  And Isnull(HideFlag,0)=0   Order by DeducteeName"
                Else
                    strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex,DOB,DeducteeID from TDS_DeducteeDetails " _
                  & "Where AssesseeNo =" & lblAssesseeNo.Text & " And FormNo='24Q' And Branch='" & SqlLiteral(cboBranch.Text) & "'  And Ifnull(HideFlag,0)=0   Order by DeducteeName"
                End If
            End If
        End If
        ' dtPAN is a form-level field, so these rows stay available after the method returns.
        dtPAN = GetTable(strSQL)
        Dim cboName As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        Dim cboID As New FarPoint.Win.Spread.CellType.ComboBoxCellType
        ' The cell takes only list entries, not free text. MultipleCharacter lets several typed
        ' letters jump to the first matching name.
        cboName.Editable = False
        cboName.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cboName.AutoCompleteMode = AutoCompleteMode.SuggestAppend
        cboName.AutoCompleteSource = AutoCompleteSource.ListItems
        cboName.ListWidth = 300
        cboName.MaxDrop = 25

        ' The arrays are sized to the row count. With zero rows the upper bound is -1, which gives
        ' empty arrays and an empty combo.
        Dim arrValue(dtPAN.Rows.Count - 1) As String
        Dim arrData(dtPAN.Rows.Count - 1) As String
        Dim i As Integer = 0
        ' The two arrays run in parallel: index i pairs a name with its ID, in the DeducteeName
        ' order the query sorts by.
        For i = 0 To dtPAN.Rows.Count - 1
            arrValue(i) = IIf(IsDBNull(dtPAN.Rows(i)("DeducteeName")), "", dtPAN.Rows(i)("DeducteeName"))
            arrData(i) = IIf(IsDBNull(dtPAN.Rows(i)("ID")), "", dtPAN.Rows(i)("ID"))
        Next
        cboName.Items = arrValue
        cboName.ItemData = arrData
        ' With ItemData as the editor value, the cell stores the row's ID, not the name. Two
        ' deductees with the same name but IDs 7 and 9 therefore stay distinct.
        cboName.EditorValue = EditorValue.ItemData
        ' Spread indexes are zero-based, so this is the third row and the second column of
        ' sprEntry_Sheet1.
        sprEntry_Sheet1.Cells(2, 1).CellType = cboName
    End Sub

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal in the active dialect. MySqlHelper.EscapeString
    ''' backslash-escapes quotes, so O'Neil becomes O\'Neil. The SQL Server path doubles the quote,
    ''' so it becomes O''Neil.
    ''' </summary>
    Private Function SqlLiteral(ByVal strValue As String) As String
        If blnIsMySql Then
            Return MySql.Data.MySqlClient.MySqlHelper.EscapeString(strValue)
        End If
        Return Replace(strValue, "'", "''")
    End Function

    ''' <summary>
    ''' Replaces the deductor header for one assessee, FY, return type and quarter under Form "138".
    ''' It deletes the matching rows, then inserts a single new row built from the form's fields.
    ''' </summary>
    Private Sub SaveDeductorInfo()

        Dim dtDeductor As New DataTable
        Dim strSQL As String

        DataGateway.CheckDatabaseConnection()
        ' The table check runs first, so a missing table is created and PreviousAckNo, PRPAN and
        ' PRCountry are added before any row is read or written.
        CheckTDSComputationDeductorInfoTable()
        strSQL = "Delete From TDSComputationDeductorInfoTY " _
        & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlLiteral(lblFY.Text) & "' And Form ='" & "138" & "'  " _
        & " And ReturnType='" & SqlLiteral(cboReturnType.Text) & "' And Quarter ='" & SqlLiteral(cboQuarter.Text) & "'"

        ' Swapping "Delete From" for "Select * From" keeps the exact same WHERE clause. The
        ' snapshot therefore holds precisely the rows the delete is about to remove, ready for the
        ' restore below.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "Delete From", "Select * From"))
        RunSql(strSQL)

        ' Right after the delete this select normally matches nothing. It still gives dtDeductor
        ' the table's full column schema for NewRow, and the same text is handed to UpdateDataSet
        ' for the insert.
        strSQL = "Select * From TDSComputationDeductorInfoTY" _
        & " Where AssesseeNo =" & lblAssesseeNo.Text & " And FY='" & SqlLiteral(lblFY.Text) & "' And Form ='" & "138" & "'  " _
        & " And ReturnType='" & SqlLiteral(cboReturnType.Text) & "' And Quarter ='" & SqlLiteral(cboQuarter.Text) & "'"

        dtDeductor = GetTable(strSQL)

        Dim dr1 As DataRow
        dr1 = dtDeductor.NewRow()
        ' Val reads leading digits and gives 0 for non-numeric text; for example, "12abc" becomes
        ' 12.
        dr1("AssesseeNo") = Val(lblAssesseeNo.Text)
        dr1("Form") = "138"
        dr1("FY") = lblFY.Text
        dr1("ReturnType") = cboReturnType.Text
        dr1("Quarter") = cboQuarter.Text
        dr1("PAN") = txtPAN.Text
        dr1("TanRegNo") = txtTANRegNo.Text
        ' ReplaceSpecialCharacter is applied to DeductorName, Branch, PRName and PRDesignation;
        ' the other fields are stored as typed.
        dr1("DeductorName") = GalreRen_TDS.ReplaceSpecialCharacter(txtDeductorName.Text)
        dr1("Branch") = GalreRen_TDS.ReplaceSpecialCharacter(txtBranch.Text)
        dr1("DeductorType") = cboDeductorType.Text
        dr1("LastDeductorType") = cboLastDeductorType.Text
        dr1("FlatNo") = txtFlatNo.Text
        dr1("Premise") = txtPremise.Text
        dr1("Road") = txtRoad.Text
        dr1("Area") = txtArea.Text
        dr1("City") = txtCity.Text
        dr1("State") = cboState.Text
        dr1("PIN") = txtPIN.Text
        dr1("STD1") = txtSTD.Text
        dr1("Phone1") = txtPhone.Text
        dr1("Email1") = txtEmail.Text
        dr1("AIN") = txtAIN.Text
        dr1("MinistryState") = cboMinistryState.Text
        dr1("MinistryName") = cboMinistry.Text
        dr1("MinistryOtherName") = txtMinistryOther.Text
        dr1("PRName") = GalreRen_TDS.ReplaceSpecialCharacter(txtPRName.Text)
        ' Setting a column that the table lacks would throw, so PRPAN and PreviousAckNo are set
        ' only when the schema has them.
        If dtDeductor.Columns.Contains("PRPAN") Then dr1("PRPAN") = txtPRPAN.Text
        dr1("PRDesignation") = GalreRen_TDS.ReplaceSpecialCharacter(txtPRDesignation.Text)
        dr1("PRFlat") = txtPRFlat.Text
        dr1("PRPremises") = txtPRPremise.Text
        dr1("PRRoad") = txtPRRoad.Text
        dr1("PRArea") = txtPRArea.Text
        dr1("PRCity") = txtPRTown.Text
        dr1("PRState") = cboPRState.Text
        dr1("PRPIN") = txtPRPIN.Text
        dr1("PRSTD1") = txtPRSTD.Text
        dr1("PRPhone1") = txtPRPhone.Text
        dr1("PREmail1") = txtPREmail.Text
        ' PRCountry is the one field trimmed of surrounding spaces.
        dr1("PRCountry") = Trim(txtPRCountry.Text)
        If dtDeductor.Columns.Contains("PreviousAckNo") Then dr1("PreviousAckNo") = txtPreviousAckNo.Text
        dr1("OriginalReceiptNo") = txtOrgReceiptNo.Text
        dr1("PreviousReceiptNo") = txtPreviousReceiptNo.Text
        dr1("ConsolidateHashCode") = txtConsolidateHash.Text

        ' The row exists only in memory until UpdateDataSet writes it.
        dtDeductor.Rows.Add(dr1)
        ' If the new row cannot be written, the rows read before the delete are written back.
        If UpdateDataSet(strSQL, dtDeductor) = False Then Connect.RestoreRows(strSQL, dtOld)

    End Sub

    ''' <summary>
    ''' Makes sure TDS_ComputationChallan exists. An existing table gets the FormType column and a
    ''' wider MinorHead; a missing one is created with both already in place.
    ''' </summary>
    Public Sub CheckTDSComputationChallanTable()
        DataGateway.CheckDatabaseConnection()
        Dim cmd As SqlCommand
        Dim strSQL As String
        Dim strTab As String
        Dim dr As SqlDataReader
        strTab = "TDS_ComputationChallan"
        ' Until On Error Resume Next takes over, any error jumps to ErrorHandler, which shows a
        ' message and leaves.
        On Error GoTo ErrorHandler
        If blnIsMySql = False Then
            ' sys.Tables is matched by name only, so a table with this name in any schema counts
            ' as present.
            strSQL = "Select * from sys.Tables where name ='" & strTab & "'"
            dr = GetReader(strSQL)
            If dr.HasRows Then
                dr.Close()
                ' Adding a column that already exists raises an error. Resume Next lets this check
                ' run on every call without stopping at the first Alter.
                On Error Resume Next
                strSQL = "Alter Table [" & strTab & "] Add [FormType] [nvarchar](10) NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                ' Older tables get MinorHead widened to nvarchar(max). On a table that already has
                ' that type, the statement changes nothing.
                strSQL = "Alter Table [TDS_ComputationChallan] Alter Column MinorHead nvarchar(max) null"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                ' Leaving here skips the CREATE branch for a table that already exists.
                Exit Sub
            Else
                dr.Close()
                ' The new table already has FormType and MinorHead nvarchar(max), so later calls'
                ' Alters have nothing to change. ChallanID numbers from 1, step 1, as the
                ' clustered key.
                strSQL = "CREATE TABLE [dbo].[" & strTab & "]([ChallanID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL,[UpdationMode] [nvarchar](20) NULL,[FY] [nvarchar](10) NULL,[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[TDSSection] [nvarchar](10) NULL,[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[Interest] [float] NULL,[Fees] [float] NULL,[Other] [float] NULL,[TotalTaxDeposited] [float] NULL,[ModeOfDeposite] [nvarchar](50) NULL,[BSRCode] [nvarchar](10) NULL,[ChallanNo] [nvarchar](10) NULL,[DateOfDeposit] [nvarchar](20) NULL,[MinorHead] [nvarchar](max) NULL,[Interest2] [float] NULL,[Other2] [float] NULL,[MajorHead] [nvarchar](max) NULL,[Utilization] [float] NULL,[PendingBalance] [float] NULL,[LastTotalTaxDeposited] [float] NULL,[ChallanMatchStatus] [nvarchar](1) NULL,[LastBSRCode] [nvarchar](10) NULL,[LastChallanNo] [nvarchar](10) NULL,[LastDateOfDeposit] [nvarchar](20) NULL,[ChallanDate] [nvarchar](20) NULL,[ChequeNo] [nvarchar](50) NULL,[ChequeDate] [nvarchar](20) NULL,[DrawanOnBank] [nvarchar](100) NULL,[ReceivingBank] [nvarchar](100) NULL,[FormType] [nvarchar](10) NULL,CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED ([ChallanID] ASC )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
            End If
        Else
            ' The MySQL lookup is limited to the schema named in strMySQLDBname. The table counts
            ' as present when the returned value's text is non-empty.
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab & "' "
            If GetSQLValue(strSQL, Nothing).ToString <> "" Then
                ' With Resume Next in force, an error from one Alter does not skip the next one.
                On Error Resume Next
                strSQL = "Alter Table " & strTab & " Add COLUMN FormType nvarchar(10) NULL"
                RunSqlResumeNext(strSQL)
                ' MySQL uses nvarchar(500) here, not max. A table created below with 350 keeps 350
                ' on the first call, because that call exits after CREATE, and becomes 500 on the
                ' next call.
                strSQL = "Alter Table TDS_ComputationChallan Modify MinorHead nvarchar(500) null"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                ' IF NOT EXISTS keeps CREATE harmless if the table appears between the lookup and
                ' this statement. MySQL requires the AUTO_INCREMENT column to be a key, which
                ' PRIMARY KEY (ChallanID) provides.
                strSQL = "CREATE TABLE IF NOT EXISTS " & strTab &
                    "(ChallanID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,UpdationMode nvarchar(20) NULL," _
                    & "FY nvarchar(10) NULL,Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,TDSSection nvarchar(10) NULL," _
                    & "TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,Interest Double NULL,Fees Double NULL," _
                    & "Other Double NULL,TotalTaxDeposited Double NULL,ModeOfDeposite nvarchar(50) NULL,BSRCode nvarchar(10) NULL," _
                    & "ChallanNo nvarchar(10) NULL,DateOfDeposit nvarchar(20) NULL,MinorHead nvarchar(350) NULL," _
                    & "Interest2 Double NULL,Other2 Double NULL,MajorHead nvarchar(350) NULL,Utilization Double NULL," _
                    & "PendingBalance Double NULL,LastTotalTaxDeposited Double NULL,ChallanMatchStatus nvarchar(1) NULL," _
                    & "LastBSRCode nvarchar(10) NULL,LastChallanNo nvarchar(10) NULL,LastDateOfDeposit nvarchar(20) NULL," _
                    & "ChallanDate nvarchar(20) NULL,ChequeNo nvarchar(50) NULL,ChequeDate nvarchar(20) NULL,DrawanOnBank nvarchar(100) NULL," _
                    & "ReceivingBank nvarchar(100) NULL,FormType nvarchar(10) NULL" _
                    & " ,PRIMARY KEY (`ChallanID`));"  '26.1 FY nvarchar(50) NULL to FY nvarchar(10) NULL
                RunSql(strSQL)
            End If
        End If
ExitHere:
        Exit Sub
ErrorHandler:
        ' The message names the form and routine. Resume ExitHere clears the error and leaves
        ' through the normal exit.
        MsgBox("Error at frm138_SalaryTDSComputation : CheckTDSComputationChallanTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHere
    End Sub
    ''' <summary>
    ''' Same exists-then-alter-or-create pattern for the deductor header table used by
    ''' SaveDeductorInfo. This table has no key or identity column; its rows are picked out by the
    ''' AssesseeNo, FY, Form, ReturnType and Quarter values that SaveDeductorInfo filters on.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()
        DataGateway.CheckDatabaseConnection()
        Dim cmd As SqlCommand
        Dim strSQL As String
        Dim strTab As String
        Dim dr As SqlDataReader
        strTab = "TDSComputationDeductorInfoTY"
        On Error GoTo ErrorHandler
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTab & "'"
            dr = GetReader(strSQL)
            If dr.HasRows Then
                dr.Close()
                ' Each of the three Alters fails harmlessly once its column exists, so errors are
                ' ignored from here.
                On Error Resume Next
                strSQL = "Alter Table [" & strTab & "] Add [PreviousAckNo] [nvarchar](20) NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                strSQL = "Alter Table [" & strTab & "] Add [PRPAN] [nvarchar](20) NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                strSQL = "Alter Table [" & strTab & "] Add [PRCountry] [nvarchar](50) NULL"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
                Exit Sub
            Else
                dr.Close()
                ' A freshly created table already includes PreviousAckNo, PRPAN and PRCountry,
                ' matching what the Alters add to older tables.
                strSQL = "CREATE TABLE [dbo].[" & strTab & "]([AssesseeNo] [bigint] NULL,[Form] [nvarchar](5) NULL,[FY] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[Quarter] [nvarchar](5) NULL,[PAN] [nvarchar](20) NULL,[TanRegNo] [nvarchar](20) NULL,[DeductorName] [nvarchar](150) NULL,[Branch] [nvarchar](100) NULL,[DeductorType] [nvarchar](150) NULL,[LastDeductorType] [nvarchar](150) NULL,[FlatNo] [nvarchar](50) NULL,[Premise] [nvarchar](50) NULL,[Road] [nvarchar](50) NULL,[Area] [nvarchar](50) NULL,[City] [nvarchar](50) NULL,[State] [nvarchar](150) NULL,[PIN] [nvarchar](10) NULL,[ChangeInAddress] [nvarchar](10) NULL,[STD1] [nvarchar](10) NULL,[Phone1] [nvarchar](50) NULL,[STD2] [nvarchar](10) NULL,[Phone2] [nvarchar](50) NULL,[Email1] [nvarchar](50) NULL,[Email2] [nvarchar](50) NULL,[PAOCode] [nvarchar](20) NULL,[PAORegNo] [nvarchar](20) NULL,[DDOCode] [nvarchar](20) NULL,[DDORegNo] [nvarchar](20) NULL,[AIN] [nvarchar](20) NULL,[MinistryState] [nvarchar](150) NULL,[MinistryName] [nvarchar](200) NULL,[MinistryOtherName] [nvarchar](75) NULL,[PRName] [nvarchar](100) NULL,[PRPAN] [nvarchar](20) NULL,[PRDesignation] [nvarchar](75) NULL,[PRFlat] [nvarchar](50) NULL,[PRPremises] [nvarchar](50) NULL,[PRRoad] [nvarchar](50) NULL,[PRArea] [nvarchar](50) NULL,[PRCity] [nvarchar](50) NULL,[PRState] [nvarchar](50) NULL,[PRPIN] [nvarchar](50) NULL,[PRChangeINAddress] [nvarchar](50) NULL,[PRSTD1] [nvarchar](20) NULL,[PRPhone1] [nvarchar](50) NULL,[PRSTD2] [nvarchar](20) NULL,[PRPhone2] [nvarchar](50) NULL,[PREmail1] [nvarchar](75) NULL,[PREmail2] [nvarchar](75) NULL,[PRCountry] [nvarchar](50) NULL,[PRMobile] [nvarchar](50) NULL,[PreviousAckNo] [nvarchar](20) NULL,[OriginalReceiptNo] [nvarchar](20) NULL,[PreviousReceiptNo] [nvarchar](20) NULL,[ConsolidateHashCode] [nvarchar](30) NULL) ON [PRIMARY]"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
            End If
        Else
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab & "' "
            ' The table counts as present when the information_schema lookup returns non-empty
            ' text; only then are the columns added.
            If GetSQLValue(strSQL, Nothing).ToString <> "" Then
                On Error Resume Next
                strSQL = "Alter Table " & strTab & " Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTab & " Add COLUMN PRPAN nvarchar(20) NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTab & " Add COLUMN PRCountry nvarchar(50) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                ' MySQL version of the same column set, with no primary key because the SQL Server
                ' table has none either.
                strSQL = "CREATE TABLE  IF NOT EXISTS " & strTab &
                    "(AssesseeNo bigint NULL,Form nvarchar(5) NULL,FY nvarchar(10) NULL," _
                    & "ReturnType nvarchar(10) NULL,Quarter nvarchar(5) NULL,PAN nvarchar(20) NULL," _
                    & "TanRegNo nvarchar(20) NULL,DeductorName nvarchar(150) NULL,Branch nvarchar(100) NULL," _
                    & "DeductorType nvarchar(150) NULL,LastDeductorType nvarchar(150) NULL,FlatNo nvarchar(50) NULL," _
                    & "Premise nvarchar(50) NULL,Road nvarchar(50) NULL,Area nvarchar(50) NULL,City nvarchar(50) NULL," _
                    & "State nvarchar(150) NULL,PIN nvarchar(10) NULL,ChangeInAddress nvarchar(10) NULL,STD1 nvarchar(10) NULL," _
                    & "Phone1 nvarchar(50) NULL,STD2 nvarchar(10) NULL,Phone2 nvarchar(50) NULL,Email1 nvarchar(50) NULL," _
                    & "Email2 nvarchar(50) NULL,PAOCode nvarchar(20) NULL,PAORegNo nvarchar(20) NULL,DDOCode nvarchar(20) NULL," _
                    & "DDORegNo nvarchar(20) NULL,AIN nvarchar(20) NULL,MinistryState nvarchar(150) NULL,MinistryName nvarchar(200) NULL," _
                    & "MinistryOtherName nvarchar(75) NULL,PRName nvarchar(100) NULL,PRPAN nvarchar(20) NULL," _
                    & "PRDesignation nvarchar(75) NULL,PRFlat nvarchar(50) NULL,PRPremises nvarchar(50) NULL,PRRoad nvarchar(50) NULL," _
                    & "PRArea nvarchar(50) NULL,PRCity nvarchar(50) NULL,PRState nvarchar(50) NULL,PRPIN nvarchar(50) NULL," _
                    & "PRChangeINAddress nvarchar(50) NULL,PRSTD1 nvarchar(20) NULL,PRPhone1 nvarchar(50) NULL," _
                    & "PRSTD2 nvarchar(20) NULL,PRPhone2 nvarchar(50) NULL,PREmail1 nvarchar(75) NULL,PREmail2 nvarchar(75) NULL," _
                    & "PRCountry nvarchar(50) NULL,PRMobile nvarchar(50) NULL,PreviousAckNo nvarchar(20) NULL," _
                    & "OriginalReceiptNo nvarchar(20) NULL,PreviousReceiptNo nvarchar(20) NULL,ConsolidateHashCode nvarchar(30) NULL)"
                RunSql(strSQL)
            End If
        End If
ExitHere:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frm138_SalaryTDSComputation : CheckTDSComputationDeductorInfoTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHere
    End Sub
    '26.2
    Public Sub CheckTDSSalaryTDSComputationTable(Optional ByVal strTabName As String = "")
        DataGateway.CheckDatabaseConnection()
        Dim cmd As SqlCommand
        Dim strSQL As String
        Dim strTab As String
        Dim dr As SqlDataReader
        If strTabName = "" Then
            strTab = "TDSForm138_SalaryTDSTransaction_" & strTaxYear     '25.3
        Else
            strTab = strTabName
        End If
        If blnIsMySql = False Then
            If strTabName = "" Then strTab = "TDSForm138_SalaryTDSTransaction_" & strTaxYear & ""        '26.2
        Else
            If strTabName = "" Then strTab = "TDSForm138_SalaryTDSTransaction_" & strTaxYear & "" '26.2
        End If
        ' Error handling starts only after the table name is settled, so errors in building the
        ' name do not reach ErrorHandler.
        On Error GoTo ErrorHandler
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTab & "'"
            dr = GetReader(strSQL)
            ' An existing table gets four columns added. Here every Alter goes through
            ' RunSqlResumeNext, unlike the direct SqlCommand calls in the other two checks.
            If dr.HasRows Then
                dr.Close()
                strSQL = "Alter Table [" & strTab & "] Add SurchargeApplicable [tinyint] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTab & "] Add Surcharge [float] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTab & "] Add EduCess [float] NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table [" & strTab & "] Add [TDSYesNo] [nvarchar](50) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                dr.Close()
                ' The primary key constraint is named after the table. Each year's table therefore
                ' gets its own constraint name, which SQL Server requires to be unique within a
                ' schema.
                strSQL = "CREATE TABLE [dbo].[" & strTab & "]([ID] [bigint] IDENTITY(1,1) NOT NULL,[AssesseeNo] [bigint] NULL," _
                & "[Quarter] [nvarchar](10) NULL,[ReturnType] [nvarchar](10) NULL,[UpdationMode] [nvarchar](10) NULL,[EmployeeName] [nvarchar](150) NULL," _
                & "[EmpRefNo] [nvarchar](20) NULL,[PAN] [nvarchar](50) NULL,[PANFlag] [nvarchar](5) NULL,[PaymentDate] [nvarchar](20) NULL," _
                & "[DeductionDate] [nvarchar](20) NULL,[TDSSection] [nvarchar](10) NULL,[AmountPaid] [float] NULL,[TotalTaxDeducted] [float] NULL," _
                & "[TDS] [float] NULL,[Surcharge] [float] NULL,[EduCess] [float] NULL,[TotalTDS] [float] NULL,[AmtAfterTDS] [float] NULL," _
                & "[ReasonForDeduction] [nvarchar](10) NULL,[CertNo] [nvarchar](20) NULL,[TagedChallanID] [bigint] NULL,[DeducteeRecNo] [nvarchar](20) NULL," _
                & "[Pancounter] [nvarchar](5) NULL,[SurchargeApplicable] [tinyint] NULL,[Branch] [nvarchar](50) NULL,[Sex] [nvarchar](10) NULL,[DOB] [nvarchar](20) NULL,[TDSYesNo][nvarchar](50) NULL," _
                & "CONSTRAINT [PK_" & strTab & "] PRIMARY KEY CLUSTERED ([ID] ASC  )WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
                cmd = New SqlCommand(strSQL, cnTPTDS)
                cmd.ExecuteNonQuery()
            End If
        Else
            strSQL = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTab & "' "
            ' The table counts as present when the lookup returns non-empty text; only then are
            ' the four columns added.
            If GetSQLValue(strSQL, Nothing).ToString <> "" Then
                ' Resume Next keeps one failing Alter from skipping the rest.
                On Error Resume Next
                strSQL = "Alter Table " & strTab & " Add COLUMN SurchargeApplicable tinyint NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTab & " Add COLUMN Surcharge Double NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTab & " Add COLUMN EduCess Double NULL"
                RunSqlResumeNext(strSQL)
                strSQL = "Alter Table " & strTab & " Add COLUMN TDSYesNo nvarchar(50) NULL"
                RunSqlResumeNext(strSQL)
                Exit Sub
            Else
                ' In the MySQL layout, TDSYesNo comes before DOB, while in the SQL Server layout
                ' it comes after.
                strSQL = "CREATE TABLE  IF NOT EXISTS " & strTab & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL," _
                & "Quarter nvarchar(10) NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL,EmployeeName nvarchar(150) NULL," _
                & "EmpRefNo nvarchar(20) NULL,PAN nvarchar(50) NULL,PANFlag nvarchar(5) NULL,PaymentDate nvarchar(20) NULL," _
                & "DeductionDate nvarchar(20) NULL,TDSSection nvarchar(10) NULL,AmountPaid Double NULL,TotalTaxDeducted Double NULL," _
                & "TDS Double NULL,Surcharge Double NULL,EduCess Double NULL,TotalTDS Double NULL,AmtAfterTDS Double NULL,ReasonForDeduction nvarchar(10) NULL,CertNo nvarchar(20) NULL," _
                & "TagedChallanID bigint NULL,DeducteeRecNo nvarchar(20) NULL," _
                & "Pancounter nvarchar(5) NULL,SurchargeApplicable tinyint NULL,Branch nvarchar(50) NULL,Sex nvarchar(10) NULL,TDSYesNo nvarchar (50) NULL," _
                & "DOB nvarchar(20) NULL ,PRIMARY KEY (`ID`));"
                RunSql(strSQL)
            End If
        End If
ExitHere:
        Exit Sub
ErrorHandler:
        ' Shows the routine name with the error text, then exits through ExitHere.
        MsgBox("Error at frm138_SalaryTDSComputation : CheckTDSSalaryTDSComputationTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitHere
    End Sub


End Class
