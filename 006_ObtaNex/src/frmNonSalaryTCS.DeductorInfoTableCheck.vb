' Makes sure the TDS_Computation_DeductorInfo table exists, creating it with a fixed set of
' nullable columns when it is missing, or adding PreviousAckNo and PRPAN when it is already there.
' blnIsMySql selects the dialect: SQL Server looks for the table in sys.Tables through a data
' reader, and MySQL queries information_schema.tables through Getsqlvalue. The database connection
' is checked before either query runs. Until the existing-table branch switches to Resume Next,
' errors jump to L1, which shows a message box and leaves through the hell label.
Imports System
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Windows.Forms
Imports System.Data.SqlClient

Partial Public Class frmNonSalaryTCS
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Safe to call repeatedly, because an existing table only receives the two ALTER statements,
    ''' and any error they raise is skipped instead of reported.
    ''' </summary>
    Private Sub CheckTDSComputationDeductorInfoTable()

        ' Covers the existence query and the CREATE TABLE on both dialects, since neither path
        ' changes the handler before reaching them.
        On Error GoTo L1

        ' Runs first because each branch queries the database straight away.
        DataGateway.CheckDatabaseConnection()

        Dim CmdStr As String
        ' The name is concatenated unquoted into the existence check, the ALTERs and the CREATE,
        ' so it must stay a plain identifier.
        Dim Table_name As String = "TDS_Computation_DeductorInfo"

        ' Any returned row counts as "exists", whatever the table's schema, although the CREATE
        ' below always targets dbo.
        CmdStr = "Select * from sys.Tables where name ='" & Table_name & "'"

        If blnIsMySql = False Then

            Dim rdrGeneral As SqlDataReader = GetReader(CmdStr) 'Open table.

            ' Despite the inline remark, the existing-table case adds columns before exiting.
            If rdrGeneral.HasRows = True Then  'if table exist already then, exit sub 

                ' The reader is closed on both outcomes before any further SQL is sent.
                rdrGeneral.Close()

                ' From here on, errors no longer reach L1. An ALTER that fails because the column
                ' is already present is skipped, so tables created below, which already contain
                ' both columns, pass through unchanged.
                On Error Resume Next

                ' Both added columns also appear in the CREATE list with the same type and size,
                ' so upgraded and newly created tables agree on them.
                CmdStr = "Alter Table " & Table_name & " "
                CmdStr = CmdStr & "Add [PreviousAckNo] [nvarchar](20) NULL"
                RunSqlResumeNext(CmdStr)

                CmdStr = "Alter Table " & Table_name & " "
                CmdStr = CmdStr & "Add [PRPAN] [nvarchar](20) NULL"
                RunSqlResumeNext(CmdStr)

                Exit Sub
            End If

            ' Reached only when sys.Tables returned no row.
            rdrGeneral.Close()

            'Create Table

            CmdStr = "CREATE TABLE [dbo]." & Table_name & "("
            ' No key or constraint is declared and every column allows NULL, so duplicate or
            ' partial rows are accepted. Only AssesseeNo is numeric, and all other columns are
            ' nvarchar.
            CmdStr = CmdStr & "[AssesseeNo] [bigint] NULL,"
            CmdStr = CmdStr & "[Form] [nvarchar](5) NULL,"
            CmdStr = CmdStr & "[FY] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[ReturnType] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[Quarter] [nvarchar](5) NULL,"
            CmdStr = CmdStr & "[PAN] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[TanRegNo] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[DeductorName] [nvarchar](150) NULL,"
            CmdStr = CmdStr & "[Branch] [nvarchar](100) NULL,"
            CmdStr = CmdStr & "[DeductorType] [nvarchar](150) NULL,"
            CmdStr = CmdStr & "[LastDeductorType] [nvarchar](150) NULL,"
            CmdStr = CmdStr & "[FlatNo] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[Premise] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[Road] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[Area] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[City] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[State] [nvarchar](150) NULL,"
            CmdStr = CmdStr & "[PIN] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[ChangeInAddress] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[STD1] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[Phone1] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[STD2] [nvarchar](10) NULL,"
            CmdStr = CmdStr & "[Phone2] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[Email1] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[Email2] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PAOCode] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[PAORegNo] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[DDOCode] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[DDORegNo] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[AIN] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[MinistryState] [nvarchar](150) NULL,"
            CmdStr = CmdStr & "[MinistryName] [nvarchar](200) NULL,"
            CmdStr = CmdStr & "[MinistryOtherName] [nvarchar](75) NULL,"
            CmdStr = CmdStr & "[PRName] [nvarchar](100) NULL,"
            CmdStr = CmdStr & "[PRPAN] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[PRDesignation] [nvarchar](75) NULL,"
            CmdStr = CmdStr & "[PRFlat] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRPremises] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRRoad] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRArea] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRCity] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRState] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRPIN] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRChangeINAddress] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRSTD1] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[PRPhone1] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PRSTD2] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[PRPhone2] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PREmail1] [nvarchar](75) NULL,"
            CmdStr = CmdStr & "[PREmail2] [nvarchar](75) NULL,"
            CmdStr = CmdStr & "[PRMobile] [nvarchar](50) NULL,"
            CmdStr = CmdStr & "[PreviousAckNo] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[OriginalReceiptNo] [nvarchar](20) NULL,"
            CmdStr = CmdStr & "[PreviousReceiptNo] [nvarchar](20) NULL,"
            ' This is the last column and it has no trailing comma, so adding a column after it
            ' means putting a comma here.
            CmdStr = CmdStr & "[ConsolidateHashCode] [nvarchar](30) NULL"
            CmdStr = CmdStr & ") ON [PRIMARY]"

            ' An error here still goes to L1, because Resume Next is set only inside the
            ' existing-table branch.
            RunSql(CmdStr)

        Else

            CmdStr = "SELECT Table_name from information_schema.tables "
            ' Single quotes in the configured database name are doubled so they cannot end the
            ' literal early. The table name is a constant and is not escaped.
            CmdStr = CmdStr & " Where table_schema = '" & Replace(strMySQLDBname, "'", "''") & "' AND  TABLE_NAME ='" & Table_name & "' "
            ' A non-empty result means the table already exists in that schema.
            If Getsqlvalue(CmdStr, Nothing).ToString <> "" Then

                ' As in the SQL Server branch, errors from the two ALTERs are skipped. Here they
                ' run through RunSql instead of RunSqlResumeNext.
                On Error Resume Next

                CmdStr = "Alter Table " & Table_name & " "
                CmdStr = CmdStr & "Add COLUMN PreviousAckNo nvarchar(20) NULL"
                RunSql(CmdStr)

                CmdStr = "Alter Table " & Table_name & " "
                CmdStr = CmdStr & "Add COLUMN PRPAN nvarchar(20) NULL"
                RunSql(CmdStr)

                Exit Sub
            End If

            ' IF NOT EXISTS turns this into a no-op if the table appears after the check. The
            ' column list follows the SQL Server one in order and size, and the two lists must be
            ' changed together.
            CmdStr = "CREATE TABLE IF NOT EXISTS " & Table_name & "("
            CmdStr = CmdStr & "AssesseeNo bigint NULL,"
            CmdStr = CmdStr & "Form nvarchar(5) NULL,"
            CmdStr = CmdStr & "FY nvarchar(10) NULL,"
            CmdStr = CmdStr & "ReturnType nvarchar(10) NULL,"
            CmdStr = CmdStr & "Quarter nvarchar(5) NULL,"
            CmdStr = CmdStr & "PAN nvarchar(20) NULL,"
            CmdStr = CmdStr & "TanRegNo nvarchar(20) NULL,"
            CmdStr = CmdStr & "DeductorName nvarchar(150) NULL,"
            CmdStr = CmdStr & "Branch nvarchar(100) NULL,"
            CmdStr = CmdStr & "DeductorType nvarchar(150) NULL,"
            CmdStr = CmdStr & "LastDeductorType nvarchar(150) NULL,"
            CmdStr = CmdStr & "FlatNo nvarchar(50) NULL,"
            CmdStr = CmdStr & "Premise nvarchar(50) NULL,"
            CmdStr = CmdStr & "Road nvarchar(50) NULL,"
            CmdStr = CmdStr & "Area nvarchar(50) NULL,"
            CmdStr = CmdStr & "City nvarchar(50) NULL,"
            CmdStr = CmdStr & "State nvarchar(150) NULL,"
            CmdStr = CmdStr & "PIN nvarchar(10) NULL,"
            CmdStr = CmdStr & "ChangeInAddress nvarchar(10) NULL,"
            CmdStr = CmdStr & "STD1 nvarchar(10) NULL,"
            CmdStr = CmdStr & "Phone1 nvarchar(50) NULL,"
            CmdStr = CmdStr & "STD2 nvarchar(10) NULL,"
            CmdStr = CmdStr & "Phone2 nvarchar(50) NULL,"
            CmdStr = CmdStr & "Email1 nvarchar(50) NULL,"
            CmdStr = CmdStr & "Email2 nvarchar(50) NULL,"
            CmdStr = CmdStr & "PAOCode nvarchar(20) NULL,"
            CmdStr = CmdStr & "PAORegNo nvarchar(20) NULL,"
            CmdStr = CmdStr & "DDOCode nvarchar(20) NULL,"
            CmdStr = CmdStr & "DDORegNo nvarchar(20) NULL,"
            CmdStr = CmdStr & "AIN nvarchar(20) NULL,"
            CmdStr = CmdStr & "MinistryState nvarchar(150) NULL,"
            CmdStr = CmdStr & "MinistryName nvarchar(200) NULL,"
            CmdStr = CmdStr & "MinistryOtherName nvarchar(75) NULL,"
            CmdStr = CmdStr & "PRName nvarchar(100) NULL,"
            CmdStr = CmdStr & "PRPAN nvarchar(20) NULL,"
            CmdStr = CmdStr & "PRDesignation nvarchar(75) NULL,"
            CmdStr = CmdStr & "PRFlat nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRPremises nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRRoad nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRArea nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRCity nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRState nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRPIN nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRChangeINAddress nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRSTD1 nvarchar(20) NULL,"
            CmdStr = CmdStr & "PRPhone1 nvarchar(50) NULL,"
            CmdStr = CmdStr & "PRSTD2 nvarchar(20) NULL,"
            CmdStr = CmdStr & "PRPhone2 nvarchar(50) NULL,"
            CmdStr = CmdStr & "PREmail1 nvarchar(75) NULL,"
            CmdStr = CmdStr & "PREmail2 nvarchar(75) NULL,"
            CmdStr = CmdStr & "PRMobile nvarchar(50) NULL,"
            CmdStr = CmdStr & "PreviousAckNo nvarchar(20) NULL,"
            CmdStr = CmdStr & "OriginalReceiptNo nvarchar(20) NULL,"
            CmdStr = CmdStr & "PreviousReceiptNo nvarchar(20) NULL,"
            ' This is the final column and has no comma, matching the SQL Server list.
            CmdStr = CmdStr & "ConsolidateHashCode nvarchar(30) NULL"
            CmdStr = CmdStr & ")"

            RunSql(CmdStr)

        End If

' Common exit point for both branches and for the error handler.
hell:

        Exit Sub

L1:
        ' Err.Description supplies the underlying failure text, and the prefix names the form and
        ' method so the message can be traced.
        MsgBox("Error at frmNonSalaryTCS : CheckTDSComputationDeductorInfoTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the pending error and continues at hell, which exits without retrying the
        ' failed statement.
        Resume hell

    End Sub
End Class
