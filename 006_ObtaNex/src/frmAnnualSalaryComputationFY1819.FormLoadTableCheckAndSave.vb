' Loads, edits and saves one employee's annual salary tax computation for the financial year shown
' in lblFY. The data lives in a per-year table reached through either SQL Server or MySQL, chosen
' by blnIsMySql. On load the form takes its look from frmAssesseeIndex, makes sure the year's
' table exists with all its columns, and fills the deductee combo and the branch list. It then
' loads the saved transactions. The entry grid sprEntry_Sheet1 holds one record in fixed cells,
' and each cell maps to one table column. Saving checks the required cells, re-checks the table,
' and then inserts a row or updates the one whose ID sits in cell (10,5).
Partial Public Class frmAnnualSalaryComputationFY1819
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' blnFormLoad is True while the combos are filled and is set False before chkValidatePAN and
    ''' LoadAllTransaction. It is set False again at L0, so it is also reset when a step fails.
    ''' Me.MdiParent must be set, since the panel widths are read from it.
    ''' </summary>
    Private Sub frmAnnualSalaryComputationFY1819_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L1

        blnFormLoad = True

        Me.BackColor = frmAssesseeIndex.BackColor

        ' One date cell type serves both Period From and Period To (rows 4 and 5 of column 1),
        ' which are entered and shown as dd/MM/yyyy.
        Dim celldate24Q As New FarPoint.Win.Spread.CellType.DateTimeCellType

        With celldate24Q
            .DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
            .CalendarDayFont = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
            .CalendarSurroundingDaysColor = System.Drawing.SystemColors.GrayText
            .DateTimeFormat = FarPoint.Win.Spread.CellType.DateTimeFormat.UserDefined
            .EditorValue = FarPoint.Win.Spread.CellType.DateTimeEditorValue.Date
            .TimeDefault = DateAndTime.Today
            .UserDefinedFormat = "dd/MM/yyyy"

            ' The calendar's default date depends on the current month. January goes back 3
            ' months, February 4, December 2, and April, June, September and November 1; months 3,
            ' 5, 7, 8 and 10 keep today. For example, 15 Feb goes back to 15 Oct of the year
            ' before, and 30 Nov goes back to 30 Oct.
            Select Case Date.Now.Month
                Case 1
                    .DateDefault = Date.Now.AddMonths(-3)

                Case 2
                    .DateDefault = Date.Now.AddMonths(-4)

                Case 4, 6, 9, 11
                    .DateDefault = Date.Now.AddMonths(-1)

                Case 12
                    .DateDefault = Date.Now.AddMonths(-2)

                Case Else
                    .DateDefault = Date.Now

            End Select

        End With

        ' Both cells share the same cell type object, so a later change to celldate24Q affects
        ' both.
        sprEntry_Sheet1.Cells(4, 1).CellType = celldate24Q
        sprEntry_Sheet1.Cells(5, 1).CellType = celldate24Q

        Me.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch


        Panel1.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch

        ' The panels and grids follow the MDI parent's width, with a 30-pixel margin at each
        ' level.
        Panel2.Width = Me.MdiParent.Width - 30
        sprEntry.Width = Panel2.Width - 30

        Panel3.Width = Me.MdiParent.Width - 30
        sprTransDetails.Width = Panel3.Width - 30


        btnClose.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        btnF5.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        btnF6.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        btnF7.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage
        btnF8.BackgroundImage = My.Forms.frmAssesseeIndex.btnImage.BackgroundImage


        ' This must run before LoadAllTransaction, which reads the year's table.
        CheckAnnualSalaryTDSTransactionTable()

        lblDeductorName.Text = strAssesseeName.ToUpper

        ' This runs before LoadBranchCombo fills cboBranch, so the branch text is normally still
        ' blank and the all-branches deductee query is used.
        LoadDeducteeMaster()

        LoadBranchCombo()
        ' Index 0 is the "All" item that LoadBranchCombo always adds first, so the form starts
        ' unfiltered.
        cboBranch.SelectedIndex = 0

        blnFormLoad = False
        ' The PAN check box copies the global setting only after blnFormLoad has gone False.
        If blnAlwaysDoPANVerification = True Then
            chkValidatePAN.Checked = True
        Else
            chkValidatePAN.Checked = False
        End If

        LoadAllTransaction()

        Me.Text = Me.Text & "- " & strAssesseeName


L0:
        blnFormLoad = False


        Exit Sub
' The message shows Err.Description, then Resume L0 skips the rest of the load but still clears
' blnFormLoad.
L1:
        MsgBox("Error at frmAnnualSalaryComputationFY1819 : frmSalaryTDSComputation_Load " _
                    & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rebuilds the branch list with "All" first, followed by each distinct Branch among the
    ''' assessee's 24Q deductees. lblAssesseeNo.Text is placed in the SQL as a bare number.
    ''' </summary>
    Private Sub LoadBranchCombo()
        On Error GoTo L1

        Dim strSQL As String = ""

        cboBranch.Items.Clear()
        cboBranch.Items.Add("All")

        strSQL = "Select Distinct Branch from TDS_DeducteeDetails Where AssesseeNo=" & lblAssesseeNo.Text _
                    & " And FormNo='24Q'"

        Dim rdr As SqlClient.SqlDataReader
        Dim rdrMySQL As MySql.Data.MySqlClient.MySqlDataReader
        ' The two back ends use different reader types but the same loop. Each reader is closed
        ' only after it has been read to the end.
        If blnIsMySql = False Then
            rdr = Connect.GetReader(strSQL)
            While rdr.Read
                ' Blank branches are left out, and so are null ones, because DBNull.ToString gives
                ' "". So "(Blank)" never comes from this list.
                If rdr!Branch.ToString <> "" Then
                    cboBranch.Items.Add(rdr!Branch.ToString)
                End If
            End While
            rdr.Close()
        Else
            rdrMySQL = Connect.GetReaderMysql(strSQL)
            While rdrMySQL.Read
                If rdrMySQL!Branch.ToString <> "" Then
                    cboBranch.Items.Add(rdrMySQL!Branch.ToString)
                End If
            End While
            rdrMySQL.Close()
        End If

L0:
        Exit Sub
' On failure the error is logged and reported, and the combo keeps whatever items were added
' before the error.
L1:
        LogError("Error at frmAnnualSalaryComputationFY1819 : LoadBranchCombo ")
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills the shared dtPAN with the assessee's 24Q deductees, sorted by name. It then turns them
    ''' into a drop-down cell type for the employee name cell (0,1). The query is one of four
    ''' variants: with or without a branch filter, and with or without hidden deductees.
    ''' </summary>
    Private Sub LoadDeducteeMaster()
        On Error GoTo L1

        Dim strSQL As String = ""

        ' "All", "" and "(Blank)" all mean no branch filter. Otherwise single quotes in the branch
        ' are doubled so the text can sit inside the SQL literal.
        If cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)" Then
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex," _
                        & "DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text _
                        & " And FormNo='24Q' " _
                        & " Order by DeducteeName"
            Else
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex," _
                        & "DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text _
                        & " And FormNo='24Q' And ISNULL(HideFlag,0)=0 Order by DeducteeName"
            End If
        Else
            If chkDeducteeListWithHiddenDeductee.Checked = True Then
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex," _
                        & "DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text _
                        & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' " _
                        & " Order by DeducteeName"
            Else
                strSQL = "Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex," _
                        & "DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =" & lblAssesseeNo.Text _
                        & " And FormNo='24Q' And Branch='" & cboBranch.Text.Replace("'", "''") & "' And ISNULL(HideFlag,0)=0 " _
                        & " Order by DeducteeName"
            End If
        End If

        ' The MySQL path builds its own query from the same two choices and ignores strSQL. strSQL
        ' is used only for SQL Server through Connect.GetTable.
        If blnIsMySql Then
            ' MySQL spells SQL Server's ISNULL as IFNULL: the same four lists, their values as parameters.
            Dim adp As New MySql.Data.MySqlClient.MySqlDataAdapter("Select ID, DeducteeName ,Branch, PAN, Status,ResStatus,PANVerified,Sex," _
                    & "DOB,Designation,JoiningDate,LeavingDate from TDS_DeducteeDetails Where AssesseeNo =@No And FormNo='24Q'" _
                    & If(cboBranch.Text = "All" Or cboBranch.Text = "" Or cboBranch.Text = "(Blank)", "", " And Branch=@Branch") _
                    & If(chkDeducteeListWithHiddenDeductee.Checked, "", " And IFNULL(HideFlag,0)=0") & " Order by DeducteeName", cnTPTDSMySql)
            ' Val turns the label text into a number for @No. @Branch is bound whether or not the
            ' query refers to it.
            adp.SelectCommand.Parameters.AddWithValue("@No", Val(lblAssesseeNo.Text))
            adp.SelectCommand.Parameters.AddWithValue("@Branch", cboBranch.Text)
            dtPAN = New DataTable
            adp.Fill(dtPAN)
        Else
            dtPAN = Connect.GetTable(strSQL)
        End If

        Dim cmb As New FarPoint.Win.Spread.CellType.ComboBoxCellType


        Dim cmbPANfy1718 As New FarPoint.Win.Spread.CellType.ComboBoxCellType


        Dim j As Integer

        cmb.Editable = False

        cmb.AutoSearch = FarPoint.Win.AutoSearch.MultipleCharacter
        cmb.AutoCompleteMode = Windows.Forms.AutoCompleteMode.SuggestAppend
        cmb.AutoCompleteSource = AutoCompleteSource.ListItems
        cmb.ListWidth = 300
        ' Set the maximum number of items to display at a time
        cmb.MaxDrop = 25

        Dim MyArr() As String
        Dim MyArrID() As String

        ' With zero rows this becomes ReDim (-1), which gives empty arrays, so the combo shows no
        ' names.
        ReDim MyArr(dtPAN.Rows.Count - 1)
        ReDim MyArrID(dtPAN.Rows.Count - 1)

        For j = 0 To dtPAN.Rows.Count - 1
            MyArr(j) = dtPAN.Rows(j)("DeducteeName").ToString
            MyArrID(j) = dtPAN.Rows(j)("ID").ToString
        Next

        ' Items and ItemData are parallel by index. With EditorValue set to ItemData, the cell's
        ' value is the deductee's ID while its text is the name. For example, if row 2 has ID 57,
        ' picking that name stores the value "57".
        cmb.Items = MyArr
        cmb.ItemData = MyArrID
        cmb.EditorValue = FarPoint.Win.Spread.CellType.EditorValue.ItemData

        ' SaveTransaction reads the Text of this cell, so it is the name, not the ID, that is
        ' written to EmployeeName.
        sprEntry_Sheet1.Cells(0, 1).CellType = cmb
L0:

        Exit Sub
L1:
        LogError("frmAnnualSalaryComputationFY1819 -LoadDeducteeMaster :")
        ReportErrors()
        Resume L0
    End Sub


    ''' <summary>
    ''' Makes sure the year's transaction table exists with every column SaveTransaction writes. On
    ''' MySQL it creates the table if it is absent and returns. On SQL Server it looks the name up
    ''' in information_schema; if found, it tries to add the newer columns, and otherwise it creates
    ''' the full table.
    ''' </summary>
    Private Sub CheckAnnualSalaryTDSTransactionTable()
        On Error GoTo L1

        Dim strSQL As String
        Dim strTableName As String

        ' A year text such as 2018-19 gives TDS_AnnualSalaryTDSTransaction_2018-19 here, and the
        ' MySQL branch below uses 2018_19.
        strTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text

        If blnIsMySql Then
            ' On MySQL the year's table is named with "_" for the "-" of the year, as 006 reads it
            ' (frmSalaryTDSComputation) and as 001 names its own annual tables, and is made in
            ' MySQL's form with the same columns as below.
            Connect.RunSql("CREATE TABLE IF NOT EXISTS `TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_") & "`(" _
                & "ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,ReturnType nvarchar(10) NULL,UpdationMode nvarchar(10) NULL," _
                & "EmployeeName nvarchar(150) NULL,Category nvarchar(20) NULL,PAN nvarchar(20) NULL,Designation nvarchar(50) NULL," _
                & "PeriodFrom nvarchar(20) NULL,PeriodTo nvarchar(20) NULL,SalaryAndAllow Double NULL,Perquisites Double NULL," _
                & "ProfitInLieu Double NULL,Allow10 Double NULL,CurrEmplrTaxableAmt Double NULL,PrevEmplrTaxableAmt Double NULL," _
                & "TotalSalaryIncome Double NULL,EntertainmentTax Double NULL,ProfTax Double NULL,OtherIncome Double NULL," _
                & "GrossTotalIncome Double NULL,Ded80CCE Double NULL,Ded80CCG Double NULL,DedChapVIA Double NULL," _
                & "TotalTaxableIncome Double NULL,TaxOnIncome Double NULL,Rebate87A Double NULL,TaxAfterRebate Double NULL," _
                & "Surcharge Double NULL,EduCess Double NULL,TotalTaxPayable Double NULL,Relief89 Double NULL,TaxAfterRelief Double NULL," _
                & "TDSCurrEmployer Double NULL,TDSPrevEmployer Double NULL,TotalTDS Double NULL,ExcessShortfall Double NULL," _
                & "WhetherHigherRate nvarchar(10) NULL,Branch nvarchar(50) NULL,PANFlag nvarchar(10) NULL,PANCounter nvarchar(10) NULL," _
                & "LastGrossTotalIncome Double NULL,SalDetRecNo bigint NULL,WhetherHRAClaim nvarchar(3) NULL," _
                & "PANOfLandlord1 nvarchar(20) NULL,NameOfLandlord1 nvarchar(500) NULL,PANOfLandlord2 nvarchar(20) NULL,NameOfLandlord2 nvarchar(500) NULL," _
                & "WhetherInterestPaidToLender nvarchar(3) NULL,PANOfLender1 nvarchar(20) NULL,NameOfLender1 nvarchar(500) NULL," _
                & "PANOfLender2 nvarchar(20) NULL,NameOfLender2 nvarchar(500) NULL," _
                & "WhetherContributionsPaidByTrusteesSuperannuationFund nvarchar(3) NULL,NameOfSuperannuationFund nvarchar(500) NULL," _
                & "DateFromWhichContributed nvarchar(20) NULL,DateToWhichContributed nvarchar(20) NULL,AmountOfContributionRepaid Double NULL," _
                & "AverageRateOfDeductionOfTax Double NULL,AmountOfTaxDeductedOnSuperannuationFund Double NULL," _
                & "GrossTotalIncomeIncludingContribution Double NULL,StandDeduction16ia Double NULL,PRIMARY KEY (ID))")
            ' Returns at this point, so the ALTER steps below never run on MySQL; an existing
            ' MySQL table is left as it is.
            Exit Sub
        End If

        ' The lookup returns the table name when the table exists, and its text is empty when no
        ' row matches.
        strSQL = "SELECT Table_name as TablesName from information_schema.tables where Table_name ='" & strTableName & "'"

        If Connect.Getsqlvalue(strSQL, Nothing).ToString <> "" Then
            ' Table Exists

            ' If supports Super Annuation Fund fields add field

            On Error Resume Next
            ' From here on, errors go to the next line instead of L1, so an ALTER that fails
            ' because a column already exists does not stop the method. SQL Server applies a
            ' multi-column ADD as one statement, so if any of these columns exists, none of this
            ' group is added.
            strSQL = "Alter Table [" & strTableName & "] Add [WhetherHRAClaim] [nvarchar](3) NULL," _
                        & "[PANOfLandlord1] [nvarchar](20) NULL," _
                        & "[NameOfLandlord1] [nvarchar](max) NULL," _
                        & "[PANOfLandlord2] [nvarchar](20) NULL," _
                        & "[NameOfLandlord2] [nvarchar](max) NULL," _
                        & "[WhetherInterestPaidToLender] [nvarchar](3) NULL," _
                        & "[PANOfLender1] [nvarchar](20) NULL," _
                        & "[NameOfLender1] [nvarchar](max) NULL," _
                        & "[PANOfLender2] [nvarchar](20) NULL," _
                        & "[NameOfLender2] [nvarchar](max) NULL," _
                        & "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," _
                        & "[NameOfSuperannuationFund] [nvarchar](max) NULL," _
                        & "[DateFromWhichContributed] [nvarchar](20) NULL," _
                        & "[DateToWhichContributed] [nvarchar](20) NULL," _
                        & "[AmountOfContributionRepaid] [float] NULL," _
                        & "[AverageRateOfDeductionOfTax] [float] NULL," _
                        & "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," _
                        & "[GrossTotalIncomeIncludingContribution] [float] NULL"

            Connect.RunSqlResumeNext(strSQL)


            ' StandDeduction16ia is added in its own statement, so its result does not depend on
            ' the group above.
            strSQL = "Alter Table " & strTableName & " Add [StandDeduction16ia] [float] NULL"
            Connect.RunSqlResumeNext(strSQL)


            Exit Sub
        End If

        ' Builds the full SQL Server table: an identity ID starting at 1 as the clustered primary
        ' key named PK_<table>, plus the same columns as the MySQL layout. Here text columns use
        ' nvarchar(max) where MySQL uses 500, and numbers use float.
        strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" _
                & "[ID] [bigint] IDENTITY(1,1) NOT NULL," _
                & "[AssesseeNo] [bigint] NULL," _
                & "[ReturnType] [nvarchar](10) NULL," _
                & "[UpdationMode] [nvarchar](10) NULL," _
                & "[EmployeeName] [nvarchar](150) NULL," _
                & "[Category] [nvarchar](20) NULL," _
                & "[PAN] [nvarchar](20) NULL," _
                & "[Designation] [nvarchar](50) NULL," _
                & "[PeriodFrom] [nvarchar](20) NULL," _
                & "[PeriodTo] [nvarchar](20) NULL," _
                & "[SalaryAndAllow] [float] NULL," _
                & "[Perquisites] [float] NULL," _
                & "[ProfitInLieu] [float] NULL," _
                & "[Allow10] [float] NULL," _
                & "[CurrEmplrTaxableAmt] [float] NULL," _
                & "[PrevEmplrTaxableAmt] [float] NULL," _
                & "[TotalSalaryIncome] [float] NULL," _
                & "[EntertainmentTax] [float] NULL," _
                & "[ProfTax] [float] NULL," _
                & "[OtherIncome] [float] NULL," _
                & "[GrossTotalIncome] [float] NULL," _
                & "[Ded80CCE] [float] NULL," _
                & "[Ded80CCG] [float] NULL," _
                & "[DedChapVIA] [float] NULL," _
                & "[TotalTaxableIncome] [float] NULL," _
                & "[TaxOnIncome] [float] NULL," _
                & "[Rebate87A] [float] NULL," _
                & "[TaxAfterRebate] [float] NULL," _
                & "[Surcharge] [float] NULL," _
                & "[EduCess] [float] NULL," _
                & "[TotalTaxPayable] [float] NULL," _
                & "[Relief89] [float] NULL," _
                & "[TaxAfterRelief] [float] NULL," _
                & "[TDSCurrEmployer] [float] NULL," _
                & "[TDSPrevEmployer] [float] NULL," _
                & "[TotalTDS] [float] NULL," _
                & "[ExcessShortfall] [float] NULL," _
                & "[WhetherHigherRate] [nvarchar](10) NULL," _
                & "[Branch] [nvarchar](50) NULL," _
                & "[PANFlag] [nvarchar](10) NULL," _
                & "[PANCounter] [nvarchar](10) NULL," _
                & "[LastGrossTotalIncome] [float] NULL," _
                & "[SalDetRecNo] [bigint] NULL," _
                & "[WhetherHRAClaim] [nvarchar](3) NULL," _
                & "[PANOfLandlord1] [nvarchar](20) NULL," _
                & "[NameOfLandlord1] [nvarchar](max) NULL," _
                & "[PANOfLandlord2] [nvarchar](20) NULL," _
                & "[NameOfLandlord2] [nvarchar](max) NULL," _
                & "[WhetherInterestPaidToLender] [nvarchar](3) NULL," _
                & "[PANOfLender1] [nvarchar](20) NULL," _
                & "[NameOfLender1] [nvarchar](max) NULL," _
                & "[PANOfLender2] [nvarchar](20) NULL," _
                & "[NameOfLender2] [nvarchar](max) NULL," _
                & "[WhetherContributionsPaidByTrusteesSuperannuationFund] [nvarchar](3) NULL," _
                & "[NameOfSuperannuationFund] [nvarchar](max) NULL," _
                & "[DateFromWhichContributed] [nvarchar](20) NULL," _
                & "[DateToWhichContributed] [nvarchar](20) NULL," _
                & "[AmountOfContributionRepaid] [float] NULL," _
                & "[AverageRateOfDeductionOfTax] [float] NULL," _
                & "[AmountOfTaxDeductedOnSuperannuationFund] [float] NULL," _
                & "[GrossTotalIncomeIncludingContribution] [float] NULL," _
                & "[StandDeduction16ia] [float] NULL," _
                & "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " _
                & "([ID] ASC  )" _
                & "WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " _
                & "ON [PRIMARY]) " _
                & "ON [PRIMARY]"

        Connect.RunSql(strSQL)

L0:
        Exit Sub
L1:
        LogError("Error at frmAnnualSalaryComputationFY1819 : CheckAnnualSalaryTDSTransactionTable ")
        ReportErrors()
        Resume L0
    End Sub

    ''' <summary>
    ''' In the save confirmation box, Y saves through btnF5_Click, while N or Escape cancels without
    ''' saving. Both hide the box and re-enable the grid, and any other key is ignored.
    ''' </summary>
    Private Sub txtSave_KeyDown(sender As Object, e As KeyEventArgs) Handles txtSave.KeyDown
        If e.KeyCode = Keys.Y Then
            btnF5_Click(sender, e)
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True

        ElseIf e.KeyCode = Keys.N Or e.KeyCode = Keys.Escape Then
            grpSaveTransaction.Visible = False
            sprEntry.Enabled = True

        End If

    End Sub

    Private Sub btnF5_Click(sender As Object, e As EventArgs) Handles btnF5.Click
        SaveTransaction()
    End Sub

    ''' <summary>
    ''' Checks the name, category, Period From and Period To cells in that order. At the first blank
    ''' one it shows a message, puts the cursor on that cell and stops, so nothing is written.
    ''' </summary>
    Private Sub SaveTransaction()
        On Error GoTo L1

        If sprEntry_Sheet1.Cells(0, 1).Text = "" Then
            MsgBox("Please check whether you have Selected Name of Deductee or Not before Saving the Transaction", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(0, 1)
            Exit Sub
        End If

        If sprEntry_Sheet1.Cells(1, 1).Text = "" Then
            MsgBox("Employee Category not selected", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(1, 1)
            Exit Sub
        End If


        If sprEntry_Sheet1.Cells(4, 1).Text = "" Then
            MsgBox("Period From not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(4, 1)
            Exit Sub
        End If

        If sprEntry_Sheet1.Cells(5, 1).Text = "" Then
            MsgBox("Period To not given", MsgBoxStyle.Information)
            sprEntry.Focus()
            sprEntry_Sheet1.SetActiveCell(5, 1)
            Exit Sub
        End If

        ''Check if table with columns name of whether PAN of Flat No 1 etc..

        CheckAnnualSalaryTDSTransactionTable()

        'Save Sheet1

        Dim strSQL As String
        Dim strTableName As String

        Dim lngMCount As Long = 0

        ' Cell (10,5) holds the ID of the record being edited. If it is blank or not numeric, Val
        ' gives 0, which matches no identity value, so a new row is created.
        lngMCount = Val(sprEntry_Sheet1.Cells(10, 5).Value)

        strTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text
        ' The MySQL name uses "_" in place of "-" in the year, matching the name
        ' CheckAnnualSalaryTDSTransactionTable creates there.
        If blnIsMySql Then strTableName = "TDS_AnnualSalaryTDSTransaction_" & lblFY.Text.Replace("-", "_")
        strSQL = "Select * From " & strTableName & " Where ID =" & lngMCount

        ' Select * gives a table with the full schema and zero or one row. The same SELECT text is
        ' then passed to UpdateDataSet to write it back.
        Dim dt As DataTable = Connect.GetTable(strSQL)

        Dim dR As DataRow

        If dt.Rows.Count = 0 Then
            dR = dt.NewRow
        Else
            dR = dt.Rows(0)
        End If

        dR!AssesseeNo = Val(lblAssesseeNo.Text)
        dR!ReturnType = lblReturnType.Text

        dR!EmployeeName = sprEntry_Sheet1.Cells(0, 1).Text
        ' Only the first character of the selected category text is stored.
        dR!Category = Microsoft.VisualBasic.Left(sprEntry_Sheet1.Cells(1, 1).Text, 1)
        dR!PAN = sprEntry_Sheet1.Cells(2, 1).Text
        dR!Designation = sprEntry_Sheet1.Cells(3, 1).Text
        dR!PeriodFrom = sprEntry_Sheet1.Cells(4, 1).Text
        dR!PeriodTo = sprEntry_Sheet1.Cells(5, 1).Text
        ' Each Val reads the leading number of the cell's value, so "1500abc" gives 1500 and
        ' non-numeric text gives 0.
        dR!SalaryAndAllow = Val(sprEntry_Sheet1.Cells(6, 1).Value)   'In this Case Grosscome amount
        dR!Perquisites = Val(sprEntry_Sheet1.Cells(7, 1).Value)
        dR!ProfitInLieu = Val(sprEntry_Sheet1.Cells(8, 1).Value)
        dR!Allow10 = Val(sprEntry_Sheet1.Cells(9, 1).Value)
        dR!CurrEmplrTaxableAmt = Val(sprEntry_Sheet1.Cells(10, 1).Value)
        dR!PrevEmplrTaxableAmt = Val(sprEntry_Sheet1.Cells(11, 1).Value)  'In this Case Deduction u/s 16(i) 


        ' The grid is read column by column: column 1 rows 0-11, column 3 rows 0-11, column 5 rows
        ' 0-11 (row 10 is the record ID), column 7 rows 0-10, and column 9 rows 0-10.
        dR!TotalSalaryIncome = Val(sprEntry_Sheet1.Cells(0, 3).Value)

        dR!StandDeduction16ia = Val(sprEntry_Sheet1.Cells(1, 3).Value)  'On 22/03/2019

        dR!EntertainmentTax = Val(sprEntry_Sheet1.Cells(2, 3).Value)   ' it is after   salaried TotatTaxableIncome
        dR!ProfTax = Val(sprEntry_Sheet1.Cells(3, 3).Value)
        dR!OtherIncome = Val(sprEntry_Sheet1.Cells(4, 3).Value)
        dR!GrossTotalIncome = Val(sprEntry_Sheet1.Cells(5, 3).Value)
        dR!Ded80CCE = Val(sprEntry_Sheet1.Cells(6, 3).Value)
        ' Ded80CCG is always stored as 0 and is not read from the grid.
        dR!Ded80CCG = 0
        dR!DedChapVIA = Val(sprEntry_Sheet1.Cells(7, 3).Value)
        dR!TotalTaxableIncome = Val(sprEntry_Sheet1.Cells(8, 3).Value)
        dR!TaxOnIncome = Val(sprEntry_Sheet1.Cells(9, 3).Value)
        dR!Rebate87A = Val(sprEntry_Sheet1.Cells(10, 3).Value)
        dR!TaxAfterRebate = Val(sprEntry_Sheet1.Cells(11, 3).Value)
        dR!Surcharge = Val(sprEntry_Sheet1.Cells(0, 5).Value)
        dR!EduCess = Val(sprEntry_Sheet1.Cells(1, 5).Value)
        dR!TotalTaxPayable = Val(sprEntry_Sheet1.Cells(2, 5).Value)
        dR!Relief89 = Val(sprEntry_Sheet1.Cells(3, 5).Value)
        dR!TaxAfterRelief = Val(sprEntry_Sheet1.Cells(4, 5).Value)
        dR!TDSCurrEmployer = Val(sprEntry_Sheet1.Cells(5, 5).Value)
        dR!TDSPrevEmployer = Val(sprEntry_Sheet1.Cells(6, 5).Value)
        dR!TotalTDS = Val(sprEntry_Sheet1.Cells(7, 5).Value)
        dR!ExcessShortfall = Val(sprEntry_Sheet1.Cells(8, 5).Value)
        dR!WhetherHigherRate = sprEntry_Sheet1.Cells(9, 5).Text

        ' With the "All" filter, the branch comes from grid cell (11,5); any other filter text,
        ' including blank, is stored as the branch.
        If cboBranch.Text = "All" Then
            dR!Branch = sprEntry_Sheet1.Cells(11, 5).Text
        Else
            dR!Branch = cboBranch.Text
        End If

        dR!PANFlag = sprEntry_Sheet1.Cells(7, 9).Text
        dR!PANCounter = sprEntry_Sheet1.Cells(8, 9).Text


        ' These two fields are written only for "Revised" returns. For other types a new row
        ' leaves them null and an existing row keeps its old values.
        If lblReturnType.Text = "Revised" Then
            dR!UpdationMode = cboUpdationMode.Text    ''On 08/11/2017
            dR!LastGrossTotalIncome = Val(sprEntry_Sheet1.Cells(9, 9).Value)   ''On 20/11/2018
        End If


        dR!SalDetRecNo = Val(sprEntry_Sheet1.Cells(10, 9).Value)

        dR!WhetherHRAClaim = sprEntry_Sheet1.Cells(0, 7).Text.Trim
        dR!PANOfLandlord1 = sprEntry_Sheet1.Cells(1, 7).Text.Trim
        dR!NameOfLandlord1 = sprEntry_Sheet1.Cells(2, 7).Text.Trim
        dR!PANOfLandlord2 = sprEntry_Sheet1.Cells(3, 7).Text.Trim
        dR!NameOfLandlord2 = sprEntry_Sheet1.Cells(4, 7).Text.Trim
        dR!WhetherInterestPaidToLender = sprEntry_Sheet1.Cells(5, 7).Text.Trim
        dR!PANOfLender1 = sprEntry_Sheet1.Cells(6, 7).Text.Trim
        dR!NameOfLender1 = sprEntry_Sheet1.Cells(7, 7).Text.Trim
        dR!PANOfLender2 = sprEntry_Sheet1.Cells(8, 7).Text.Trim
        dR!NameOfLender2 = sprEntry_Sheet1.Cells(9, 7).Text.Trim
        dR!WhetherContributionsPaidByTrusteesSuperannuationFund = sprEntry_Sheet1.Cells(10, 7).Text.Trim
        dR!NameOfSuperannuationFund = sprEntry_Sheet1.Cells(0, 9).Text.Trim
        dR!DateFromWhichContributed = sprEntry_Sheet1.Cells(1, 9).Text.Trim
        dR!DateToWhichContributed = sprEntry_Sheet1.Cells(2, 9).Text.Trim
        dR!AmountOfContributionRepaid = Val(sprEntry_Sheet1.Cells(3, 9).Value)
        dR!AverageRateOfDeductionOfTax = Val(sprEntry_Sheet1.Cells(4, 9).Value)
        dR!AmountOfTaxDeductedOnSuperannuationFund = Val(sprEntry_Sheet1.Cells(5, 9).Value)
        dR!GrossTotalIncomeIncludingContribution = Val(sprEntry_Sheet1.Cells(6, 9).Value)

        ' Only a new row is added. An existing row was changed in place, so it is already marked
        ' modified for the update.
        If dt.Rows.Count = 0 Then dt.Rows.Add(dR)

        Connect.UpdateDataSet(strSQL, dt)

        ' The entry is cleared only after a successful write. On an error the code jumps to L1
        ' first, so the entered values stay on screen.
        ClearTransaction()

L0:
        Exit Sub
L1:
        ' Errors are logged and reported, and the method then exits through L0.
        LogError("Error at frmAnnualSalaryComputationFY1819 : SaveTransaction ")
        ReportErrors()
        Resume L0
    End Sub

End Class
