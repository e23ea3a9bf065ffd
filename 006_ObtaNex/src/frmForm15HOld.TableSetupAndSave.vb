' Creates the Form 15H declaration table and its five child tables when they are missing, and
' saves the declaration on screen with its shares and securities grids. Each table check writes
' SQL Server DDL after a sys.Tables lookup, or MySQL DDL with IF NOT EXISTS, depending on
' GalreRen_TDS.blnIsMySql. SaveForm15H inserts or updates one TDS_Form15H row keyed by lblID, and
' after an insert GetMaxId puts the new ID back into lblID. SaveForm15HShares and
' SaveForm15HSecurities read lblID as the ParentID of their rows, so they link to a new
' declaration only when called after SaveForm15H. Each routine traps errors with On Error, shows
' the message in a box and leaves without rethrowing.
Imports System.Data.OleDb
Imports System.Web.UI.WebControls
Imports FarPoint.Win.Spread.CellType
Imports FarPoint.Win.Spread
Imports ObtaNex.frmETdsDirectory
Imports ObtaNex.GalreRen_TDS
Imports System.Web.UI
Imports System.Web
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient
Imports System.Drawing.Printing
Imports FarPoint.Excel
Partial Public Class frmForm15HOld
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Makes sure TDS_Form15H exists with the columns SaveForm15H fills by name. On SQL Server it
    ''' creates the table only when no sys.Tables row has that name; on MySQL it relies on IF NOT
    ''' EXISTS and then always runs the ALTER on the tick columns.
    ''' </summary>
    Private Sub checkForm15HTable()
        ' Any failure jumps to L1, which reports it and resumes at L0 to leave; the caller carries
        ' on as if the table were there.
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15H"
        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            ' Only the name is compared, so a table called TDS_Form15H in any schema counts as
            ' present and nothing is created.
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            ' The reader is closed on both branches, before the early exit and before the CREATE
            ' is run.
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                ' ID is an identity starting at 1 with step 1 and is the clustered primary key.
                ' Every other column allows NULL, so a row with few fields filled still inserts.
                ' Dates are kept as text, e.g. DOB holds the "05/03/1950" string that SaveForm15H
                ' writes.
                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[AssesseeNo] [bigint] NULL," &
"[FY] [nvarchar](20) NULL," &
"[NameOfAssessee] [nvarchar](max) NULL," &
"[Age] [nchar] (5) NULL," &
"[DOB] [nvarchar](20) NULL," &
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
"[Telephone] [nvarchar](50) NULL," &
"[Mobile] [nvarchar](50) NULL," &
"[Ward] [nvarchar](max) NULL," &
"[LAssessementYear] [nvarchar](20) NULL," &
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
"[Date1] [nvarchar](20) NULL," &
"[NameOfPerson] [nvarchar](max) NULL," &
"[PAN2] [nvarchar](50) NULL," &
"[TAN2] [nvarchar](50) NULL," &
"[Address2] [nvarchar](max) NULL," &
"[Email2] [nvarchar](max) NULL," &
"[STD2] [nvarchar](20) NULL," &
"[Telephone2] [nvarchar](50) NULL," &
"[Mobile2] [nvarchar](50) NULL," &
"[Status2] [nvarchar](max) NULL," &
"[PWard] [nvarchar](max) NULL," &
"[DateofDeclaration2] [text] NULL," &
"[Period2] [nvarchar](50) NULL," &
"[AmountOfIncome] [float] NULL," &
"[DateofIncome2] [nvarchar](20) NULL," &
"[DateOfDistribution2] [nvarchar](20) NULL," &
"[AccNo2] [nvarchar](max) NULL," &
"[Commissioner2] [nvarchar](max) NULL," &
"[Place2] [nvarchar](max) NULL," &
"[Date2] [nvarchar](20) NULL," &
"[chkSch1] [bit] NULL," &
"[chkSch2] [bit] NULL," &
"[chkSch3] [bit] NULL," &
"[chkSch4] [bit] NULL," &
"[chkSch5] [bit] NULL," &
"[EstimatedIncomeFromSource] [float] NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            ' Text columns are capped at 300 characters here, where SQL Server uses nvarchar(max).
            ' Values longer than 300 characters fit only in the SQL Server table. The schedule ticks
            ' are tinyint(1), which comes back as a Boolean as SQL Server's bit does, so the load's
            ' comparison with "True" holds on both.
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                        "ID bigint NOT NULL AUTO_INCREMENT," &
                        "AssesseeNo bigint NULL," &
                        "FY nvarchar(20) NULL," &
                        "NameOfAssessee nvarchar(300) NULL," &
                        "Age nchar (5) NULL," &
                        "DOB nvarchar(20) NULL," &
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
                        "Telephone nvarchar(50) NULL," &
                        "Mobile nvarchar(50) NULL," &
                        "Ward nvarchar(300) NULL," &
                        "LAssessementYear nvarchar(20) NULL," &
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
                        "Date1 nvarchar(20) NULL," &
                        "NameOfPerson nvarchar(300) NULL," &
                        "PAN2 nvarchar(50) NULL," &
                        "TAN2 nvarchar(50) NULL," &
                        "Address2 nvarchar(300) NULL," &
                        "Email2 nvarchar(300) NULL," &
                        "STD2 nvarchar(20) NULL," &
                        "Telephone2 nvarchar(50) NULL," &
                        "Mobile2 nvarchar(50) NULL," &
                        "Status2 nvarchar(300) NULL," &
                        "PWard nvarchar(300) NULL," &
                        "DateofDeclaration2 text NULL," &
                        "Period2 nvarchar(50) NULL," &
                        "AmountOfIncome Double NULL," &
                        "DateofIncome2 nvarchar(20) NULL," &
                        "DateOfDistribution2 nvarchar(20) NULL," &
                        "AccNo2 nvarchar(300) NULL," &
                        "Commissioner2 nvarchar(300) NULL," &
                        "Place2 nvarchar(300) NULL," &
                        "Date2 nvarchar(20) NULL," &
                        "chkSch1 tinyint(1) NULL," &
                        "chkSch2 tinyint(1) NULL," &
                        "chkSch3 tinyint(1) NULL," &
                        "chkSch4 tinyint(1) NULL," &
                        "chkSch5 tinyint(1) NULL," &
                        "EstimatedIncomeFromSource Double NULL " &
                        ",PRIMARY KEY (`ID`));"

            ' No existence check is made on MySQL; when the table is already there this CREATE
            ' changes nothing, so it is safe to run on every save.
            Connect.RunSql(strUpdate)
            ' A table made before held the ticks as bit, which comes back as a number; its ticks
            ' are kept as tinyint(1).
            strUpdate = "ALTER TABLE " & tblName & " MODIFY chkSch1 tinyint(1) NULL, MODIFY chkSch2 tinyint(1) NULL, MODIFY chkSch3 tinyint(1) NULL, MODIFY chkSch4 tinyint(1) NULL, MODIFY chkSch5 tinyint(1) NULL"
            ' This runs on every call, including right after a fresh create, where the columns are
            ' already tinyint(1) and nothing changes.
            Connect.RunSql(strUpdate)
        End If
L0:
        Exit Sub
' Resume L0 clears the error and leaves through the normal exit, so a failed create is shown once
' and not retried.
L1:
        MsgBox("Error at frmForm15H : checkForm15HTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Same check-then-create pattern for the securities child table. Its rows point at a
    ''' declaration through ParentID and also carry AssesseeNo and PAN, which SaveForm15HSecurities
    ''' uses to reload them when no declaration ID is known yet. Unlike the main table, it gets no
    ''' ALTER step on MySQL.
    ''' </summary>
    Private Sub checkForm15HSecuritiesTable()
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15HSecurities"
        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                ' SrNo holds the row's 1-based position in the grid at the last save, and ParentID
                ' holds the TDS_Form15H ID. Amounts are float, and both dates are text of up to 20
                ' characters.
                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[AssesseeNo] [bigint] NULL," &
"[ParentID] [bigint] NULL," &
"[PAN] [nvarchar](50) NULL," &
"[SrNo] [bigint] NULL," &
"[SecuritiesDesc] [nvarchar](max) NULL," &
"[SecuritiesNo] [nvarchar](max) NULL," &
"[SecuritiesDate] [nvarchar](20) NULL," &
"[SecuritiesAmt] [float] NULL," &
"[DeclarantDate] [nvarchar](20) NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            ' On MySQL the description and number columns hold at most 500 characters, where SQL
            ' Server allows nvarchar(max).
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                         "ID bigint NOT NULL AUTO_INCREMENT," &
                         "AssesseeNo bigint NULL," &
                         "ParentID bigint NULL," &
                         "PAN nvarchar(50) NULL," &
                         "SrNo bigint NULL," &
                         "SecuritiesDesc nvarchar(500) NULL," &
                         "SecuritiesNo nvarchar(500) NULL," &
                         "SecuritiesDate nvarchar(20) NULL," &
                         "SecuritiesAmt Double NULL," &
                         "DeclarantDate nvarchar(20) NULL " &
                         ",PRIMARY KEY (`ID`));"

            Connect.RunSql(strUpdate)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HSecuritiesTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Check-then-create for the sums child table, following the same SQL Server and MySQL split as
    ''' the other tables.
    ''' </summary>
    Private Sub checkForm15HSumsTable()
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15HSums"

        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                ' Only SumsAmt is numeric. Period and rate are free text, so a rate typed as
                ' "7.5%" is kept as written.
                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[AssesseeNo] [bigint] NULL," &
"[ParentID] [bigint] NULL," &
"[PAN] [nvarchar](50) NULL," &
"[SrNo] [bigint] NULL," &
"[SumsNameAddr] [nvarchar](max) NULL," &
"[SumsAmt] [float] NULL," &
"[SumsDate] [nvarchar](20) NULL," &
"[SumsPeriod] [nvarchar](max) NULL," &
"[RateOfInterest] [nvarchar](max) NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            ' The MySQL text columns are capped at 500 characters, against nvarchar(max) on SQL
            ' Server.
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                       "ID bigint NOT NULL AUTO_INCREMENT," &
                       "AssesseeNo bigint NULL," &
                       "ParentID bigint NULL," &
                       "PAN nvarchar(50) NULL," &
                       "SrNo bigint NULL," &
                       "SumsNameAddr nvarchar(500) NULL," &
                       "SumsAmt Double NULL," &
                       "SumsDate nvarchar(20) NULL," &
                       "SumsPeriod nvarchar(500) NULL," &
                       "RateOfInterest nvarchar(500) NULL" &
                       ",PRIMARY KEY (`ID`));"

            Connect.RunSql(strUpdate)
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HSumsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Check-then-create for the shares child table that SaveForm15HShares writes into.
    ''' </summary>
    Private Sub checkForm15HSharesTable()
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15HShares"

        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                ' DateAcquired uses the text type rather than the 20-character date columns of the
                ' other tables, and the grid cell's text goes into it unchanged. The number of
                ' shares is also text, while FaceValue is float.
                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[AssesseeNo] [bigint] NULL," &
"[ParentID] [bigint] NULL," &
"[PAN] [nvarchar](50) NULL," &
"[SrNo] [bigint] NULL," &
"[NoOfShares] [nvarchar](max) NULL," &
"[ClassOfShare] [nvarchar](max) NULL," &
"[FaceValue] [float] NULL," &
"[DistinctiveNoShares] [nvarchar](max) NULL," &
"[DateAcquired] [text] NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            ' The MySQL layout keeps the same column names and order, so the save code fills rows
            ' by name on either server.
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                      "ID bigint NOT NULL AUTO_INCREMENT," &
                      "AssesseeNo bigint NULL," &
                      "ParentID bigint NULL," &
                      "PAN nvarchar(50) NULL," &
                      "SrNo bigint NULL," &
                      "NoOfShares nvarchar(500) NULL," &
                      "ClassOfShare nvarchar(500) NULL," &
                      "FaceValue Double NULL," &
                      "DistinctiveNoShares nvarchar(500) NULL," &
                      "DateAcquired text NULL " &
                      ",PRIMARY KEY (`ID`));"

            Connect.RunSql(strUpdate)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HSharesTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Check-then-create for the mutual fund units child table. Only UnitsIncome is numeric; the
    ''' number, class and distinctive number of units are text.
    ''' </summary>
    Private Sub checkForm15HUnitsTable()
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15HUnits"

        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[AssesseeNo] [bigint] NULL," &
"[ParentID] [bigint] NULL," &
"[PAN] [nvarchar](50) NULL," &
"[SrNo] [bigint] NULL," &
"[NameAddrOfMutualFund] [nvarchar](max) NULL," &
"[UnitsNo] [nvarchar](max) NULL," &
"[UnitsClass] [nvarchar](max) NULL," &
"[UnitsDistinctiveNo] [nvarchar](max) NULL," &
"[UnitsIncome] [float] NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                      "ID bigint NOT NULL AUTO_INCREMENT," &
                      "AssesseeNo bigint NULL," &
                      "ParentID bigint NULL," &
                      "PAN nvarchar(50) NULL," &
                      "SrNo bigint NULL," &
                      "NameAddrOfMutualFund nvarchar(500) NULL," &
                      "UnitsNo nvarchar(500) NULL," &
                      "UnitsClass nvarchar(500) NULL," &
                      "UnitsDistinctiveNo nvarchar(500) NULL," &
                      "UnitsIncome Double NULL " &
                      ",PRIMARY KEY (`ID`));"

            Connect.RunSql(strUpdate)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HUnitsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Check-then-create for the accounts child table. Here ParentID comes before AssesseeNo in the
    ''' column order, while the other child tables list AssesseeNo first.
    ''' </summary>
    Private Sub checkForm15HAccountsTable()
        On Error GoTo L1

        Dim strUpdate As String
        Dim rsScema As SqlClient.SqlDataReader
        Dim tblName As String = "TDS_Form15HAccounts"

        DataGateway.CheckDatabaseConnection()
        If Not GalreRen_TDS.blnIsMySql Then
            strUpdate = "Select * from sys.Tables where name ='" & tblName & "'"
            rsScema = Connect.GetReader(strUpdate)
            If rsScema.HasRows Then
                rsScema.Close()
                Exit Sub
            Else
                rsScema.Close()

                strUpdate = "CREATE TABLE [dbo].[" & tblName & "](" &
"[ID] [bigint] IDENTITY(1,1) NOT NULL," &
"[ParentID] [bigint] NULL," &
"[AssesseeNo] [bigint] NULL," &
"[PAN] [nvarchar](50) NULL," &
"[SrNo] [bigint] NULL," &
"[Particulars] [nvarchar](max) NULL," &
"[AccountDate] [nvarchar](20) NULL," &
"[AccountAmt] [float] NULL," &
"CONSTRAINT [PK_" & tblName & "] PRIMARY KEY CLUSTERED " &
"( [ID] Asc " &
")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" &
") ON [PRIMARY]"

                Connect.RunSql(strUpdate)
            End If
        Else
            strUpdate = "CREATE TABLE IF NOT EXISTS " & tblName & "(" &
                       "ID bigint NOT NULL AUTO_INCREMENT," &
                        "ParentID bigint NULL," &
                        "AssesseeNo bigint NULL," &
                        "PAN nvarchar(50) NULL," &
                        "SrNo bigint NULL," &
                        "Particulars nvarchar(500) NULL," &
                        "AccountDate nvarchar(20) NULL," &
                        "AccountAmt Double NULL " &
                        ",PRIMARY KEY (`ID`));"

            Connect.RunSql(strUpdate)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HAccountsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Writes the declaration on screen into TDS_Form15H. It loads the row whose ID is
    ''' Val(lblID.Text) and edits it in place, or builds a new row when none comes back. It copies
    ''' the form fields in by column name and passes the table, with the same select text it was
    ''' loaded from, to Connect.UpdateDataSet.
    ''' </summary>
    Private Sub SaveForm15H()
        On Error GoTo L1

        Dim strSelect As String
        Dim tbl As New DataTable
        Dim r As DataRow, isNewRow As Boolean = False

        DataGateway.CheckDatabaseConnection()
        ' Called on every save, so the table exists before the select runs; on MySQL this also
        ' reapplies the tinyint(1) tick columns.
        checkForm15HTable()
        ' Val turns blank or non-numeric text into 0. For example, lblID "12" gives "Where ID =
        ' 12", while "" gives ID = 0 and "-1" gives ID = -1, and neither of those matches an
        ' identity row.
        strSelect = "Select * From TDS_Form15H Where ID = " & Val(lblID.Text).ToString & ""
        tbl = Connect.GetTable(strSelect)
        ' With no match, the new row stays detached from tbl until it is added below, after all
        ' fields are set.
        If tbl.Rows.Count = 0 Then
            r = tbl.NewRow
        Else
            If lblID.Text = "" Then
                r = tbl.NewRow
            Else
                r = tbl.Rows(0)
            End If
        End If
        r("AssesseeNo") = lnAssesseeNo.ToString
        r("FY") = lblFY.Text
        r("NameOfAssessee") = txtNameOfAssessee.Text
        ' DOB is written only when the text parses as a date under the current culture, and it is
        ' then stored as day/month/year; for 5 March 1950 that is "05/03/1950". Unparsable text
        ' leaves the stored DOB as it was, or NULL on a new row.
        If IsDate(txt15HDOB.Text) Then r("DOB") = CDate(txt15HDOB.Text).ToString("dd/MM/yyyy")
        r("Age") = txt15HAge.Text
        r("PAN") = txt15HPAN.Text
        r("Flat") = txt15Hflat.Text
        r("Premises") = txtNameOfPremises.Text
        r("Area") = txt15HArea.Text
        r("Road") = txt15HRoad.Text
        r("PIN") = txt15HPIN.Text
        r("Town") = txt15HTown.Text
        r("Email") = txt15HEmail.Text
        r("state") = cmb15HState.Text
        r("NameOfBusiness") = txt15HNameOfBusiness.Text
        r("Telephone") = txt15HTelephone.Text
        r("STD") = txt15HSTD.Text
        r("Mobile") = txt15HMobile.Text
        r("Ward") = txt15HWard.Text
        r("LAssessementYear") = txt15HLastAssessement.Text
        r("AOCode") = txt15HAreaCode.Text
        r("AOType") = txt15HAOType.Text
        r("RangeCode") = txt15HRangeCode.Text
        r("AONo") = txt15HAONo.Text
        r("PAOCode") = txt15HPAreaCode.Text
        r("PAOType") = txt15HPAOType.Text
        r("PRangeCode") = txt15HPRangeCode.Text
        r("PAONo") = txt15HPAONo.Text
        r("Jurisdictional") = txtJurisdictional.Text
        ' Val reads only the leading number. "125000" gives 125000, "1,25,000" gives 1 because Val
        ' stops at the comma, and blank gives 0. The other two amount fields below follow the same
        ' rule.
        r("ETotalncome") = Val(txtEstimatedIncome.Text)
        r("PreviousYear") = txt15HPreviousYear.Text
        r("Place1") = txt15HPlace.Text
        ' Apart from DOB, the date fields are stored exactly as typed, with no parsing or
        ' reformatting.
        r("Date1") = txt15HDate11.Text
        r("NameOfPerson") = txt15HNameOfPerson.Text
        r("PAN2") = txt15HPANOfPerson.Text
        r("TAN2") = txt15hTAN.Text
        r("Address2") = txt15HAddress.Text
        r("Email2") = txt15HEmail2.Text
        r("Telephone2") = txt15HTelephone2.Text
        r("STD2") = txt15HSTD2.Text
        r("Mobile2") = txt15HMobile2.Text
        r("Status2") = cmb15HStatus2.Text
        ' The lower-case "pward" still reaches the PWard column, because DataRow column lookup
        ' falls back to a case-insensitive match.
        r("pward") = txt15HPresentWard.Text
        r("DateofDeclaration2") = txtDateOfDeclaration2.Text
        r("Period2") = txtPeriod2.Text
        r("AmountOfIncome") = Val(txtAmountOfIncome2.Text)
        r("DateofIncome2") = txtDateOfIncome.Text
        r("DateOfDistribution2") = txt15HNSCDateOfDeclaration.Text
        r("AccNo2") = txt15HAccountNo2.Text
        r("Commissioner2") = txt15HCommissioner.Text
        r("Place2") = txt15HPlace2.Text
        r("Date2") = txt15hDate2.Text
        r("EstimatedIncomeFromSource") = Val(txtEstimatedTotalIncomeFromSources.Text)
        ' A ticked box writes True; an unticked box writes False over a stored value, and leaves
        ' NULL on a new row.
        If Check1.Checked OrElse Not IsDBNull(r("chkSch1")) Then r("chkSch1") = Check1.Checked
        If Check2.Checked OrElse Not IsDBNull(r("chkSch2")) Then r("chkSch2") = Check2.Checked
        If Check3.Checked OrElse Not IsDBNull(r("chkSch3")) Then r("chkSch3") = Check3.Checked
        If Check4.Checked OrElse Not IsDBNull(r("chkSch4")) Then r("chkSch4") = Check4.Checked
        If Check5.Checked OrElse Not IsDBNull(r("chkSch5")) Then r("chkSch5") = Check5.Checked

        ' An edited row already belongs to tbl, so only the new-row case adds it and flags
        ' isNewRow.
        If tbl.Rows.Count = 0 Then
            tbl.Rows.Add(r)
            isNewRow = True

        End If
        ' Sends the added or changed row to the database, using the same select text the table was
        ' loaded from.
        Connect.UpdateDataSet(strSelect, tbl)
        ' Only a new row needs this, after UpdateDataSet so its generated ID is already stored.
        ' lblID then holds the highest ID for this FY and assessee, and the share and security
        ' saves use it as ParentID. An edited row keeps its own ID in lblID.
        If isNewRow Then GetMaxId()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : SaveForm15H " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Puts into lblID the highest TDS_Form15H ID for the current FY and assessee. Right after an
    ''' insert, that is the row just saved.
    ''' </summary>
    Private Sub GetMaxId()
        On Error GoTo L1

        Dim strSelect As String

        ' Quotes in the FY are doubled so the literal stays closed; e.g. O'x becomes O''x.
        ' lblAssesseeNo.Text goes in unquoted, so it must hold a number equal to the lnAssesseeNo
        ' the row was saved with.
        strSelect = "Select Max(ID)as MID From TDS_Form15H Where FY ='" & Replace(lblFY.Text, "'", "''") & "' And AssesseeNo=" & lblAssesseeNo.Text
        DataGateway.CheckDatabaseConnection()
        ' The two branches differ only in the reader type: a SqlDataReader from GetReader, or a
        ' MySqlDataReader from GetReaderMysql.
        If Not GalreRen_TDS.blnIsMySql Then
            Dim rs As SqlClient.SqlDataReader
            rs = Connect.GetReader(strSelect)
            ' Max always returns one row. When no row matches, MID is NULL; assigning it to Text
            ' raises an error, which the handler reports, and lblID is left as it was.
            If rs.Read Then
                lblID.Text = rs("MID")
            End If
            rs.Close()
        Else
            Dim rs As MySql.Data.MySqlClient.MySqlDataReader
            rs = Connect.GetReaderMysql(strSelect)
            If rs.Read Then
                lblID.Text = rs("MID")
            End If
            rs.Close()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : GetMaxId " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

    ''' <summary>
    ''' Saves the shares grid. It loads the declaration's existing share rows, then for each grid
    ''' row either edits the loaded row with the ID in the RowID cell or adds a new one. SrNo is
    ''' renumbered from the grid order. Loaded rows that no longer appear in the grid are neither
    ''' changed nor deleted.
    ''' </summary>
    Private Sub SaveForm15HShares()
        On Error GoTo L1
        Dim cnt As Integer
        Dim strSelect As String
        Dim tbl As New DataTable
        Dim r As DataRow
        Dim ID As Long
        DataGateway.CheckDatabaseConnection()
        checkForm15HSharesTable()


        ' A blank or "-1" lblID means no declaration ID is known, so existing rows are found by
        ' PAN, with its quotes doubled. Otherwise lblID goes into the query unquoted as the
        ' ParentID.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSelect = "Select * From TDS_Form15HShares where PAN= '" & Replace(txt15HPAN.Text, "'", "''") & "' Order By ID"
        Else
            strSelect = "Select * From TDS_Form15HShares where ParentID= " & lblID.Text & " Order By ID"
        End If
        tbl = Connect.GetTable(strSelect)

        ' Runs once for each row index below NonEmptyRowCount. When that count is zero, no row is
        ' written, but UpdateDataSet still runs.
        For cnt = 0 To spr15HShares_Sheet1.NonEmptyRowCount - 1
            ' An empty or non-numeric RowID cell gives 0, which marks a grid row that has not been
            ' saved yet.
            ID = Val(spr15HShares_Sheet1.Cells(cnt, SprShaCols.RowID).Value)
            If ID = 0 Then
                r = tbl.NewRow
            Else
                ' The ID must belong to a row loaded above. Otherwise the Select result is empty,
                ' indexing it raises an error, and the handler ends the save before UpdateDataSet.
                r = tbl.Select("ID=" & ID.ToString)(0)
            End If
            r("AssesseeNo") = lnAssesseeNo.ToString
            ' Val maps a blank lblID to 0 and "-1" to -1, so rows saved before the declaration has
            ' an ID carry that value as ParentID.
            r("ParentID") = Val(lblID.Text)
            r("PAN") = txt15HPAN.Text
            ' SrNo follows the grid position, so the third grid row is stored as 3 even if it was
            ' saved earlier under another number.
            r("SrNo") = (cnt + 1).ToString
            r("NoOfShares") = spr15HShares_Sheet1.Cells(cnt, SprShaCols.ShareNumber).Text
            r("ClassOfShare") = spr15HShares_Sheet1.Cells(cnt, SprShaCols.ShareClass).Text
            ' The face value goes through Val, so "10.50" gives 10.5 and blank gives 0. The other
            ' share cells are stored as their display text.
            r("FaceValue") = Val(spr15HShares_Sheet1.Cells(cnt, SprShaCols.ShareFaceValue).Value)
            r("DistinctiveNoShares") = spr15HShares_Sheet1.Cells(cnt, SprShaCols.ShareDistinctiveNo).Text
            r("DateAcquired") = spr15HShares_Sheet1.Cells(cnt, SprShaCols.ShareDatedAcquired).Text
            If ID = 0 Then
                tbl.Rows.Add(r)
            End If
        Next

        ' One call writes every added and edited share row together.
        Connect.UpdateDataSet(strSelect, tbl)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : SaveForm15HShares " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Saves the securities grid in the same way as SaveForm15HShares, against
    ''' TDS_Form15HSecurities and the SprSecurCols columns. Existing rows are loaded by ParentID or,
    ''' without a declaration ID, by PAN. Each grid row with a RowID edits its loaded row, and each
    ''' without one is added. Rows missing from the grid stay in the table.
    ''' </summary>
    Private Sub SaveForm15HSecurities()
        On Error GoTo L1
        Dim cnt As Integer
        Dim strSelect As String
        Dim tbl As New DataTable
        Dim r As DataRow
        Dim ID As Long

        DataGateway.CheckDatabaseConnection()
        checkForm15HSecuritiesTable()
        If lblID.Text = "" Or lblID.Text = "-1" Then
            strSelect = "Select * From TDS_Form15HSecurities where PAN= '" & Replace(txt15HPAN.Text, "'", "''") & "' Order By ID"
        Else
            strSelect = "Select * From TDS_Form15HSecurities where ParentID= " & lblID.Text & " Order By ID"
        End If
        ' Holds every loaded child row, so a RowID from the grid can be matched through tbl.Select
        ' below.
        tbl = Connect.GetTable(strSelect)

        For cnt = 0 To spr15HSecurities_Sheet1.NonEmptyRowCount - 1
            ID = Val(spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.RowID).Value)
            If ID = 0 Then
                r = tbl.NewRow
            Else
                ' As in the shares save, a RowID that is not among the loaded rows makes the
                ' Select result empty, and the save stops in the handler before anything is
                ' written.
                r = tbl.Select("ID=" & ID.ToString)(0)
            End If

            r("AssesseeNo") = lnAssesseeNo.ToString
            r("ParentID") = Val(lblID.Text)
            r("PAN") = txt15HPAN.Text
            r("SrNo") = (cnt + 1).ToString
            r("SecuritiesDesc") = spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.SecuritiesDescAndAddress).Text
            r("SecuritiesNo") = spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.SecuritiesNo).Text
            r("SecuritiesDate") = spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.SecuritiesDate).Text
            ' Only the amount is numeric and goes through Val, so blank gives 0; the description,
            ' number and both dates are stored as the cells' text.
            r("SecuritiesAmt") = Val(spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.SecuritiesAmount).Value)
            r("DeclarantDate") = spr15HSecurities_Sheet1.Cells(cnt, SprSecurCols.SecuritiesDateOfDecl).Text
            If ID = 0 Then
                tbl.Rows.Add(r)
            End If

        Next
        ' The added and edited security rows are written together by one UpdateDataSet call.
        Connect.UpdateDataSet(strSelect, tbl)
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : SaveForm15HSecurities " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub

End Class
