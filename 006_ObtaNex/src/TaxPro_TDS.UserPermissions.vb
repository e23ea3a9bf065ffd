' Helpers for a tax-deduction application that runs on either SQL Server or MySQL, chosen by the
' shared flag blnIsMySql. Several routines make sure their tables exist before use: the
' short-deduction register, the challan bank master, and the user level, group and account tables.
' On SQL Server they check sys.Tables before running CREATE TABLE, and on MySQL they rely on
' CREATE TABLE IF NOT EXISTS. Other routines read those tables to find a deductee's
' lower-deduction reason, a user's module permission and group list. The rest split a PAN list
' file into valid and invalid outputs, compute senior-citizen flags and day suffixes, and may
' start a mail manager executable in the background.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Module GalreRen_TDS

    ''' <summary>
    ''' Escapes text for a single-quoted SQL literal, so O'Brien becomes O''Brien; Nothing becomes
    ''' an empty string.
    ''' </summary>
    Private Function QuoteSqlText(ByVal strValue As String) As String
        If strValue Is Nothing Then Return ""
        ' MySQL treats a backslash inside a string literal as an escape by default, so backslashes
        ' are doubled as well; SQL Server leaves them alone.
        If blnIsMySql Then strValue = strValue.Replace("\", "\\")
        Return strValue.Replace("'", "''")
    End Function

    ''' <summary>
    ''' Returns the English ordinal suffix, for example 21 gives "st", 22 gives "nd" and 12 gives
    ''' "th".
    ''' </summary>
    Public Function SuffixOfDay(ByVal Day As Integer)
        'Return the Associated Suffix of Integer Day
        Select Case Day
            ' The string cases are compared against the Integer Day; only 1, 21 and 31 map to
            ' "st", and 11 falls through to "th".
            Case "1", "21", "31"
                Return "st"
            Case "2", "22"
                Return "nd"
            Case "3", "23"
                Return "rd"
            ' Every other value, including 0, negatives and values above 31, returns "th".
            Case Else
                Return "th"
        End Select
    End Function


    ''' <summary>
    ''' Sets the two ByRef flags by comparing the date of birth with the assessment-year start minus
    ''' 61 and minus 81 years; the cutoffs are inclusive.
    ''' </summary>
    Public Sub CheckSeniorCitizen(ByVal strAYBegionDate As String, ByVal strDOB As String, ByRef blnSenior As Boolean, ByRef blnSuperSenior As Boolean)
        On Error GoTo Err_Renamed
        Dim dteDOB, dteAYBegion As Date

        ' A date of birth that is not a date exits before either flag is written, so the caller's
        ' values stay as they were.
        If IsDate(strDOB) = False Then GoTo ExitProc

        ' Both dates are formatted as day/month/year text and parsed again, which drops any
        ' time-of-day part before the comparison.
        dteAYBegion = CDate(CDate(strAYBegionDate).ToString("dd/MM/yyyy"))
        dteDOB = CDate(CDate(strDOB).ToString("dd/MM/yyyy"))

        'CheckSeniorCitizen
        If dteDOB <= dteAYBegion.AddYears(-61) Then
            ' Example: with an assessment year starting on 01/04/2024 the cutoff is 01/04/1963, so
            ' a birth on exactly that day counts as senior.
            blnSenior = True
        Else
            blnSenior = False
        End If

        ' The same start date gives a super-senior cutoff of 01/04/1943; a super senior therefore
        ' always passes the senior test too.
        If dteDOB <= dteAYBegion.AddYears(-81) Then
            blnSuperSenior = True
        Else
            blnSuperSenior = False
        End If

ExitProc:
        Exit Sub
Err_Renamed:
        ' Any parse failure, such as an unreadable assessment-year date, lands here; the message
        ' is shown and the flags keep whatever was set before the failure.
        MsgBox("Error : TaxPro TDS -" & Err.Description)
        Resume ExitProc
    End Sub
    ''' <summary>
    ''' Creates TDS_ChallanBankMaster when it is missing and does nothing when it already exists.
    ''' </summary>
    Public Sub CheckChallanBankMasterTable()
        On Error GoTo Err_Renamed
        Dim strTDL As String
        Dim strSQL As String
        strTDL = "TDS_ChallanBankMaster"
        ' On SQL Server the connection is checked first, because the existence query and CREATE
        ' run directly on cnTPTDS.
        If Not blnIsMySql Then

            DataGateway.CheckDatabaseConnection()

            ' sys.Tables gives one row per user table, so any row with this name means the table
            ' exists and the sub returns at once.
            strSQL = "Select * from sys.Tables where name ='" & strTDL & "'"
            Dim sdrTDS As SqlDataReader
            Dim sqlComm As New SqlCommand(strSQL, cnTPTDS)
            sdrTDS = sqlComm.ExecuteReader()
            If sdrTDS.HasRows Then
                sdrTDS.Close()
                sqlComm = Nothing
                Exit Sub
            End If
            sdrTDS.Close()
            sqlComm = Nothing
            ' The identity column ID is the clustered primary key; the text columns have no length
            ' limit on SQL Server but fixed lengths on MySQL.
            strSQL = "CREATE TABLE [dbo].[" & strTDL & "]" _
     & "([ID] [bigint] IDENTITY(1,1) NOT NULL," _
    & "[BankBranchName] [nvarchar](max) NULL," _
    & "[BSRCODE] [nvarchar](10) NULL," _
    & "[MICRCode] [nvarchar](10) NULL," _
    & "[IFSCCode] [nvarchar](15) NULL," _
    & "CONSTRAINT [PK_TDS_ChallanBankMaster] PRIMARY KEY CLUSTERED " _
    & "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            sqlComm = New SqlCommand(strSQL, cnTPTDS)
            sqlComm.ExecuteNonQuery()
            sqlComm = Nothing


        Else


            ' On MySQL IF NOT EXISTS makes the statement a no-op when the table is already there,
            ' so no separate existence query is needed.
            strSQL = "CREATE TABLE If Not EXISTS " & strTDL & "( " _
            & "ID bigint Not NULL AUTO_INCREMENT, " _
            & "BankBranchName nvarchar(500) NULL, " _
            & "BSRCODE nvarchar(500) NULL," _
            & "MICRCode nvarchar(50) NULL," _
            & "IFSCCode nvarchar(50) NULL," _
            & "PRIMARY KEY (`ID`));"

            RunSqlResumeNext(strSQL)
        End If
ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at TaxPro TDS: CheckChallanBankMasterTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub

    ''' <summary>
    ''' Ensures TDS_ShortDeductionRegister exists, using the same check-then-create pattern as the
    ''' challan bank table; GetReasonCertificate calls it before each lookup.
    ''' </summary>
    Public Sub CheckShortDeductionTable()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim strTDL As String
        strTDL = "TDS_ShortDeductionRegister"
        If Not blnIsMySql Then
            DataGateway.CheckDatabaseConnection()
            ' The table name is a fixed literal, so it is concatenated into the query without
            ' escaping.
            strSQL = "Select * from sys.Tables where name ='" & strTDL & "'"
            Dim sdrTDS As SqlDataReader
            Dim sqlComm As New SqlCommand(strSQL, cnTPTDS)
            sdrTDS = sqlComm.ExecuteReader()
            If sdrTDS.HasRows Then
                sdrTDS.Close()
                sqlComm = Nothing
                Exit Sub
            End If
            sdrTDS.Close()
            sqlComm = Nothing
            ' Validity and declaration dates are stored as text, so GetReasonCertificate has to
            ' test them with IsDate before comparing.
            strSQL = "CREATE TABLE [dbo].[" & strTDL & "]" _
    & "([ID] [bigint] IDENTITY(1,1) NOT NULL," _
    & "[AssesseeNo] [bigint] NULL," _
    & "[FY] [nvarchar](10) NULL," _
    & "[FormType] [nvarchar](20) NULL," _
    & "[DeclarationCertificate] [nvarchar](50) NULL," _
    & "[LowerOrNoDeduction] [nvarchar](20) NULL," _
    & "[DateOfDeclaration] [nvarchar](20) NULL," _
    & "[ReferenceNo] [nvarchar](50) NULL," _
    & "[CertNo] [nvarchar](50) NULL," _
    & "[DeducteeName] [nvarchar](150) NULL," _
    & "[PAN] [nvarchar](20) NULL," _
    & "[Section] [nvarchar](max) NULL," _
    & "[ForAmount] [float] NULL," _
    & "[LowerRate] [float] NULL," _
    & "[ValidFrom] [nvarchar](20) NULL," _
    & "[ValidTo] [nvarchar](20) NULL," _
    & "[Reason] [nvarchar](max) NULL," _
    & "[Remark] [nvarchar](max) NULL," _
    & "CONSTRAINT [PK_TDS_ShortDeductionRegister] PRIMARY KEY CLUSTERED " _
    & "( [ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"

            sqlComm = New SqlCommand(strSQL, cnTPTDS)
            sqlComm.ExecuteNonQuery()
            sqlComm = Nothing

        Else

            ' The MySQL layout uses Double where SQL Server uses float and caps the max-length
            ' columns at 500 characters.
            strSQL = "CREATE TABLE If Not EXISTS " & strTDL & "(" _
           & "ID bigint Not NULL AUTO_INCREMENT," _
            & "AssesseeNo bigint NULL," _
            & "FY nvarchar(10) NULL," _
            & "FormType nvarchar(20) NULL," _
            & "DeclarationCertificate nvarchar(50) NULL," _
            & "LowerOrNoDeduction nvarchar(20) NULL," _
            & "DateOfDeclaration nvarchar(20) NULL," _
            & "ReferenceNo nvarchar(50) NULL," _
            & "CertNo nvarchar(50) NULL," _
            & "DeducteeName nvarchar(150) NULL," _
            & "PAN nvarchar(20) NULL," _
            & "Section nvarchar(500) NULL," _
            & "ForAmount Double NULL," _
            & "LowerRate Double NULL," _
            & "ValidFrom nvarchar(20) NULL," _
            & "ValidTo nvarchar(20) NULL," _
            & "Reason nvarchar(500) NULL," _
            & "Remark nvarchar(500) NULL " _
            & ", PRIMARY KEY (`ID`));"
            RunSqlResumeNext(strSQL)
        End If
ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at TaxProTDS : CheckShortDeductionTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub

    ''' <summary>
    ''' Looks up the first register row for this assessee, financial year, form, PAN and section,
    ''' and returns through the ByRef parameters the first character of its Reason and its trimmed
    ''' CertNo.
    ''' </summary>
    Public Sub GetReasonCertificate(ByVal lnANO As Long, ByVal strDeductionDate As String, ByVal strForm As String, ByVal strFormFY As String, ByVal strPAN As String, ByVal strSec As String, ByRef strReason As String, ByRef strCertNo As String)

        Dim strSQL As String

        On Error GoTo Err_Renamed
        DataGateway.CheckDatabaseConnection()
        ' The table is ensured first so the SELECT cannot fail just because the register has never
        ' been created.
        CheckShortDeductionTable()
        Dim strTDL As String
        strTDL = "TDS_ShortDeductionRegister"
        ' For form 27EQ the section is matched on its first character; for every other form it is
        ' matched on its last three characters.
        If strForm = "27EQ" Then
            strSQL = "Select * From " & strTDL & " Where  AssesseeNo =" & lnANO & " And FY ='" & QuoteSqlText(strFormFY) & "' And FormType ='" & QuoteSqlText(strForm) & "' And PAN ='" & QuoteSqlText(strPAN) & "' And Left(Section,1)= '" & QuoteSqlText(strSec) & "'"
        Else
            strSQL = "Select * From " & strTDL & " Where  AssesseeNo =" & lnANO & " And FY ='" & QuoteSqlText(strFormFY) & "' And PAN ='" & QuoteSqlText(strPAN) & "' And FormType ='" & QuoteSqlText(strForm) & "'  And Right(Section,3)= '" & QuoteSqlText(strSec) & "'"
        End If

        ' Both outputs are cleared before the lookup, so no match, a failed date parse or an error
        ' leaves them empty.
        strReason = ""
        strCertNo = ""

        Dim dtDecl As DataTable
        dtDecl = GetTable(strSQL)
        ' Only Rows(0) is used, so when several rows match, the order the database returns them in
        ' decides the result.
        If dtDecl.Rows.Count > 0 Then

            Dim strValidFrom, strValidTo As String
            strValidFrom = dtDecl.Rows(0)("ValidFrom").ToString()
            strValidTo = dtDecl.Rows(0)("ValidTo").ToString()

            ' A row with either validity date blank applies on any deduction date.
            If strValidFrom = "" Or strValidTo = "" Then
                strReason = Left(dtDecl.Rows(0)("Reason").ToString(), 1)
                strCertNo = dtDecl.Rows(0)("CertNo").ToString().Trim
            Else
                ' If any of the three dates fails to parse, the outputs stay empty and the row is
                ' ignored.
                If IsDate(strValidFrom) And IsDate(strValidTo) And IsDate(strDeductionDate) Then
                    ' The validity range is inclusive at both ends, so a deduction on the ValidTo
                    ' day still gets the reason and certificate.
                    If CDate(strDeductionDate) >= CDate(strValidFrom) And CDate(strDeductionDate) <= CDate(strValidTo) Then
                        strReason = Left(dtDecl.Rows(0)("Reason").ToString(), 1)
                        strCertNo = dtDecl.Rows(0)("CertNo").ToString().Trim
                    Else
                        strReason = ""
                        strCertNo = ""
                    End If
                End If
            End If
        End If


ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at TaxPro TDS: CheckChallanBankMasterTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub
    ''' <summary>
    ''' Reads PANList.txt from the per-machine Temp folder and sorts each line by its first 10
    ''' characters into valid and invalid output files; it returns True only when the whole file is
    ''' processed.
    ''' </summary>
    Public Function ProcessPANNew(Optional blnForm As Boolean = False) As Boolean
        On Error GoTo Err_Renamed
        ' strMarkInvalidPANList is shared state that collects the invalid PANs as a quoted,
        ' comma-separated list, for example 'AAAAA1111A','BBBBB2222B'.
        strMarkInvalidPANList = ""
        ProcessPANNew = False
        ' File numbers 5, 6 and 7 are open at the same time: 5 receives whole valid lines, 7 whole
        ' invalid lines, and 6 gets a single summary line at the end.
        FileOpen(5, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\ValidPAN.txt", OpenMode.Output)
        FileOpen(6, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\InValidPAN.txt", OpenMode.Output)
        FileOpen(7, Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\InValidPANNAME.txt", OpenMode.Output)

        Dim objFile As IO.StreamReader
        Dim strPAN As String
        Dim strAllCode As String
        Dim strInValidPAN As String
        Dim strPANString As String
        Dim blnStatus As Boolean


        ' Each line starts with the PAN; any text after the first 10 characters is kept only in
        ' the echoed output lines.
        objFile = New IO.StreamReader(Application.StartupPath & "\Temp\" & SystemInformation.ComputerName & "-1" & "\PANList.txt")
        strInValidPAN = ""
        strAllCode = ""

        Do While objFile.EndOfStream = False

            ' DoEvents keeps the window responsive while a long list is read.
            Application.DoEvents()

            strPANString = objFile.ReadLine
            ' Lines shorter than 10 characters are used whole as the PAN.
            If strPANString.Length < 10 Then
                strPAN = strPANString
            Else
                strPAN = strPANString.Substring(0, 10)
            End If
            blnStatus = False

            ' strAllCode and strInValidPAN are caret-joined lists used as caches, so each distinct
            ' PAN is checked by CheckPANExist at most once.
            If strAllCode.Contains(strPAN) Then
                blnStatus = True
            Else
                If strInValidPAN.Contains(strPAN) Then
                    blnStatus = False
                Else
                    ' When blnForm is True, no lookup is made and every PAN is treated as invalid;
                    ' strAllCode then stays empty and file 5 gets nothing.
                    If blnForm = True Then
                        blnStatus = False
                    Else
                        blnStatus = CheckPANExist(strPAN)
                    End If
                End If
            End If

            ' A repeated PAN writes no second line to either file, so each PAN appears once in its
            ' output.
            If blnStatus = True Then
                If strAllCode.Contains(strPAN) = False Then
                    PrintLine(5, strPANString)
                    strAllCode = strAllCode & "^" & strPAN
                End If
            Else
                If strInValidPAN.Contains(strPAN) = False Then
                    PrintLine(7, strPANString)
                    If strInValidPAN = "" Then
                        strInValidPAN = strPAN
                    Else
                        strInValidPAN = strInValidPAN & "^" & strPAN
                    End If
                    ' The first invalid PAN is added without a leading comma; later ones are
                    ' appended with ",'" so the list stays well formed.
                    If strMarkInvalidPANList = "" Then
                        strMarkInvalidPANList = "'" & strPAN & "'"
                    Else
                        strMarkInvalidPANList = strMarkInvalidPANList & ",'" & strPAN & "'"
                    End If
                End If
            End If

        Loop
        ' The whole caret-joined invalid list is written as one line, for example
        ' AAAAA1111A^BBBBB2222B, or an empty line when there are none.
        PrintLine(6, strInValidPAN)
        FileClose(5)
        FileClose(6)
        FileClose(7)
        ' The return value becomes True only here, after all lines are read and the files are
        ' closed.
        ProcessPANNew = True

ExitProc:
        ' The files are closed a second time on both the normal and the error path; Resume Next
        ' hides errors from handles that are already closed or never opened.
        On Error Resume Next
        objFile.Close()
        FileClose(5)
        FileClose(6)
        FileClose(7)
        Exit Function
Err_Renamed:
        MsgBox("TaxProTDS - ProcessPANNew " & vbCrLf & Err.Description)
        ProcessPANNew = False
        Resume ExitProc

    End Function

    ''' <summary>
    ''' Creates TDS_UserLevel, which maps a level name and module name to a permission string, and
    ''' is called by GetModulePermission before each read.
    ''' </summary>
    Public Sub checkUserLevelTable()
        On Error GoTo Err_Renamed
        Dim strTDL As String
        Dim strSQL As String

        strTDL = "TDS_UserLevel"
        DataGateway.CheckDatabaseConnection()

        ' The connection is checked before this branch, so both database paths run on a verified
        ' connection.
        If Not blnIsMySql Then


            strSQL = "Select * from sys.Tables where name ='" & strTDL & "'"
            Dim sdrTDS As SqlDataReader
            Dim sqlComm As New SqlCommand(strSQL, cnTPTDS)
            sdrTDS = sqlComm.ExecuteReader()
            If sdrTDS.HasRows Then
                sdrTDS.Close()
                sqlComm = Nothing
                Exit Sub
            End If
            sdrTDS.Close()
            sqlComm = Nothing

            strSQL = "CREATE TABLE [dbo].[TDS_UserLevel]" _
            & "([ID] [bigint] IDENTITY(1,1) NOT NULL," _
            & "	[LevelName] [nvarchar](50) NULL," _
            & "[ModuleName] [nvarchar](max) NULL," _
            & "	[UserPermission] [nvarchar](50) NULL, " _
            & "CONSTRAINT [PK_TDS_UserLevel] PRIMARY KEY CLUSTERED (" _
            & "	[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            sqlComm = New SqlCommand(strSQL, cnTPTDS)
            sqlComm.ExecuteNonQuery()
            sqlComm = Nothing

        Else

            ' On MySQL the check is limited to the configured schema name, because
            ' information_schema lists tables from every database on the server.
            strSQL = "Select * From information_schema.tables Where table_schema = '" & QuoteSqlText(strMySQLDBname) & "' AND table_name ='" & strTDL & "'"
            Dim mySQLReader As MySqlDataReader
            mySQLReader = GetReaderMysql(strSQL)
            If mySQLReader.HasRows Then
                mySQLReader.Close()
                Exit Sub
            End If
            mySQLReader.Close()
            ' IF NOT EXISTS repeats the guard in case the table appears between the check and the
            ' create.
            strSQL = "CREATE TABLE If Not EXISTS TDS_UserLevel( " _
                    & "ID bigint Not NULL AUTO_INCREMENT," _
                    & "LevelName  nvarchar(50) NULL," _
                    & "ModuleName nvarchar (500)," _
                    & "UserPermission nvarchar (50)," _
                    & "PRIMARY KEY (`ID`))"
            RunSqlResumeNext(strSQL)
        End If
ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmUserManagement : checkUserLevelTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub
    ''' <summary>
    ''' Creates TDS_UserGroup, which links user names to group names, and is called by
    ''' GetGroupPermission before each read.
    ''' </summary>
    Public Sub checkUserGroupTable()
        On Error GoTo Err_Renamed
        Dim strTDL As String
        Dim strSQL As String

        strTDL = "TDS_UserGroup"
        If Not blnIsMySql Then


            strSQL = "Select * from sys.Tables where name ='" & strTDL & "'"
            Dim sdrTDS As SqlDataReader
            ' Unlike the other checks, the SQL Server path here goes through GetReader and
            ' RunSqlResumeNext instead of commands on cnTPTDS.
            sdrTDS = GetReader(strSQL)
            If sdrTDS.HasRows Then
                sdrTDS.Close()
                Exit Sub
            End If
            sdrTDS.Close()
            strSQL = "CREATE TABLE [dbo].[TDS_UserGroup](" _
            & "	[ID] [bigint] IDENTITY(1,1) NOT NULL," _
            & "	[UserName] [nvarchar](50) NULL," _
            & "	[GroupName] [nvarchar](max) NULL," _
            & "	CONSTRAINT [PK_TDS_UserGroup] PRIMARY KEY CLUSTERED (" _
            & "	[ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            RunSqlResumeNext(strSQL)

        Else

            ' The existence test uses the same schema-scoped information_schema query as the other
            ' user tables.
            strSQL = "Select * From information_schema.tables Where table_schema = '" & QuoteSqlText(strMySQLDBname) & "' AND table_name ='" & strTDL & "'"
            Dim mySQLReader As MySqlDataReader
            mySQLReader = GetReaderMysql(strSQL)
            If mySQLReader.HasRows Then
                mySQLReader.Close()
                Exit Sub
            End If
            mySQLReader.Close()
            strSQL = "CREATE TABLE If Not EXISTS TDS_UserGroup( " _
                    & "ID bigint Not NULL AUTO_INCREMENT," _
                    & "UserName  nvarchar(50) NULL," _
                    & "GroupName nvarchar (500)," _
                    & "PRIMARY KEY (`ID`))"
            RunSqlResumeNext(strSQL)
        End If

ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmUserManagement : checkUserGroupTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub
    ''' <summary>
    ''' Creates TDS_UserManagement, which holds user names, passwords, level and the
    ''' assessee-deletion setting, when it does not yet exist.
    ''' </summary>
    Public Sub checkUserManagementTable()

        On Error GoTo Err_Renamed

        Dim strTDL As String
        Dim strSQL As String

        strTDL = "TDS_UserManagement"
        ' This routine does not check the connection first, so cnTPTDS must already be open when
        ' the SQL Server branch runs.
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTDL & "'"
            Dim sdrTDS As SqlDataReader
            Dim sqlComm As New SqlCommand(strSQL, cnTPTDS)
            sdrTDS = sqlComm.ExecuteReader()
            If sdrTDS.HasRows Then
                sdrTDS.Close()
                sqlComm = Nothing
                Exit Sub
            End If
            sdrTDS.Close()
            sqlComm = Nothing
            strSQL = "CREATE TABLE [dbo].[TDS_UserManagement]" _
            & "(" _
            & "	[ID] [bigint] IDENTITY(1,1) NOT NULL," _
            & "	[UserName] [nvarchar](50) NULL," _
            & "	[UserPassword] [nvarchar](max) NULL," _
            & "	[UserLevel] [nvarchar](max) NULL," _
            & "	[AssesseeDeletion] [nvarchar](3) NULL," _
            & "	[DeletionPassword] [nvarchar](max) NULL, CONSTRAINT" _
            & " [PK_TDS_UserManagement] PRIMARY KEY CLUSTERED (" _
            & "	[ID] ASC" _
            & ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            sqlComm = New SqlCommand(strSQL, cnTPTDS)
            sqlComm.ExecuteNonQuery()


        Else

            ' On MySQL the columns that have no length limit on SQL Server are given fixed lengths
            ' of 100 or 500.
            strSQL = "Select * From information_schema.tables Where table_schema = '" & QuoteSqlText(strMySQLDBname) & "' AND table_name ='" & strTDL & "'"
            Dim mySQLReader As MySqlDataReader
            mySQLReader = GetReaderMysql(strSQL)
            If mySQLReader.HasRows Then
                mySQLReader.Close()
                Exit Sub
            End If
            mySQLReader.Close()
            strSQL = "CREATE TABLE If Not EXISTS TDS_UserManagement( " _
                    & "ID bigint Not NULL AUTO_INCREMENT," _
                    & "UserName  nvarchar(50) NULL," _
                    & "UserPassword nvarchar (500)," _
                    & "UserLevel nvarchar (100)," _
                    & "AssesseeDeletion nvarchar (100)," _
                    & "DeletionPassword nvarchar (100)," _
                    & "PRIMARY KEY (`ID`))"
            RunSqlResumeNext(strSQL)

        End If
ExitSub:
        Exit Sub
Err_Renamed:
        MsgBox("Error at frmUserManagement : checkUserManagementTable " & vbCrLf & Err.Description, vbInformation)
        Resume ExitSub
    End Sub

    ''' <summary>
    ''' Returns the UserPermission text for the signed-in access level (strAccessLevel) and the
    ''' given module, or an empty string when there is no matching row or the value is NULL.
    ''' </summary>
    Public Function GetModulePermission(ByVal strModuleName As String) As String
        On Error GoTo Err_Renamed
        ' If the access level or module name is empty, the method returns "" without touching the
        ' database.
        If strAccessLevel = "" Or strModuleName = "" Then Return ""
        checkUserLevelTable()
        Dim strSql As String
        Dim sdrOW As SqlDataReader
        Dim mySQLReader As MySqlDataReader
        Dim i As Integer = 0
        ' Both values are escaped with QuoteSqlText, and the same query text works on both
        ' engines.
        strSql = "Select UserPermission from TDS_UserLevel Where LevelName = '" & QuoteSqlText(strAccessLevel) & "' " _
        & " And ModuleName ='" & QuoteSqlText(strModuleName) & "' "
        If blnIsMySql = False Then
            sdrOW = GetReader(strSql)
            If sdrOW.Read = True Then
                ' Only the first matching row is read; IIf turns a DBNull value into an empty
                ' string.
                GetModulePermission = IIf(IsDBNull(sdrOW("UserPermission")) = True, "", sdrOW("UserPermission"))
            Else
                GetModulePermission = ""
            End If
            sdrOW.Close()
        Else
            mySQLReader = GetReaderMysql(strSql)
            If mySQLReader.Read = True Then
                GetModulePermission = IIf(IsDBNull(mySQLReader("UserPermission")) = True, "", mySQLReader("UserPermission"))
            Else
                GetModulePermission = ""
            End If
            mySQLReader.Close()
        End If
ExitProc:
        Exit Function
Err_Renamed:
        MsgBox("Module - TaxPro TDS - GetModulePermission :-" & Err.Description)
        Resume ExitProc
    End Function
    ''' <summary>
    ''' Builds a comma-separated list of quoted group names for the user in strAppLoginUserName, for
    ''' example 'Admin', 'Audit', ready to use inside an SQL IN clause.
    ''' </summary>
    Public Function GetGroupPermission() As String
        On Error GoTo Err_Renamed
        ' With no logged-in user the method returns "" and skips the table check.
        If strAppLoginUserName = "" Then Return ""
        checkUserGroupTable()
        Dim dsDS As New DataSet
        Dim dtDT As DataTable
        Dim drDR As DataRow
        Dim strSql As String
        Dim i As Integer = 0
        If blnIsMySql = False Then
            strSql = "Select GroupName from [TDS_UserGroup] Where UserName = '" & QuoteSqlText(strAppLoginUserName) & "' "
        Else
            strSql = "Select GroupName from TDS_UserGroup Where UserName = '" & QuoteSqlText(strAppLoginUserName) & "' "
        End If
        dtDT = GetTable(strSql)
        ' A user with no group rows gets an empty string.
        If dtDT.Rows.Count = 0 Then
            GetGroupPermission = ""
        Else
            For i = 0 To dtDT.Rows.Count - 1
                drDR = dtDT.Rows(i)
                ' The return variable starts as Nothing, and in Visual Basic Nothing = "" is True,
                ' so the first group is added without a leading separator.
                If GetGroupPermission = "" Then
                    GetGroupPermission = "'" & drDR("GroupName").ToString & "'"
                Else
                    GetGroupPermission = GetGroupPermission & ", '" & drDR("GroupName").ToString & "'"
                End If
            Next
        End If
        dtDT.Dispose()
ExitProc:
        Exit Function
Err_Renamed:
        MsgBox("Module - TaxPro TDS - GetGroupPermission :-" & Err.Description)
        Resume ExitProc
    End Function
    ''' <summary>
    ''' For "Open" or "Close", reads the mail manager's AutoRunText setting and, when it matches the
    ''' event, starts the mail manager executable from the startup folder hidden in the background.
    ''' </summary>
    Public Sub AutoRunMailManager(ByVal strOpenClose As String)
        ' Resume Next means any failure, such as a missing table or executable, is skipped
        ' silently and never reaches the user.
        On Error Resume Next
        ' Any other value of strOpenClose makes the call do nothing.
        If strOpenClose = "Open" Or strOpenClose = "Close" Then
            If CheckTableExist("TDS_TDSMailManager") = True Then
                Dim strSQL As String
                Dim sdrOW As System.Data.IDataReader
                Dim sqlComm As New SqlCommand
                strSQL = "Select AutoRunText From [TDS_TDSMailManager]"

                If blnIsMySql Then
                    sdrOW = GetReaderMysql("Select AutoRunText From TDS_TDSMailManager")
                Else
                    sqlComm = New SqlCommand(strSQL, cnTPTDS)
                    sdrOW = sqlComm.ExecuteReader()
                End If
                If sdrOW.Read = True Then
                    ' When a process with that executable's name is already running on this
                    ' computer, no second copy is started.
                    If Process.GetProcessesByName("ValviMex2016", My.Computer.Name).Length > 0 Then
                        sdrOW.Close()
                        sqlComm = Nothing
                        Exit Sub
                    End If
                    ' Only the first settings row is read, and the exact text must match the
                    ' event, so "When s/w is open" launches only on Open and "When s/w is closed"
                    ' only on Close.
                    If sdrOW("AutoRunText").ToString = "When s/w is open" And strOpenClose = "Open" Then
                        ' The arguments are a fixed first argument, then 1, then "1" or "0"
                        ' (Chr(49) or Chr(48)) for blnClient, and on a client also the computer
                        ' name; Chr(34) quotes the path and Chr(32) is a space.
                        Shell(Chr(34) & Application.StartupPath & "\ValviMex2016.exe" & Chr(34) & " " & _
                              "MAIL_MANAGER_KEY_PLACEHOLDER" & Chr(32) & 1 & Chr(32) & IIf(blnClient = True, Chr(49), Chr(48)) & Chr(32) & IIf(blnClient = True, My.Computer.Name, ""), AppWinStyle.Hide)
                    ElseIf sdrOW("AutoRunText").ToString = "When s/w is closed" And strOpenClose = "Close" Then
                        Shell(Chr(34) & Application.StartupPath & "\ValviMex2016.exe" & Chr(34) & " " & _
                             "MAIL_MANAGER_KEY_PLACEHOLDER" & Chr(32) & 1 & Chr(32) & IIf(blnClient = True, Chr(49), Chr(48)) & Chr(32) & IIf(blnClient = True, My.Computer.Name, ""), AppWinStyle.Hide)
                    End If
                End If
                sdrOW.Close()
                sqlComm = Nothing
            End If
        End If
    End Sub

End Module
