' Keeps the Form 15G tables in step with the form for either SQL Server or MySQL, chosen by
' blnIsMySql, and saves the header record and its shares and securities grids. Six check routines
' each create one table only if it is missing, and every save routine calls its check first.
' SaveForm15G writes the main TDS_Form15G row and, for a new row, calls GetMaxId to put its ID in
' lblID. SaveForm15GShares and SaveForm15GSecurities then copy lblID into ParentID, so SaveForm15G
' must run before them when the record is new. Every routine traps its own errors, shows a message
' box naming itself and returns normally, so its caller carries on.
Partial Class FrmForm15GOld
    Inherits System.Windows.Forms.Form
    ''' <summary>
    ''' Creates TDS_Form15G, the single header row per declaration, with one column for each field
    ''' SaveForm15G writes. Both branches define the same columns in the same order, so a change to
    ''' one must be made in the other and in SaveForm15G.
    ''' </summary>
    Private Sub checkForm15GTable()
        On Error GoTo Err_Renamed

        ' The connection is checked first because the lookup and the CREATE both run through
        ' shared helpers that use it.
        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15G"
        ' SQL Server has no CREATE TABLE IF NOT EXISTS form here, so that branch looks the table
        ' up first; the MySQL branch relies on IF NOT EXISTS instead.
        If Not blnIsMySql Then
            ' sys.Tables holds one row per user table in the current database, so any row back
            ' means the table is already there.
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            ' The table exists, so nothing is created; the reader is closed before leaving so it
            ' does not stay open on the connection.
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            ' ID is an identity starting at 1 and stepping by 1 and is the clustered primary key,
            ' so a stored row never has ID 0. That is why SaveForm15G can query "ID = 0" for a
            ' blank lblID and get no rows. Free-text columns use nvarchar(max); amounts use float,
            ' which is double precision.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[FY] [nvarchar](20) NULL," &
            "[NameOfAssessee] [nvarchar](max) NULL," &
            "[PAN] [nvarchar](20) NULL," &
            "[Flat] [nvarchar](100) NULL," &
            "[Premises] [nvarchar](max) NULL," &
            "[Area] [nvarchar](max) NULL," &
            "[Road] [nvarchar](max) NULL," &
            "[PIN] [nvarchar](20) NULL," &
            "[Town] [nvarchar](max) NULL," &
            "[Email] [nvarchar](max) NULL," &
            "[state] [nvarchar](max) NULL," &
            "[NameOfBusiness] [nvarchar](max) NULL," &
            "[STD] [nvarchar](50) NULL," &
            "[Telephone] [nvarchar](20) NULL," &
            "[Mobile] [nvarchar](50) NULL," &
            "[PWard] [nvarchar](max) NULL," &
            "[Ward] [nvarchar](max) NULL," &
            "[LAssessementYear] [nvarchar](20) NULL," &
            "[Status] [nvarchar](max) NULL," &
            "[RStatus] [nvarchar](max) NULL," &
            "[AOCode] [nvarchar](50) NULL," &
            "[AOType] [nvarchar](50) NULL," &
            "[RangeCode] [nvarchar](50) NULL," &
            "[AONo] [nvarchar](50) NULL," &
            "[PAOCode] [nvarchar](50) NULL," &
            "[PAOType] [nvarchar](50) NULL," &
            "[PRangeCode] [nvarchar](50) NULL," &
            "[PAONo] [nvarchar](50) NULL," &
            "[Jurisdictional] [nvarchar](max) NULL," &
            "[ETotalncome] [float] NULL," &
            "[PreviousYear] [nvarchar](20) NULL," &
            "[Place1] [nvarchar](max) NULL," &
            "[Date1] [text] NULL," &
            "[NameOfPerson] [nvarchar](max) NULL," &
            "[PAN2] [nvarchar](50) NULL," &
            "[TAN2] [nvarchar](50) NULL," &
            "[Address2] [nvarchar](max) NULL," &
            "[Email2] [nvarchar](max) NULL," &
            "[STD2] [nvarchar](20) NULL," &
            "[Telephone2] [nvarchar](20) NULL," &
            "[Mobile2] [nvarchar](20) NULL," &
            "[Status2] [nvarchar](max) NULL," &
            "[DateofDeclaration2] [nvarchar](20) NULL," &
            "[Period2] [nvarchar](50) NULL," &
            "[AmountOfIncome] [float] NULL," &
            "[DeclarationDate] [nvarchar](20) NULL," &
            "[DateofIncome2] [nvarchar](20) NULL," &
            "[DateOfDistribution2] [nvarchar](20) NULL," &
            "[AccNo2] [nvarchar](max) NULL," &
            "[Commissioner2] [nvarchar](max) NULL," &
            "[Place2] [nvarchar](max) NULL," &
            "[Date2] [text] NULL," &
            "[chkSch1] [bit] NULL," &
            "[chkSch2] [bit] NULL," &
            "[chkSch3] [bit] NULL," &
            "[chkSch4] [bit] NULL," &
            "[chkSch5] [bit] NULL," &
            "[EstimatedIncomeFromSource] [float] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            ' Runs only when the lookup found nothing, so the CREATE never meets an existing table
            ' on this path.
            Call RunSql(strSQL)
        Else
            ' MySQL needs a length on nvarchar, so the nvarchar(max) columns become nvarchar(300)
            ' here, and text longer than that can fail to store in MySQL while SQL Server accepts
            ' it. Double matches SQL Server float. IF NOT EXISTS makes repeat calls harmless.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "FY nvarchar(20) NULL," &
            "NameOfAssessee nvarchar(300) NULL," &
            "PAN nvarchar(20) NULL," &
            "Flat nvarchar(100) NULL," &
            "Premises nvarchar(300) NULL," &
            "Area nvarchar(300) NULL," &
            "Road nvarchar(300) NULL," &
            "PIN nvarchar(20) NULL," &
            "Town nvarchar(300) NULL," &
            "Email nvarchar(300) NULL," &
            "state nvarchar(300) NULL," &
            "NameOfBusiness nvarchar(300) NULL," &
            "STD nvarchar(50) NULL," &
            "Telephone nvarchar(20) NULL," &
            "Mobile nvarchar(50) NULL," &
            "PWard nvarchar(300) NULL," &
            "Ward nvarchar(300) NULL," &
            "LAssessementYear nvarchar(20) NULL," &
            "Status nvarchar(300) NULL," &
            "RStatus nvarchar(300) NULL," &
            "AOCode nvarchar(50) NULL," &
            "AOType nvarchar(50) NULL," &
            "RangeCode nvarchar(50) NULL," &
            "AONo nvarchar(50) NULL," &
            "PAOCode nvarchar(50) NULL," &
            "PAOType nvarchar(50) NULL," &
            "PRangeCode nvarchar(50) NULL," &
            "PAONo nvarchar(50) NULL," &
            "Jurisdictional nvarchar(300) NULL," &
            "ETotalncome Double NULL," &
            "PreviousYear nvarchar(20) NULL," &
            "Place1 nvarchar(300) NULL," &
            "Date1 text NULL," &
            "NameOfPerson nvarchar(300) NULL," &
            "PAN2 nvarchar(50) NULL," &
            "TAN2 nvarchar(50) NULL," &
            "Address2 nvarchar(300) NULL," &
            "Email2 nvarchar(300) NULL," &
            "STD2 nvarchar(20) NULL," &
            "Telephone2 nvarchar(20) NULL," &
            "Mobile2 nvarchar(20) NULL," &
            "Status2 nvarchar(300) NULL," &
            "DateofDeclaration2 nvarchar(20) NULL," &
            "Period2 nvarchar(50) NULL," &
            "AmountOfIncome Double NULL," &
            "DeclarationDate nvarchar(20) NULL," &
            "DateofIncome2 nvarchar(20) NULL," &
            "DateOfDistribution2 nvarchar(20) NULL," &
            "AccNo2 nvarchar(300) NULL," &
            "Commissioner2 nvarchar(300) NULL," &
            "Place2 nvarchar(300) NULL," &
            "Date2 text NULL," &
            "chkSch1 bit NULL," &
            "chkSch2 bit NULL," &
            "chkSch3 bit NULL," &
            "chkSch4 bit NULL," &
            "chkSch5 bit NULL," &
            "EstimatedIncomeFromSource Double NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
' Normal exit point; the error handler below resumes here so each routine leaves the same way.
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        ' The error is shown and then cleared by Resume, so a caller such as SaveForm15G goes on
        ' to its own query even if the table could not be created.
        MsgBox("Error at frmForm15G : checkForm15GTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15GSecurities, one row per line of the securities grid, linked to its header
    ''' through ParentID and also tagged with AssesseeNo and PAN.
    ''' </summary>
    Private Sub checkForm15GSecuritiesTable()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15GSecurities"
        ' Same exists-check then create pattern as checkForm15GTable.
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            ' SrNo holds the grid position from 1 upward, ParentID the ID of the TDS_Form15G row;
            ' the date columns are plain strings, not date types.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[SrNo] [bigint] NULL," &
            "[SecuritiesDesc] [nvarchar](max) NULL," &
            "[SecuritiesNo] [nvarchar](max) NULL," &
            "[SecuritiesDate] [nvarchar](20) NULL," &
            "[SecuritiesAmt] [float] NULL," &
            "[DeclarantDate] [nvarchar](20) NULL," &
            "[ParentID] [bigint] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            Call RunSql(strSQL)
        Else
            ' nvarchar(max) columns become nvarchar(500) here to give MySQL the length it needs.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "PAN nvarchar(50) NULL," &
            "SrNo bigint NULL," &
            "SecuritiesDesc nvarchar(500) NULL," &
            "SecuritiesNo nvarchar(500) NULL," &
            "SecuritiesDate nvarchar(20) NULL," &
            "SecuritiesAmt Double NULL," &
            "DeclarantDate nvarchar(20) NULL," &
            "ParentID bigint NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : checkForm15GSecuritiesTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15GSums with the same ID, AssesseeNo, PAN, SrNo and ParentID layout as the
    ''' other child tables, plus amount, date, period and rate columns.
    ''' </summary>
    Private Sub checkForm15GSumsTable()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15GSums"
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            ' RateOfInterest is stored as text, not as a number, in both branches.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[SrNo] [bigint] NULL," &
            "[SumsNameAddr] [nvarchar](max) NULL," &
            "[SumsAmt] [float] NULL," &
            "[SumsDate] [nvarchar](20) NULL," &
            "[SumsPeriod] [nvarchar](max) NULL," &
            "[RateOfInterest] [nvarchar](max) NULL," &
            "[ParentID] [bigint] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            Call RunSql(strSQL)
        Else
            ' MySQL layout of the same columns, with nvarchar(500) in place of nvarchar(max).
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "PAN nvarchar(50) NULL," &
            "SrNo bigint NULL," &
            "SumsNameAddr nvarchar(500) NULL," &
            "SumsAmt Double NULL," &
            "SumsDate nvarchar(20) NULL," &
            "SumsPeriod nvarchar(500) NULL," &
            "RateOfInterest nvarchar(500) NULL," &
            "ParentID bigint NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : checkForm15GSumsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15GShares, filled from the sprShares grid by SaveForm15GShares: grid columns
    ''' 0 to 4 map to NoOfShares, ClassOfShare, FaceValue, DistinctiveNoShares and DateAcquired.
    ''' </summary>
    Private Sub checkForm15GSharesTable()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15GShares"
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            ' NoOfShares is text, not a number; only FaceValue is numeric.
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[SrNo] [bigint] NULL," &
            "[NoOfShares] [nvarchar](max) NULL," &
            "[ClassOfShare] [nvarchar](max) NULL," &
            "[FaceValue] [float] NULL," &
            "[DistinctiveNoShares] [nvarchar](max) NULL," &
            "[DateAcquired] [nvarchar](20) NULL," &
            "[ParentID] [bigint] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            Call RunSql(strSQL)
        Else
            ' MySQL layout of the same columns, with nvarchar(500) in place of nvarchar(max).
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "PAN nvarchar(50) NULL," &
            "SrNo bigint NULL," &
            "NoOfShares nvarchar(500) NULL," &
            "ClassOfShare nvarchar(500) NULL," &
            "FaceValue Double NULL," &
            "DistinctiveNoShares nvarchar(500) NULL," &
            "DateAcquired nvarchar(20) NULL," &
            "ParentID bigint NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : checkForm15GSharesTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15GUnits with the shared child-table key columns, plus fund name and
    ''' address, unit details and UnitsIncome.
    ''' </summary>
    Private Sub checkForm15GUnitsTable()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15GUnits"
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[SrNo] [bigint] NULL," &
            "[NameAddrOfMutualFund] [nvarchar](max) NULL," &
            "[UnitsNo] [nvarchar](max) NULL," &
            "[UnitsClass] [nvarchar](max) NULL," &
            "[UnitsDistinctiveNo] [nvarchar](max) NULL," &
            "[UnitsIncome] [float] NULL," &
            "[ParentID] [bigint] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            Call RunSql(strSQL)
        Else
            ' MySQL layout of the same columns, with nvarchar(500) in place of nvarchar(max).
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "PAN nvarchar(50) NULL," &
            "SrNo bigint NULL," &
            "NameAddrOfMutualFund nvarchar(500) NULL," &
            "UnitsNo nvarchar(500) NULL," &
            "UnitsClass nvarchar(500) NULL," &
            "UnitsDistinctiveNo nvarchar(500) NULL," &
            "UnitsIncome Double NULL," &
            "ParentID bigint NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : checkForm15GUnitsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Creates TDS_Form15GAccounts with the shared child-table key columns, plus Particulars,
    ''' AccountDate and AccountAmt.
    ''' </summary>
    Private Sub checkForm15GAccountsTable()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        Dim strSQL As String
        Dim strTableName As String
        strTableName = "TDS_Form15GAccounts"
        If Not blnIsMySql Then
            strSQL = "Select * from sys.Tables where name ='" & strTableName & "'"
            Dim myreader As SqlClient.SqlDataReader
            myreader = GetReader(strSQL)
            If myreader.HasRows Then
                myreader.Close()
                Exit Sub
            End If
            myreader.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
            "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
            "[AssesseeNo] [bigint] NULL," &
            "[PAN] [nvarchar](50) NULL," &
            "[SrNo] [bigint] NULL," &
            "[Particulars] [nvarchar](max) NULL," &
            "[AccountDate] [nvarchar](20) NULL," &
            "[AccountAmt] [float] NULL," &
            "[ParentID] [bigint] NULL," &
            "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED ( [ID] Asc )" &
            "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
            ") ON [PRIMARY]"

            Call RunSql(strSQL)
        Else
            ' MySQL layout of the same columns, with nvarchar(500) in place of nvarchar(max).
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTableName &
            "(ID bigint NOT NULL AUTO_INCREMENT," &
            "AssesseeNo bigint NULL," &
            "PAN nvarchar(50) NULL," &
            "SrNo bigint NULL," &
            "Particulars nvarchar(500) NULL," &
            "AccountDate nvarchar(20) NULL," &
            "AccountAmt Double NULL," &
            "ParentID bigint NULL " &
            ",PRIMARY KEY (`ID`));"
            Call RunSql(strSQL)
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : checkForm15GAccountsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Ensures the table exists, loads the record named by lblID or starts a new one, copies every
    ''' field from the form, writes it, then sets lblID for a new row.
    ''' </summary>
    Private Sub SaveForm15G()
        ' Any failure below, including a missing column name in objRow(...), skips the rest of the
        ' save, so nothing is written and GetMaxId is not called.
        On Error GoTo Err_Renamed
        Dim strSQL As String
        Dim objTable As New DataTable
        Dim objRow As DataRow
        ' Set only when the row is appended to an empty result, and read at the end to decide
        ' whether lblID must be filled in.
        Dim blnNewRecord As Boolean = False
        Call CheckDatabaseConnection()
        ' The table must exist before the select, or GetTable has no columns to build rows from.
        Call checkForm15GTable()
        ' Val turns lblID into a number, so "" and "abc" both give "ID = 0" and "17" gives "ID =
        ' 17"; since identity IDs start at 1, a blank label always finds no row.
        strSQL = "Select * From TDS_Form15G Where ID = " & Val(lblID.Text).ToString & ""
        objTable = GetTable(strSQL)
        ' With no match, a new row is built from the table's schema, which the select still
        ' returns even when it finds no rows.
        If objTable.Rows.Count = 0 Then
            objRow = objTable.NewRow()
        Else
            ' A match together with a blank lblID takes a new row as well; otherwise the fetched
            ' row is edited in place.
            If lblID.Text = "" Then
                objRow = objTable.NewRow()
            Else
                objRow = objTable.Rows(0)
            End If
        End If
        ' Val keeps only the leading number, so a blank assessee label stores 0.
        objRow("AssesseeNo") = Val(lblAssesseeNo.Text)
        objRow("FY") = lblFY.Text
        objRow("NameOfAssessee") = txtNameOfAssessee.Text
        objRow("PAN") = txtPAN.Text
        objRow("Flat") = txtFlat.Text
        objRow("Premises") = txtPremises.Text
        objRow("Area") = txtArea.Text
        objRow("Road") = txtRoad.Text
        objRow("PIN") = txtPIN.Text
        objRow("Town") = txtCity.Text
        objRow("Email") = txtEmail.Text
        objRow("state") = cmbState.Text
        objRow("NameOfBusiness") = txtNameOfBusiness.Text
        objRow("Telephone") = txtTelephone.Text
        objRow("STD") = txtSTD.Text
        objRow("Mobile") = txtMobile.Text
        objRow("PWard") = txtPresentWard.Text
        objRow("Ward") = txtWard.Text
        objRow("LAssessementYear") = txtLastAssessement.Text
        objRow("Status") = cmbStatus.Text
        objRow("RStatus") = txtresi.Text
        objRow("AOCode") = txtAOCode.Text
        objRow("AOType") = txtAOType.Text
        objRow("RangeCode") = txtRangeCode.Text
        objRow("AONo") = txtAONo.Text
        objRow("PAOCode") = txtPAOCode.Text
        objRow("PAOType") = txtPAOType.Text
        objRow("PRangeCode") = txtPRangeCode.Text
        objRow("PAONo") = txtPAONo.Text
        objRow("Jurisdictional") = txtJurisdictional.Text
        ' Val reads digits up to the first character it cannot parse, so "12,500" stores 12 and ""
        ' stores 0.
        objRow("ETotalncome") = Val(txtETotalIncome.Text)
        objRow("PreviousYear") = txtPreviousyear.Text
        objRow("Place1") = txtplace.Text
        ' Date1 and Date2 are text columns and take the box contents unchanged, with no date
        ' parsing.
        objRow("Date1") = txtDate.Text
        objRow("NameOfPerson") = txtNameOfPerson.Text
        objRow("PAN2") = txtPanOfPerson.Text
        objRow("TAN2") = txtTANOfPerson.Text
        objRow("Address2") = txtAddress.Text
        objRow("Email2") = txtEmail2.Text
        objRow("Telephone2") = txtTelephone2.Text
        objRow("STD2") = txtSTD2.Text
        objRow("Mobile2") = txtmobile2.Text
        objRow("Status2") = cmbStatus2.Text
        ' The same text box also feeds DeclarationDate below, so both columns always hold the same
        ' value.
        objRow("DateofDeclaration2") = txtDateofdeclaration.Text
        objRow("Period2") = txtperiod.Text
        objRow("AmountOfIncome") = Val(txtAmountOfIncome.Text)
        objRow("DeclarationDate") = txtDateofdeclaration.Text
        objRow("DateofIncome2") = txtDateofIncomecredited.Text
        objRow("DateOfDistribution2") = txtdateofdeclaration2.Text
        objRow("AccNo2") = txtaccountnumber.Text
        objRow("Commissioner2") = txtcom2.Text
        objRow("Place2") = txtplace2.Text
        objRow("Date2") = txtDate2.Text
        ' Same Val rule as the other amount fields: the number stops at the first character that
        ' is not part of it.
        objRow("EstimatedIncomeFromSource") = Val(txtEstimatedTotalIncomeFromSources.Text)
        ' A ticked box writes True; an unticked box writes False over a stored value, so unticking
        ' an existing row is kept, while a new row keeps NULL rather than False.
        If chkShedule1.Checked = True OrElse Not IsDBNull(objRow("chkSch1")) Then
            objRow("chkSch1") = chkShedule1.Checked
        End If
        If chkShedule2.Checked = True OrElse Not IsDBNull(objRow("chkSch2")) Then
            objRow("chkSch2") = chkShedule2.Checked
        End If
        If chkShedule3.Checked = True OrElse Not IsDBNull(objRow("chkSch3")) Then
            objRow("chkSch3") = chkShedule3.Checked
        End If
        If chkShedule4.Checked = True OrElse Not IsDBNull(objRow("chkSch4")) Then
            objRow("chkSch4") = chkShedule4.Checked
        End If
        If chkShedule5.Checked = True OrElse Not IsDBNull(objRow("chkSch5")) Then
            objRow("chkSch5") = chkShedule5.Checked
        End If
        ' The row is appended only when the select came back empty; an edited row is already in
        ' objTable and is changed in place.
        If objTable.Rows.Count = 0 Then
            objTable.Rows.Add(objRow)
            blnNewRecord = True
        End If
        ' Passed the same SQL that filled objTable, together with the changed table, so the added
        ' or edited row is written back.
        Call UpdateDataSet(strSQL, objTable)
        ' Only a new row needs this, after UpdateDataSet so its generated ID is already stored.
        ' lblID then holds the highest ID for this FY and assessee, and the share and security
        ' saves use it as ParentID. An edited row keeps its own ID in lblID.
        If blnNewRecord Then Call GetMaxId()
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : SaveForm15G " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Reads the highest TDS_Form15G ID for the current FY and assessee into lblID. The query is
    ''' the same in both branches; only the reader type and helper differ between SQL Server and
    ''' MySQL.
    ''' </summary>
    Private Sub GetMaxId()
        On Error GoTo Err_Renamed
        Dim strSQL As String
        If blnIsMySql = False Then
            ' FY is quoted as text and AssesseeNo is inserted raw, so lblAssesseeNo must hold a
            ' number for the query to run.
            strSQL = "Select Max(ID)as MID From TDS_Form15G Where FY ='" & lblFY.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
            Call CheckDatabaseConnection()
            Dim myReader As SqlClient.SqlDataReader
            myReader = GetReader(strSQL)
            ' MAX always returns one row, so Read succeeds whenever the query runs; MID is NULL
            ' when no row matches.
            If myReader.Read() Then
                ' The value is converted to text for the label; for example a newest ID of 42 puts
                ' "42" in lblID.
                lblID.Text = myReader("MID")
            End If
            myReader.Close()
        Else
            strSQL = "Select Max(ID)as MID From TDS_Form15G Where FY ='" & lblFY.Text & "' And AssesseeNo=" & lblAssesseeNo.Text
            Call CheckDatabaseConnection()
            Dim myReader As MySql.Data.MySqlClient.MySqlDataReader
            myReader = GetReaderMysql(strSQL)
            If myReader.Read() Then
                lblID.Text = myReader("MID")
            End If
            myReader.Close()
        End If
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : GetMaxId " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Writes every non-empty row of the sprShares grid to TDS_Form15GShares, updating rows that
    ''' carry a stored ID in column 5 and adding the others, then reloads the grid.
    ''' </summary>
    Private Sub SaveForm15GShares()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        ' Called before the select for the same reason as in SaveForm15G: GetTable needs the table
        ' to exist.
        Call checkForm15GSharesTable()
        Dim strSQL As String
        Dim objTable As New DataTable
        Dim objRow As DataRow
        ' Before the parent record has an ID, child rows are found by assessee, which covers every
        ' row the loader can show whatever the PAN now reads; once it has one, they are found by
        ' ParentID alone.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GShares where AssesseeNo= " & lblAssesseeNo.Text & " Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GShares where ParentID= " & lblID.Text & " Order By ID"
        End If
        ' objTable holds the stored rows that column-5 IDs are looked up in; stored rows that no
        ' grid row names are left as they are.
        objTable = GetTable(strSQL)
        Dim rowIndex As Integer

        ' NonEmptyRowCount counts grid rows holding data, so an empty grid skips the loop and
        ' UpdateDataSet has nothing new to write.
        For rowIndex = 0 To sprShares_Sheet1.NonEmptyRowCount - 1
            Dim lngID As Long
            ' Column 5 holds the stored row ID; a blank cell gives Val 0, which marks the row as
            ' new.
            lngID = Val(sprShares_Sheet1.Cells(rowIndex, 5).Value)
            If lngID = 0 Then
                objRow = objTable.NewRow
            Else
                ' Finds the loaded row with that ID. If the ID is not among the rows the select
                ' returned, indexing (0) raises an error, the handler shows it and nothing is
                ' written.
                objRow = objTable.Select("ID=" & lngID.ToString)(0)
            End If

            objRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' A blank lblID stores ParentID 0 and "-1" stores -1, so rows saved before the header
            ' has an ID do not point at a real TDS_Form15G row.
            objRow("ParentID") = Val(lblID.Text)
            objRow("PAN") = txtPAN.Text
            ' SrNo is renumbered from the grid order on every save, so three rows always get 1, 2
            ' and 3, even after a row above them is removed.
            objRow("SrNo") = (rowIndex + 1).ToString
            objRow("NoOfShares") = sprShares_Sheet1.Cells(rowIndex, 0).Text
            objRow("ClassOfShare") = sprShares_Sheet1.Cells(rowIndex, 1).Text
            ' FaceValue goes through Val, so a cell value of "10.5" stores 10.5 and a blank cell
            ' stores 0.
            objRow("FaceValue") = Val(sprShares_Sheet1.Cells(rowIndex, 2).Value)
            objRow("DistinctiveNoShares") = sprShares_Sheet1.Cells(rowIndex, 3).Text
            objRow("DateAcquired") = sprShares_Sheet1.Cells(rowIndex, 4).Text

            ' Only new rows are appended; rows found by ID were changed in place and are already
            ' in objTable.
            If lngID = 0 Then
                objTable.Rows.Add(objRow)
            End If
        Next rowIndex
        ' One write covers both the added and the changed rows, using the same SQL that filled
        ' objTable.
        Call UpdateDataSet(strSQL, objTable)
        ' Runs after the write, so it reads the stored rows, including any IDs just assigned to
        ' new ones.
        Call LoadForm15GShares()
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : SaveForm15GShares " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

    ''' <summary>
    ''' Same save pattern as SaveForm15GShares for the sprSecurities grid and TDS_Form15GSecurities:
    ''' column 5 holds the stored ID, and columns 0 to 4 map to description, number, date, amount
    ''' and declarant date.
    ''' </summary>
    Private Sub SaveForm15GSecurities()
        On Error GoTo Err_Renamed

        Call CheckDatabaseConnection()
        ' Creates TDS_Form15GSecurities if it is missing, so the select below has columns to
        ' return.
        Call checkForm15GSecuritiesTable()
        Dim strSQL As String
        Dim objTable As New DataTable
        Dim objRow As DataRow
        ' Same choice of filter as for shares: by assessee while the header has no ID, by ParentID
        ' once it has one.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSQL = "Select * From TDS_Form15GSecurities where AssesseeNo= " & lblAssesseeNo.Text & " Order By ID"
        Else
            strSQL = "Select * From TDS_Form15GSecurities where ParentID= " & lblID.Text & " Order By ID"
        End If
        objTable = GetTable(strSQL)
        Dim rowIndex As Integer

        For rowIndex = 0 To sprSecurities_Sheet1.NonEmptyRowCount - 1
            Dim lngID As Long
            ' A blank or zero ID cell means a new row; any other number must match a row the
            ' select above returned.
            lngID = Val(sprSecurities_Sheet1.Cells(rowIndex, 5).Value)
            If lngID = 0 Then
                objRow = objTable.NewRow
            Else
                ' A matching stored row is edited in place; if no loaded row has this ID, the
                ' indexing raises an error and the handler stops the save before anything is
                ' written.
                objRow = objTable.Select("ID=" & lngID.ToString)(0)
            End If

            objRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            objRow("ParentID") = Val(lblID.Text)
            objRow("PAN") = txtPAN.Text
            ' SrNo follows grid position from 1 upward and is rewritten for every row on each
            ' save.
            objRow("SrNo") = (rowIndex + 1).ToString
            objRow("SecuritiesDesc") = sprSecurities_Sheet1.Cells(rowIndex, 0).Text
            objRow("SecuritiesNo") = sprSecurities_Sheet1.Cells(rowIndex, 1).Text
            objRow("SecuritiesDate") = sprSecurities_Sheet1.Cells(rowIndex, 2).Text
            ' Only the amount is numeric; the other cells are stored as their displayed text.
            objRow("SecuritiesAmt") = Val(sprSecurities_Sheet1.Cells(rowIndex, 3).Value)
            objRow("DeclarantDate") = sprSecurities_Sheet1.Cells(rowIndex, 4).Text

            If lngID = 0 Then
                objTable.Rows.Add(objRow)
            End If
        Next rowIndex
        ' Writes the added and changed rows using the same SQL that filled objTable.
        Call UpdateDataSet(strSQL, objTable)
        ' Reloads after the write so the grid shows the stored rows, including any IDs just
        ' assigned.
        Call LoadForm15GSecurities()
Exit_Err_Renamed:
        Exit Sub

Err_Renamed:
        MsgBox("Error at frmForm15G : SaveForm15GSecurities " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Exit_Err_Renamed
    End Sub

End Class
