' Fills a report with the Form 15H values on screen, keeps the income grid growing as rows are
' typed, makes sure the header and income tables exist, and saves both. A save runs in order:
' SaveForm15H checks the header table, loads or starts the row keyed by lblID, copies every field
' and writes it back; for a new row, GetMaxId then puts the stored ID into lblID.
' SaveForm15HIncome uses lblID as each income row's ParentID, so the header save has to come first
' for the link to hold. Every database step has a SQL Server branch and a MySQL branch, chosen by
' blnIsMySql. Errors show a message and end the routine.
Imports System.Data.SqlClient
Imports MySql.Data.MySqlClient

Partial Public Class frmForm15H
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Copies each form value into a named text object of ReportToView through SetCrText. With
    ''' Resume Next, a line that raises an error is skipped and the lines after it still run, so one
    ''' failing object does not stop the rest of the report.
    ''' </summary>
    Private Sub Populate15H()
        On Error Resume Next
        With ReportToView
            SetCrText(ReportToView, "txt15HCNameOfAssessee", txtNameOfAssessee.Text)

            SetCrText(ReportToView, "txt15HPAN", txt15HPAN.Text)
            SetCrText(ReportToView, "txtDOB", txt15HDOB.Text)
            SetCrText(ReportToView, "txtPY", txtPY.Text)
            SetCrText(ReportToView, "txt15HCPremises", txtNameOfPremises.Text)
            SetCrText(ReportToView, "txt15HCBlock", txt15Hflat.Text)
            SetCrText(ReportToView, "txt15HCPremises", txtNameOfPremises.Text)
            SetCrText(ReportToView, "txt15HCRoad", txt15HRoad.Text)
            SetCrText(ReportToView, "txt15HCTown", txt15HTown.Text)
            SetCrText(ReportToView, "txt15HCArea", txt15HArea.Text)
            SetCrText(ReportToView, "txt15HCTown", txt15HTown.Text)
            SetCrText(ReportToView, "txt15HCState", cmb15HState.Text)
            SetCrText(ReportToView, "txt15HCPIN", txt15HPIN.Text)
            SetCrText(ReportToView, "txt15HCEmail", txt15HEmail.Text)
            ' STD code and number are joined with a hyphen, so two empty boxes still print "-".
            SetCrText(ReportToView, "txt15HCTelephone", txt15HSTD.Text + "-" + txt15HTelephone.Text)
            SetCrText(ReportToView, "txtMobile1", txt15HMobile.Text)
            ' Only the exact texts "Yes" and "No" put the mark character into one of the two
            ' boxes. Any other text, including blank, leaves both boxes as they are.
            If cboAssessedTax.Text = "Yes" Then SetCrText(ReportToView, "txtYes", "ü")
            If cboAssessedTax.Text = "No" Then SetCrText(ReportToView, "txtNo", "ü")
            SetCrText(ReportToView, "txtLastAYAssessed", txtLatestAYAssessed.Text)
            SetCrText(ReportToView, "txtEstimatedDeclarationIncome", txtEstimatedDeclarationIncome.Text)
            SetCrText(ReportToView, "txtEstimatedTotalPIIncome", txtEstimatedTotalPIIncome.Text)
            SetCrText(ReportToView, "txtTotalNoOf15H", txtTotalNoOf15H.Text)
            SetCrText(ReportToView, "txtAgrAmtOfIncome15H", txtAgrAmtOfIncome15H.Text)
            SetCrText(ReportToView, "txt15HName", txt15HName.Text)
            SetCrText(ReportToView, "txt15HPreviousYear", txt15HPreviousYear.Text)
            SetCrText(ReportToView, "txt15HAssessementYear", txt15HAssessementYear.Text)
            SetCrText(ReportToView, "txt15HCPlace", txt15HPlace.Text)
            SetCrText(ReportToView, "txt15HCDate", txt15HDate11.Text)
            SetCrText(ReportToView, "txt15HNameOFPerson", txt15HNameOfPerson.Text)
            SetCrText(ReportToView, "txtUIN", txtUIN.Text)
            SetCrText(ReportToView, "txt15HCPAN2", txt15HPANOfPerson.Text)

            SetCrText(ReportToView, "txt15HCAddress2", txt15HAddress.Text)
            SetCrText(ReportToView, "txt15HCTAN2", txt15hTAN.Text)

            SetCrText(ReportToView, "txt15HCEmail2", txt15HEmail2.Text)
            SetCrText(ReportToView, "txt15HCTelephone2", txt15HSTD2.Text + "-" + txt15HTelephone2.Text)
            SetCrText(ReportToView, "txtMobile2", txt15HMobile2.Text)
            SetCrText(ReportToView, "txtAmountOfIncomePaid", txtAmountOfIncomePaid.Text)
            SetCrText(ReportToView, "txtDateOfDeclarationReceived", txtDateOfDeclarationReceived.Text)
            SetCrText(ReportToView, "txtDateOfIncomecredited", txtDateOfIncomecredited.Text)
            SetCrText(ReportToView, "txt15HCPlace2", txt15HPlace2.Text)
            SetCrText(ReportToView, "txt15HCDate2", txt15hDate2.Text)
            'end of sign page

            If sprIncome_Sheet1.NonEmptyRowCount > 12 Then
                ' With more than 12 income rows, no rows are written to the report. Instead, the
                ' txtDA object is made visible.
                ReportToView.ReportDefinition.ReportObjects("txtDA").ObjectFormat.EnableSuppress = False
            Else
                ' Grid row i goes to the fields with suffix i+1, so three rows fill txtID1 to
                ' txtID3 and the matching Nature, Section and Amount fields. Column 0 is not
                ' printed. SaveForm15HIncome reads the stored row ID from that column.
                For i = 0 To sprIncome_Sheet1.NonEmptyRowCount - 1
                    SetCrText(ReportToView, "txtID" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 1).Text)
                    SetCrText(ReportToView, "txtNature" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 2).Text)
                    SetCrText(ReportToView, "txtSection" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 3).Text)
                    SetCrText(ReportToView, "txtAmount" & (i + 1).ToString, sprIncome_Sheet1.Cells(i, 4).Text)

                Next
            End If

        End With

    End Sub

    ''' <summary>
    ''' When the grid signals a forward move past its end, one row is added so entry can carry on
    ''' into a new line.
    ''' </summary>
    Private Sub sprIncome_Advance(sender As System.Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprIncome.Advance
        If e.AdvanceNext Then
            sprIncome_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Creates the header table when it is missing. On SQL Server the catalog is checked first. On
    ''' MySQL the CREATE itself carries IF NOT EXISTS, so calling it again has no effect.
    ''' </summary>
    Private Sub checkForm15HTable()
        On Error GoTo L1
        Dim strSql, strTableName As String
        Dim rsTemp As SqlDataReader

        DataGateway.CheckDatabaseConnection()
        strTableName = "TDS_Form15HNew"
        ' The sys.Tables lookup works only on SQL Server. The MySQL branch relies on the IF NOT
        ' EXISTS clause instead.
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            ' The reader is closed before leaving so the connection can be used by the next
            ' command.
            If rsTemp.HasRows Then
                rsTemp.Close()
                Exit Sub
            End If
            rsTemp.Close()
            ' This column list has to match the MySQL one below and the Item names used in
            ' SaveForm15H. Here long text columns are nvarchar(max); in MySQL they are capped at
            ' 300.
            strSql = "CREATE TABLE [dbo].[TDS_Form15HNew](" &
                        "	[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "	[AssesseeNo] [bigint] NULL," &
                        "	[FY] [nvarchar](20) NULL," &
                        "	[NameOfAssessee] [nvarchar](max) NULL," &
                        "	[DOB] [nvarchar](20) NULL," &
                        "	[PAN] [nvarchar](20) NULL," &
                        "    [PY] [nvarchar](20) NULL," &
                        "	[Flat] [nvarchar](100) NULL," &
                        "	[Premises] [nvarchar](max) NULL," &
                        "	[Road] [nvarchar](max) NULL," &
                        "	[Area] [nvarchar](max) NULL," &
                        "	[Town] [nvarchar](max) NULL," &
                        "	[state] [nvarchar](max) NULL," &
                        "	[PIN] [nvarchar](20) NULL," &
                        "	[Email] [nvarchar](max) NULL," &
                        "	[STD] [nvarchar](50) NULL," &
                        "	[Telephone] [nvarchar](50) NULL," &
                        "	[Mobile] [nvarchar](50) NULL," &
                        "	[WhetherAssessedToTax] [nvarchar](5) NULL," &
                        "	[LatestAYAssessed] [nvarchar](10) NULL," &
                        "	[EstimatedDeclarationIncome] [float] NULL," &
                        "	[EstimatedTotalPIIncome] [float] NULL," &
                        "	[TotalNoOf15H] [nvarchar](20) NULL," &
                        "	[AgrAmtOfIncome15H] [float] NULL," &
                        "	[VerName] [nvarchar](max) NULL," &
                        "	[VerPY] [nvarchar](20) NULL," &
                        "	[VerAY] [nvarchar](20) NULL," &
                        "	[Place1] [nvarchar](max) NULL," &
                        "	[Date1] [nvarchar](20) NULL," &
                        "	[NameOfPerson] [nvarchar](max) NULL," &
                        "	[UIN] [nvarchar](50) NULL," &
                        "	[PAN2] [nvarchar](50) NULL," &
                        "	[TAN2] [nvarchar](50) NULL," &
                        "	[Address2] [nvarchar](max) NULL," &
                        "	[Email2] [nvarchar](max) NULL," &
                        "	[STD2] [nvarchar](20) NULL," &
                        "	[Telephone2] [nvarchar](50) NULL," &
                        "	[Mobile2] [nvarchar](50) NULL," &
                        "	[AmountOfIncome] [float] NULL," &
                        "	[DateofDeclarationReceived] [nvarchar](20) NULL," &
                        "	[DateOfIncomecredited] [nvarchar](20) NULL," &
                        "	[Period2] [nvarchar](50) NULL," &
                        "	[Place2] [nvarchar](max) NULL," &
                        "	[Date2] [nvarchar](20) NULL, " &
                        "CONSTRAINT [PK_TDS_Form15HNew] PRIMARY KEY CLUSTERED " &
                        "(" &
                        "	[ID] ASC" &
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY] TEXTIMAGE_ON [PRIMARY]"
            Call RunSql(strSql)
        Else
            ' The amounts are Double here and float on SQL Server, so both hold the values that
            ' SaveForm15H writes through Val.
            strSql = "CREATE TABLE IF NOT EXISTS TDS_Form15HNew(
        ID bigint Not NULL AUTO_INCREMENT,
        AssesseeNo bigint NULL,
        FY nvarchar(20) NULL,
        NameOfAssessee nvarchar(300) NULL,
        DOB nvarchar(20) NULL,
        PAN nvarchar(20) NULL,
        PY nvarchar(20) NULL,
        Flat nvarchar(100) NULL,
        Premises nvarchar(300) NULL,
        Road nvarchar(300) NULL,
        Area nvarchar(300) NULL,
        Town nvarchar(300) NULL,
        state nvarchar(300) NULL,
        PIN nvarchar(20) NULL,
        Email nvarchar(300) NULL,
        STD nvarchar(50) NULL,
        Telephone nvarchar(50) NULL,
        Mobile nvarchar(50) NULL,
        WhetherAssessedToTax nvarchar(5) NULL,
        LatestAYAssessed nvarchar(10) NULL,
        EstimatedDeclarationIncome Double NULL,
        EstimatedTotalPIIncome Double NULL,
        TotalNoOf15H nvarchar(20) NULL,
        AgrAmtOfIncome15H Double NULL,
        VerName nvarchar(300) NULL,
        VerPY nvarchar(20) NULL,
        VerAY nvarchar(20) NULL,
        Place1 nvarchar(300) NULL,
        Date1 nvarchar(20) NULL,
        NameOfPerson nvarchar(300) NULL,
        UIN nvarchar(50) NULL,
        PAN2 nvarchar(50) NULL,
        TAN2 nvarchar(50) NULL,
        Address2 nvarchar(300) NULL,
        Email2 nvarchar(300) NULL,
        STD2 nvarchar(20) NULL,
        Telephone2 nvarchar(50) NULL,
        Mobile2 nvarchar(50) NULL,
        AmountOfIncome Double NULL,
        DateofDeclarationReceived nvarchar(20) NULL,
        DateOfIncomecredited nvarchar(20) NULL,
        Period2 nvarchar(50) NULL,
        Place2 nvarchar(300) NULL,
        Date2 nvarchar(20) NULL ,PRIMARY KEY (`ID`));"
            Call RunSql(strSql)
        End If
' L0 is the single exit for both normal flow and errors.
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        ' Resume clears the error state before leaving through L0.
        Resume L0
    End Sub

    ''' <summary>
    ''' Creates the income table, or if it exists, adds the FY column and fills in its empty values.
    ''' That update step runs on every call while the table exists.
    ''' </summary>
    Private Sub checkForm15HIncomeTable()
        On Error GoTo L1
        Dim strSql, strTableName As String
        Dim rsTemp As SqlDataReader
        DataGateway.CheckDatabaseConnection()
        strTableName = "TDS_Form15HIncome"
        If blnIsMySql = False Then
            strSql = "Select * from sys.Tables where name ='" & strTableName & "'"
            rsTemp = GetReader(strSql)
            If rsTemp.HasRows Then
                rsTemp.Close()
                ' From here on errors are skipped rather than reported. The ALTER fails once FY
                ' already exists, and the UPDATE must still run after it.
                On Error Resume Next
                strSql = "Alter Table [" & strTableName & "] Add [FY] [nvarchar](20) NULL"
                Call RunSqlResumeNext(strSql)
                ' Rows stored before FY existed get the fixed year text, so queries that filter by
                ' FY can still find them.
                strSql = "Update [" & strTableName & "] Set [FY] ='2015-2016' Where [FY] IS NULL"
                Call RunSqlResumeNext(strSql)
                Exit Sub
            End If
            rsTemp.Close()
            strSql = "CREATE TABLE [dbo].[TDS_Form15HIncome](" &
                        "	[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                        "	[AssesseeNo] [bigint] NULL," &
                        "	[FY] [nvarchar](20) NULL," &
                        "	[PAN] [nvarchar](50) NULL," &
                        "	[SrNo] [bigint] NULL," &
                        "	[IDNoOfAccount] [nvarchar](max) NULL," &
                        "	[NatureOfIncome] [nvarchar](max) NULL," &
                        "	[SectionUnderWhichTaxDeductible] [nvarchar](max) NULL," &
                        "	[AmountOfIncome] [float] NULL," &
                        "	[ParentID] [bigint] NULL, " &
                        "CONSTRAINT [PK_TDS_Form15HIncome] PRIMARY KEY CLUSTERED " &
                        "(" &
                        "	[ID] ASC" &
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]) ON [PRIMARY]"
            Call RunSql(strSql)
        Else
            ' The table is looked up in the schema named by strMySQLDBname. A non-empty result
            ' counts as present.
            strSql = "SELECT Table_name from information_schema.tables  Where table_schema = '" & strMySQLDBname & "' AND  TABLE_NAME ='" & strTableName & "' "
            If Getsqlvalue(strSql, Nothing).ToString() <> "" Then
                ' Resume Next lets the ALTER fail when FY already exists without skipping the
                ' UPDATE.
                On Error Resume Next
                strSql = "Alter Table " & strTableName & " Add COLUMN FY nvarchar(20) NULL"
                Call RunSql(strSql)
                strSql = "Update " & strTableName & " Set FY ='2015-2016' Where FY IS NULL"
                Call RunSql(strSql)
                Exit Sub
            End If
            ' The layout matches the SQL Server create above. ParentID holds the header row's ID,
            ' and SrNo holds the row's position in the grid.
            strSql = "CREATE TABLE IF NOT EXISTS TDS_Form15HIncome(
            ID bigint NOT NULL AUTO_INCREMENT,
            AssesseeNo bigint NULL,
            FY nvarchar(20) NULL,
            PAN nvarchar(50) NULL,
            SrNo bigint NULL,
            IDNoOfAccount nvarchar(500) NULL,
            NatureOfIncome nvarchar(500) NULL,
            SectionUnderWhichTaxDeductible nvarchar(500) NULL,
            AmountOfIncome Double NULL,
            ParentID bigint NULL ,PRIMARY KEY (`ID`));"
            Call RunSql(strSql)
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : checkForm15HIncomeTable " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Saves the header either as a new row or as an update to the row whose ID is in lblID, then
    ''' records the new ID when a row was inserted.
    ''' </summary>
    Private Sub SaveForm15H()
        On Error GoTo L1
        Dim strSql As String
        Dim tblForm15H As New DataTable
        Dim drForm15H As DataRow
        Dim blnNewRow As Boolean = False
        DataGateway.CheckDatabaseConnection()
        Call checkForm15HTable()
        ' Val turns a blank or non-numeric label into 0. For example, with lblID empty the query
        ' asks for ID = 0, which the identity column starting at 1 never produces, so a new row is
        ' started.
        strSql = "Select * From TDS_Form15HNew Where ID = " & Val(lblID.Text).ToString & ""
        tblForm15H = GetTable(strSql)
        If tblForm15H.Rows.Count = 0 Then
            drForm15H = tblForm15H.NewRow()
        Else
            If lblID.Text = "" Then
                drForm15H = tblForm15H.NewRow()
            Else
                drForm15H = tblForm15H.Rows(0)
            End If
        End If

        ' AssesseeNo comes from lnAssesseeNo, but GetMaxId filters on lblAssesseeNo.Text. Both
        ' must hold the same number or the new ID will not be found.
        drForm15H.Item("AssesseeNo") = lnAssesseeNo.ToString
        drForm15H.Item("FY") = lblFY.Text

        drForm15H.Item("NameOfAssessee") = txtNameOfAssessee.Text
        ' A DOB that parses is stored as dd/MM/yyyy; for example, 5 March 1950 becomes
        ' "05/03/1950". Text that does not parse leaves the column unchanged: the old value on an
        ' edit, null on a new row.
        If IsDate(txt15HDOB.Text) Then drForm15H.Item("DOB") = CDate(txt15HDOB.Text).ToString("dd/MM/yyyy")
        drForm15H.Item("PAN") = txt15HPAN.Text
        drForm15H.Item("PY") = txtPY.Text
        drForm15H.Item("Flat") = txt15Hflat.Text
        drForm15H.Item("Premises") = txtNameOfPremises.Text
        drForm15H.Item("Road") = txt15HRoad.Text
        drForm15H.Item("Area") = txt15HArea.Text
        drForm15H.Item("Town") = txt15HTown.Text
        drForm15H.Item("state") = cmb15HState.Text
        drForm15H.Item("PIN") = txt15HPIN.Text
        drForm15H.Item("Email") = txt15HEmail.Text
        drForm15H.Item("STD") = txt15HSTD.Text
        drForm15H.Item("Telephone") = txt15HTelephone.Text
        drForm15H.Item("Mobile") = txt15HMobile.Text
        drForm15H.Item("WhetherAssessedToTax") = cboAssessedTax.Text
        drForm15H.Item("LatestAYAssessed") = txtLatestAYAssessed.Text
        ' Val reads only the leading number. "12500" stores 12500, "12,500" stores 12 because Val
        ' stops at the comma, and blank stores 0.
        drForm15H.Item("EstimatedDeclarationIncome") = Val(txtEstimatedDeclarationIncome.Text)
        drForm15H.Item("EstimatedTotalPIIncome") = Val(txtEstimatedTotalPIIncome.Text)
        drForm15H.Item("TotalNoOf15H") = txtTotalNoOf15H.Text
        drForm15H.Item("AgrAmtOfIncome15H") = Val(txtAgrAmtOfIncome15H.Text)

        drForm15H.Item("VerName") = txt15HName.Text
        drForm15H.Item("VerPY") = txt15HPreviousYear.Text
        drForm15H.Item("VerAY") = txt15HAssessementYear.Text
        drForm15H.Item("Place1") = txt15HPlace.Text
        ' Date fields other than DOB are stored as typed, with no check or reformatting.
        drForm15H.Item("Date1") = txt15HDate11.Text
        drForm15H.Item("NameOfPerson") = txt15HNameOfPerson.Text
        drForm15H.Item("UIN") = txtUIN.Text
        drForm15H.Item("PAN2") = txt15HPANOfPerson.Text
        drForm15H.Item("TAN2") = txt15hTAN.Text
        drForm15H.Item("Address2") = txt15HAddress.Text
        drForm15H.Item("Email2") = txt15HEmail2.Text
        drForm15H.Item("STD2") = txt15HSTD2.Text
        drForm15H.Item("Telephone2") = txt15HTelephone2.Text
        drForm15H.Item("Mobile2") = txt15HMobile2.Text
        drForm15H.Item("AmountOfIncome") = Val(txtAmountOfIncomePaid.Text)
        drForm15H.Item("DateofDeclarationReceived") = txtDateOfDeclarationReceived.Text
        drForm15H.Item("DateOfIncomecredited") = txtDateOfIncomecredited.Text
        drForm15H.Item("Place2") = txt15HPlace2.Text
        drForm15H.Item("Date2") = txt15hDate2.Text


        ' A row is added to the table only when the select returned nothing. An existing row is
        ' edited in place and written back by UpdateDataSet.
        If tblForm15H.Rows.Count = 0 Then
            tblForm15H.Rows.Add(drForm15H)
            blnNewRow = True
        End If
        ' UpdateDataSet is given the same select text the table was loaded with.
        Call UpdateDataSet(strSql, tblForm15H)

        ' The database assigns the identity value on insert, so it is read back here. Without it,
        ' lblID would stay unset, the next save would insert again, and income rows would get
        ' ParentID 0.
        If blnNewRow = True Then Call GetMaxId()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : SaveForm15H " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Takes the highest header ID for the current FY and assessee as the row just inserted, and
    ''' puts it into lblID.
    ''' </summary>
    Private Sub GetMaxId()
        On Error GoTo L1
        Dim strSql As String
        Dim rsTemp As SqlDataReader
        Dim rsTemp1 As MySqlDataReader
        ' FY is quoted as text. The assessee number is joined in unquoted, so a blank
        ' lblAssesseeNo produces an invalid query and the error goes to L1.
        strSql = "Select Max(ID)as MID From TDS_Form15HNew Where FY ='" & lblFY.Text & "' And AssesseeNo=" & lblAssesseeNo.Text & ""
        DataGateway.CheckDatabaseConnection()
        If blnIsMySql = False Then
            rsTemp = GetReader(strSql)
            If rsTemp.Read Then
                ' If no row matches, MAX gives NULL. Converting that to label text raises an
                ' error, which L1 reports.
                lblID.Text = rsTemp.Item("MID")
            End If
            rsTemp.Close()
        Else
            rsTemp1 = GetReaderMysql(strSql)
            If rsTemp1.Read Then
                lblID.Text = rsTemp1.Item("MID")
            End If
            rsTemp1.Close()
        End If

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15H : GetMaxId " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes each filled grid row to the income table, either updating the stored row named in
    ''' column 0 or adding a new one, then calls LoadForm15HIncome.
    ''' </summary>
    Private Sub SaveForm15HIncome()
        On Error GoTo L1
        Dim strSql As String
        DataGateway.CheckDatabaseConnection()
        Call checkForm15HIncomeTable()
        Dim tblForm15HIncome As New DataTable
        Dim drForm15HIncome As DataRow
        Dim i As Integer
        Dim lngID As Long
        ' Without a header ID, the rows already stored are found by assessee, FY and PAN instead
        ' of by ParentID.
        If lblID.Text = "" Or lblID.Text = "-1" Then
            Dim strPAN As String = txt15HPAN.Text
            ' MySQL treats backslash as an escape inside strings, so it is doubled there. Single
            ' quotes are doubled for both databases so the PAN stays inside the literal.
            If blnIsMySql Then strPAN = strPAN.Replace("\", "\\")
            strPAN = strPAN.Replace("'", "''")
            strSql = "Select * From TDS_Form15HIncome where AssesseeNo= " & lblAssesseeNo.Text & " And FY ='" & lblFY.Text & "' And PAN ='" & strPAN & "' Order By ID"
        Else
            strSql = "Select * From TDS_Form15HIncome where ParentID= " & lblID.Text & " And FY='" & lblFY.Text & "' Order By ID"
        End If
        tblForm15HIncome = GetTable(strSql)
        For i = 0 To sprIncome_Sheet1.NonEmptyRowCount - 1
            ' Column 0 holds the stored row ID. Blank or 0 means the row has not been saved yet.
            lngID = Val(sprIncome_Sheet1.Cells(i, 0).Value)
            If lngID = 0 Then
                drForm15HIncome = tblForm15HIncome.NewRow()
            Else
                ' The ID must be in the table loaded above. If it is not, Select returns an empty
                ' array, indexing it raises an error, and the save stops at L1 before anything is
                ' written.
                drForm15HIncome = tblForm15HIncome.Select("ID=" + lngID.ToString)(0)
            End If
            drForm15HIncome.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drForm15HIncome.Item("FY") = lblFY.Text
            ' ParentID comes from lblID. For a blank label Val gives 0, so such rows are linked to
            ' no header.
            drForm15HIncome.Item("ParentID") = Val(lblID.Text)
            drForm15HIncome.Item("PAN") = txt15HPAN.Text
            ' SrNo follows grid order on every save. For example, the third filled row gets 3 even
            ' if it was stored earlier with another number.
            drForm15HIncome.Item("SrNo") = (i + 1).ToString
            drForm15HIncome.Item("IDNoOfAccount") = sprIncome_Sheet1.Cells(i, 1).Text
            drForm15HIncome.Item("NatureOfIncome") = sprIncome_Sheet1.Cells(i, 2).Text
            drForm15HIncome.Item("SectionUnderWhichTaxDeductible") = sprIncome_Sheet1.Cells(i, 3).Text
            ' The amount goes through Val, so non-numeric cell content is stored as 0.
            drForm15HIncome.Item("AmountOfIncome") = Val(sprIncome_Sheet1.Cells(i, 4).Value)
            ' Existing rows are already in the table and only changed in place, so only new rows
            ' are added.
            If lngID = 0 Then
                tblForm15HIncome.Rows.Add(drForm15HIncome)
            End If
        Next
        ' Grid rows that were removed are not deleted here. Their stored rows stay in the table.
        Call UpdateDataSet(strSql, tblForm15HIncome)
        ' This runs only when the write raised no error, because any error jumps straight to L1.
        Call LoadForm15HIncome()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm15G : SaveForm15HIncome " & vbNewLine & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
End Class
