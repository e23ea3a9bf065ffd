' Saves the grid-entered schedules of the form into one database table per schedule, prepares the
' Crystal Reports document used for printing, and adds small grid and text-box conveniences. Each
' SaveForm13… method first calls its matching check…Table method so the target table exists on
' either SQL Server or MySQL. It then snapshots the rows stored for the current assessee and
' assessment year, deletes them, and inserts one row per non-empty grid row through UpdateDataSet.
' That snapshot goes to Connect.RestoreRows when the update reports failure or an error follows a
' successful delete. Every query is keyed by lblAssesseeNo and cboAssessmentYear, so both must be
' filled before a save runs.
#Region "Imports"

Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

#End Region

Partial Public Class frmForm13
    Inherits Form

    ''' <summary>
    ''' Replaces the stored rent schedule for the current assessee and year with the rows in
    ''' sprRent, column 0 as Name and column 1 as EstimatedAmount. The steps are: snapshot, delete,
    ''' rebuild, update, and restore the snapshot on failure. The save is delete-then-insert rather
    ''' than an in-place edit, so a grid row removed on screen disappears from the table too.
    ''' </summary>
    Private Sub SaveForm13Rents()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        ' The connection check runs before anything else because every later step reads or writes
        ' the database.
        Call CheckDatabaseConnection()

        ' The table must exist before the snapshot select and the delete run against it. On a
        ' fresh database without this call, both statements would hit a missing table.
        Call checkForm13RentsTable()

        ' The assessee number goes in unquoted and is compared as a number, so lblAssesseeNo must
        ' hold numeric text. Single quotes in the year are doubled so the literal stays closed: a
        ' year typed as A'B becomes 'A''B'.
        strSQL = "delete From TDS_Form13Rents Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' The snapshot reuses the delete's WHERE clause by swapping the leading verb, so it
        ' captures exactly the rows the delete will remove. It has to be read before the delete,
        ' or there would be nothing left to restore.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        ' The flag records whether the delete reported success. The error handler restores the
        ' snapshot only when this is True, so a failure before or during the delete does not put
        ' back rows that were never removed.
        Dim blnDeleted As Boolean = RunSql(strSQL)

        ' The same key is queried again after the delete. This query is also the statement handed
        ' to UpdateDataSet and RestoreRows, so it has to match the table and filter exactly.
        strSQL = "Select * From TDS_Form13Rents Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        ' The returned table supplies the column schema that NewRow needs below. New rows are
        ' appended to it rather than built from scratch.
        dtTable = GetTable(strSQL)
        ' NonEmptyRowCount bounds the loop, so blank rows left at the end of the grid are not
        ' saved. With three filled rows the loop runs for i = 0, 1 and 2.
        For i As Integer = 0 To sprRent_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            ' Val turns the label text into a number for the bigint column, reading leading digits
            ' only: "1205" gives 1205.
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = cboAssessmentYear.Text
            dtRow("Name") = sprRent_Sheet1.Cells(i, 0).Text
            ' Val reads the amount up to the first character it cannot parse, so a cell showing
            ' "2,500" as text is stored as 2, and an empty cell as 0.
            dtRow("EstimatedAmount") = Val(sprRent_Sheet1.Cells(i, 1).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' A False result from UpdateDataSet means the new rows were not written. The snapshot is
        ' then replayed through the select statement so the assessee keeps the previous schedule
        ' instead of none.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        ' The message names the method so a user report shows which schedule failed.
        MsgBox("Error at frmForm13 : SaveForm13Rents " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' strSQL here is the delete text if the error came before the select was built, and the
        ' select text afterwards. The restore runs only when the delete has already succeeded.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13Rents exists on the active engine. The columns created here must match the
    ''' names SaveForm13Rents writes: AssesseeNo, AY, Name and EstimatedAmount.
    ''' </summary>
    Private Sub checkForm13RentsTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13Rents"
        Dim strSQL As String

        ' SQL Server has no CREATE TABLE IF NOT EXISTS here, so existence is tested through
        ' sys.Tables first. MySQL takes the guarded form in the Else branch.
        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            ' Any row means the table is already there. The reader is closed before leaving
            ' because an open reader can block later commands on the same connection.
            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            ' The reader is closed before the CREATE runs, for the same reason as above.
            DR.Close()
            ' On SQL Server, Name is nvarchar(max) and amounts are float. AY allows ten
            ' characters, so a longer year string would not fit.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[EstimatedAmount] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            ' The MySQL layout caps Name at 500 characters and stores amounts as Double. It is
            ' otherwise the same column set as the SQL Server branch.
            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(10) NULL," &
                "Name nvarchar(500) NULL," &
                "EstimatedAmount Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13RentsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Same snapshot, delete, rebuild and restore sequence as SaveForm13Rents, applied to the
    ''' contract grid with five columns. Name, Date, Nature and Date1 are stored as the cells'
    ''' display text, and only Sums is parsed with Val.
    ''' </summary>
    Private Sub SaveForm13Contract()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm13ContractTable()

        ' Same key as the rent save. The doubled quotes keep a year containing an apostrophe
        ' inside its literal.
        strSQL = "delete From TDS_Form13Contract Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot taken before the delete so RestoreRows has the prior contract rows.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        ' Gates the restore in the error handler.
        Dim blnDeleted As Boolean = RunSql(strSQL)

        strSQL = "Select * From TDS_Form13Contract Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtTable = GetTable(strSQL)
        ' Columns 0 to 4 of sprContract map in order to Name, Date, Nature, Date1 and Sums.
        For i As Integer = 0 To sprContract_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("Name") = sprContract_Sheet1.Cells(i, 0).Text
            dtRow("AY") = cboAssessmentYear.Text
            ' Dates are copied as text, not parsed, matching the nvarchar(20) Date and Date1
            ' columns. A date string longer than 20 characters would not fit.
            dtRow("Date") = sprContract_Sheet1.Cells(i, 1).Text
            dtRow("Nature") = sprContract_Sheet1.Cells(i, 2).Text
            dtRow("Date1") = sprContract_Sheet1.Cells(i, 3).Text
            ' Val stops at the first non-numeric character, so a sum typed as "10,000" is stored
            ' as 10.
            dtRow("Sums") = Val(sprContract_Sheet1.Cells(i, 4).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' On a failed update the old contract rows are written back through the same select.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : SaveForm13Contract " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        ' Restores only after a successful delete.
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Ensures TDS_Form13Contract exists, with the seven columns SaveForm13Contract fills. AY is
    ''' twenty characters wide here, unlike the ten used by the other schedule tables.
    ''' </summary>
    Private Sub checkForm13ContractTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13Contract"
        Dim strSQL As String

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            ' An existing table ends the check. The reader is closed on both paths.
            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            DR.Close()
            ' Date and Date1 are text columns, so no date conversion happens on save or on the
            ' database side.
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](20) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[Date] [nvarchar](20) NULL," &
                "[Nature] [nvarchar](max) NULL," &
                "[Date1] [nvarchar](20) NULL," &
                "[Sums] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            ' The MySQL form is guarded by IF NOT EXISTS, so repeating it on every save leaves an
            ' existing table untouched.
            strSQL = "CREATE TABLE IF NOT EXISTS  " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(20) NULL," &
                "Name nvarchar(500) NULL," &
                "Date nvarchar(20) NULL," &
                 "Nature nvarchar(500) NULL," &
                "Date1 nvarchar(20) NULL," &
                "Sums Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13ContractTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Saves sprImmovableProperty into TDS_Form13IP with the same two-column layout and sequence as
    ''' SaveForm13Rents.
    ''' </summary>
    Private Sub SaveForm13IP()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm13IPTable()

        strSQL = "delete From TDS_Form13IP Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot of the current immovable-property rows, read before the delete.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(strSQL)

        strSQL = "Select * From TDS_Form13IP Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtTable = GetTable(strSQL)
        ' Columns 0 and 1 become Name and EstimatedAmount.
        For i As Integer = 0 To sprImmovableProperty_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = cboAssessmentYear.Text
            dtRow("Name") = sprImmovableProperty_Sheet1.Cells(i, 0).Text
            dtRow("EstimatedAmount") = Val(sprImmovableProperty_Sheet1.Cells(i, 1).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' A failed update puts the snapshot back.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : SaveForm13IP " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Creates TDS_Form13IP when missing, with the same columns as the rent table.
    ''' </summary>
    Private Sub checkForm13IPTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13IP"
        Dim strSQL As String

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            ' The table already exists, so there is nothing to create.
            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            DR.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[EstimatedAmount] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(10) NULL," &
                "Name nvarchar(500) NULL," &
                "EstimatedAmount Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13IPTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Saves sprNotInsuranceCommission into TDS_Form13NotInsuranceCommission, following the
    ''' rent-save sequence.
    ''' </summary>
    Private Sub SaveForm13NotInsuranceCommission()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm13NotInsuranceCommissionTable()

        strSQL = "delete From TDS_Form13NotInsuranceCommission Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot taken before the delete for use by RestoreRows.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(strSQL)

        strSQL = "Select * From TDS_Form13NotInsuranceCommission Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtTable = GetTable(strSQL)
        ' Only rows up to the last non-empty one are written.
        For i As Integer = 0 To sprNotInsuranceCommission_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = cboAssessmentYear.Text
            dtRow("Name") = sprNotInsuranceCommission_Sheet1.Cells(i, 0).Text
            dtRow("EstimatedAmount") = Val(sprNotInsuranceCommission_Sheet1.Cells(i, 1).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' Restores the prior rows if the update fails.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : SaveForm13NotInsuranceCommission " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Creates TDS_Form13NotInsuranceCommission when missing, using the two-field schedule layout.
    ''' </summary>
    Private Sub checkForm13NotInsuranceCommissionTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13NotInsuranceCommission"
        Dim strSQL As String

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            DR.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[EstimatedAmount] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            strSQL = "CREATE TABLE IF NOT EXISTS  " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(10) NULL," &
                "Name nvarchar(500) NULL," &
                "EstimatedAmount Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13NotInsuranceCommissionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Saves sprFees into TDS_Form13Fees, following the rent-save sequence. Its table check is
    ''' checkForm13FeesTable.
    ''' </summary>
    Private Sub SaveForm13Fees()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm13FeesTable()

        strSQL = "delete From TDS_Form13Fees Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot of the stored fee rows, read before they are deleted.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(strSQL)

        strSQL = "Select * From TDS_Form13Fees Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtTable = GetTable(strSQL)
        ' Column 0 gives the name and column 1 the amount.
        For i As Integer = 0 To sprFees_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = cboAssessmentYear.Text
            dtRow("Name") = sprFees_Sheet1.Cells(i, 0).Text
            dtRow("EstimatedAmount") = Val(sprFees_Sheet1.Cells(i, 1).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' On failure, the earlier fee rows are restored.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : SaveForm13Fees " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub


    ''' <summary>
    ''' Saves sprLotteryCommission into TDS_Form13LotteryCommission, following the rent-save
    ''' sequence.
    ''' </summary>
    Private Sub SaveForm13LotteryCommission()
        On Error GoTo ErrorHandler
        Dim strSQL As String
        Dim dtTable As New DataTable
        Dim dtRow As DataRow
        Dim blnNewRecord As Boolean = False

        Call CheckDatabaseConnection()

        Call checkForm13LotteryCommissionTable()

        strSQL = "delete From TDS_Form13LotteryCommission Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"
        ' Snapshot read before the delete.
        Dim dtOld As DataTable = GetTable(Replace(strSQL, "delete From", "Select * From"))
        Dim blnDeleted As Boolean = RunSql(strSQL)

        strSQL = "Select * From TDS_Form13LotteryCommission Where AssesseeNo = " & lblAssesseeNo.Text & " And AY ='" & Replace(cboAssessmentYear.Text, "'", "''") & "'"

        dtTable = GetTable(strSQL)
        ' Each non-empty grid row becomes one inserted record.
        For i As Integer = 0 To sprLotteryCommission_Sheet1.NonEmptyRowCount - 1
            dtRow = dtTable.NewRow
            dtRow("AssesseeNo") = Val(lblAssesseeNo.Text)
            dtRow("AY") = cboAssessmentYear.Text
            dtRow("Name") = sprLotteryCommission_Sheet1.Cells(i, 0).Text
            dtRow("EstimatedAmount") = Val(sprLotteryCommission_Sheet1.Cells(i, 1).Value)
            dtTable.Rows.Add(dtRow)
        Next
        ' A failed update triggers the restore.
        If UpdateDataSet(strSQL, dtTable) = False Then Connect.RestoreRows(strSQL, dtOld)

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : SaveForm13LotteryCommission " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        If blnDeleted Then Connect.RestoreRows(strSQL, dtOld)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Creates TDS_Form13LotteryCommission when missing, with the two-field layout.
    ''' </summary>
    Private Sub checkForm13LotteryCommissionTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13LotteryCommission"
        Dim strSQL As String

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            DR.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[EstimatedAmount] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            strSQL = "CREATE TABLE IF NOT EXISTS  " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(10) NULL," &
                "Name nvarchar(500) NULL," &
                "EstimatedAmount Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13LotteryCommissionTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub


    ''' <summary>
    ''' Creates TDS_Form13Fees when missing. It is called at the start of SaveForm13Fees.
    ''' </summary>
    Private Sub checkForm13FeesTable()
        On Error GoTo ErrorHandler

        Dim strTable As String = "TDS_Form13Fees"
        Dim strSQL As String

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name ='" & strTable & "'"
            Dim DR As SqlDataReader

            DR = GetReader(strSQL)

            If DR.HasRows = True Then
                DR.Close()
                Exit Sub
            End If
            DR.Close()
            strSQL = "CREATE TABLE [dbo].[" & strTable & "](" &
                "[AssesseeNo] [bigint] NOT NULL," &
                "[AY] [nvarchar](10) NULL," &
                "[Name] [nvarchar](max) NULL," &
                "[EstimatedAmount] [float] NULL" &
                ") ON [PRIMARY]"
            RunSqlResumeNext(strSQL)
        Else

            strSQL = "CREATE TABLE IF NOT EXISTS " & strTable & "(AssesseeNo bigint NOT NULL," &
                "AY nvarchar(10) NULL," &
                "Name nvarchar(500) NULL," &
                "EstimatedAmount Double NULL" & ")"
            RunSqlResumeNext(strSQL)
        End If

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13: checkForm13FeesTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub


    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Builds the report for printing. It checks the licence, saves changed margins, loads
    ''' FormNo13.rpt from the Reports folder beside the executable, fills it through Populate13,
    ''' sets A4 paper and the margins, then shows frmPrint. ReportToView is replaced on each click,
    ''' so the previous report object is not reused.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As EventArgs) Handles btnPrint.Click
        On Error GoTo ErrorHandler
        Dim crMargins As PageMargins
        ' The early exit applies only when blnETDSStandard is False, the licence type is
        ' LIC_VERSION and the product is ETDS_STANDARD. Every other combination goes on to build
        ' the report.
        If blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is TaxPro e-TDS. Preview / Print available in TaxPro e-TDS Professional and TaxPro e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If
        ' Margins are stored under the key "Form13" only when blnMarginChange is set, so an
        ' unchanged form does not rewrite them on every print.
        If blnMarginChange = True Then
            AddUpdateMargin("Form13", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument
        ReportToView.Load(Application.StartupPath & "\Reports\FormNo13.rpt", OpenReportMethod.OpenReportByDefault)

        ' The report must be loaded before Populate13 runs, because it fills the document just
        ' assigned to ReportToView.
        Call Populate13()

        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        crMargins = ReportToView.PrintOptions.PageMargins
        ' Crystal Reports page margins are in twips, and one millimetre is about 56.7 twips. A
        ' left margin typed as 10 therefore becomes 567 twips.
        crMargins.leftMargin = Val(txtLeft.Text) * 56.7
        crMargins.topMargin = Val(txtTop.Text) * 56.7

        ' The margin changes take effect on the report only once they are applied back to
        ' PrintOptions.
        ReportToView.PrintOptions.ApplyPageMargins(crMargins)

        frmPrint.Show()

ExitHandler:
        Exit Sub
ErrorHandler:
        MsgBox("Error at frmForm13 : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' The Enter handlers below select a box's whole text when it gains focus, so typing replaces
    ''' the old value instead of inserting into it.
    ''' </summary>
    Private Sub txtAddress_Enter(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAddress.Enter
        txtAddress.SelectAll()
    End Sub

    Private Sub txtAddress1_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAddress1.Enter
        txtAddress1.SelectAll()
    End Sub

    Private Sub txtAddress2_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAddress2.Enter
        txtAddress2.SelectAll()
    End Sub

    Private Sub txtAnn1Place_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnn1Place.Enter
        txtAnn1Place.SelectAll()
    End Sub

    Private Sub txtAnnexIIDate_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnnexIIDate.Enter
        txtAnnexIIDate.SelectAll()
    End Sub

    Private Sub txtAnnexIIDesignation_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnnexIIDesignation.Enter
        txtAnnexIIDesignation.SelectAll()
    End Sub

    Private Sub txtAnnexIIFullName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnnexIIFullName.Enter
        txtAnnexIIFullName.SelectAll()
    End Sub

    Private Sub txtAnnIAddI_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnnIAddI.Enter
        txtAnnIAddI.SelectAll()
    End Sub

    Private Sub txtAnnIAddII_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAnnIAddII.Enter
        txtAnnIAddII.SelectAll()
    End Sub

    Private Sub txtAssessingOfficer_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtAssessingOfficer.Enter
        txtAssessingOfficer.SelectAll()
    End Sub

    Private Sub txtDate_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtDate.Enter
        txtDate.SelectAll()
    End Sub

    Private Sub txtExemptIncomeDetails_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtExemptIncomeDetails.Enter
        txtExemptIncomeDetails.SelectAll()
    End Sub

    Private Sub txtGoodsRate_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtGoodsRate.Enter
        txtGoodsRate.SelectAll()
    End Sub

    Private Sub txtITOffice_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtITOffice.Enter
        txtITOffice.SelectAll()
    End Sub

    ''' <summary>
    ''' txtLeft and txtTop hold the print margins in millimetres that btnPrint_Click converts to
    ''' twips.
    ''' </summary>
    Private Sub txtLeft_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtLeft.Enter
        txtLeft.SelectAll()
    End Sub

    Private Sub txtName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtName.Enter
        txtName.SelectAll()
    End Sub

    Private Sub txtPAN_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtPAN.Enter
        txtPAN.SelectAll()
    End Sub

    Private Sub txtplace_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtplace.Enter
        txtplace.SelectAll()
    End Sub

    Private Sub txtRate_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtRate.Enter
        txtRate.SelectAll()
    End Sub

    Private Sub txtResidentialStatus_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtResidentialStatus.Enter
        txtResidentialStatus.SelectAll()
    End Sub

    Private Sub txtSellerAddress_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSellerAddress.Enter
        txtSellerAddress.SelectAll()
    End Sub

    Private Sub txtSellerName_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtSellerName.Enter
        txtSellerName.SelectAll()
    End Sub

    Private Sub txtStatus_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtStatus.Enter
        txtStatus.SelectAll()
    End Sub

    Private Sub txtTAN_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTAN.Enter
        txtTAN.SelectAll()
    End Sub

    Private Sub txtTaxToBePaid_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTaxToBePaid.Enter
        txtTaxToBePaid.SelectAll()
    End Sub

    Private Sub txtTop_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTop.Enter
        txtTop.SelectAll()
    End Sub

    Private Sub txtTotalIncome_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTotalIncome.Enter
        txtTotalIncome.SelectAll()
    End Sub

    Private Sub txtTotalTax_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtTotalTax.Enter
        txtTotalTax.SelectAll()
    End Sub

    Private Sub txtVerificationTrust_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtVerificationTrust.Enter
        txtVerificationTrust.SelectAll()
    End Sub

    Private Sub txtVerificationTrustee_Enter(ByVal sender As Object, ByVal e As EventArgs) Handles txtVerificationTrustee.Enter
        txtVerificationTrustee.SelectAll()
    End Sub

    ''' <summary>
    ''' The Advance handlers below add one row when the user moves forward past a grid's last cell,
    ''' giving the cursor a blank row to enter. A sheet with 5 rows grows to 6. Rows added this way
    ''' that stay blank at the end are not counted by NonEmptyRowCount, so the save methods skip
    ''' them.
    ''' </summary>
    Private Sub sprAnnIA_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprAnnIA.Advance
        If e.AdvanceNext = True Then
            ' Only forward movement grows the sheet. Moving backward past the first cell adds
            ' nothing.
            sprAnnIA_Sheet1.RowCount = sprAnnIA_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprContract_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprContract.Advance
        If e.AdvanceNext = True Then
            sprContract_Sheet1.RowCount = sprContract_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprDividends_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprDividends.Advance
        If e.AdvanceNext = True Then
            sprDividends_Sheet1.RowCount = sprDividends_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprFees_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprFees.Advance
        If e.AdvanceNext = True Then
            sprFees_Sheet1.RowCount = sprFees_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprImmovableProperty_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprImmovableProperty.Advance
        If e.AdvanceNext = True Then
            sprImmovableProperty_Sheet1.RowCount = sprImmovableProperty_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprInsurenceIII_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprInsurenceIII.Advance
        If e.AdvanceNext = True Then
            sprInsurenceIII_Sheet1.RowCount = sprInsurenceIII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprIntOnSecurities_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprIntOnSecurities.Advance
        If e.AdvanceNext = True Then
            sprIntOnSecurities_Sheet1.RowCount = sprIntOnSecurities_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprLotteryCommission_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprLotteryCommission.Advance
        If e.AdvanceNext = True Then
            sprLotteryCommission_Sheet1.RowCount = sprLotteryCommission_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprNotInsuranceCommission_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprNotInsuranceCommission.Advance
        If e.AdvanceNext = True Then
            sprNotInsuranceCommission_Sheet1.RowCount = sprNotInsuranceCommission_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprOtherInterest_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOtherInterest.Advance
        If e.AdvanceNext = True Then
            sprOtherInterest_Sheet1.RowCount = sprOtherInterest_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPointIX_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPointIX.Advance
        If e.AdvanceNext = True Then
            sprPointIX_Sheet1.RowCount = sprPointIX_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPointV_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPointV.Advance
        If e.AdvanceNext = True Then
            sprPointV_Sheet1.RowCount = sprPointV_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPointVI_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPointVI.Advance
        If e.AdvanceNext = True Then
            sprPointVI_Sheet1.RowCount = sprPointVI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPointVII_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPointVII.Advance
        If e.AdvanceNext = True Then
            sprPointVII_Sheet1.RowCount = sprPointVII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprPointVIII_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPointVIII.Advance
        If e.AdvanceNext = True Then
            sprPointVIII_Sheet1.RowCount = sprPointVIII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprRent_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprRent.Advance
        If e.AdvanceNext = True Then
            sprRent_Sheet1.RowCount = sprRent_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprSalari_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSalari.Advance
        If e.AdvanceNext = True Then
            sprSalari_Sheet1.RowCount = sprSalari_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprTCSScheduleI_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprTCSScheduleI.Advance
        If e.AdvanceNext = True Then
            sprTCSScheduleI_Sheet1.RowCount = sprTCSScheduleI_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprTCSScheduleII_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprTCSScheduleII.Advance
        If e.AdvanceNext = True Then
            sprTCSScheduleII_Sheet1.RowCount = sprTCSScheduleII_Sheet1.RowCount + 1
        End If
    End Sub

    Private Sub sprUnits_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprUnits.Advance
        If e.AdvanceNext = True Then
            sprUnits_Sheet1.RowCount = sprUnits_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape clears the active cell of sprAnnIA. It does so only when that cell is
    ''' selected and not locked, so locked cells keep their text.
    ''' </summary>
    Private Sub sprAnnIA_KeyDown(ByVal sender As Object, ByVal e As KeyEventArgs) Handles sprAnnIA.KeyDown
        Dim lngrow, lngcolumn As Integer
        lngrow = sprAnnIA_Sheet1.ActiveRowIndex
        lngcolumn = sprAnnIA_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprAnnIA_Sheet1.IsSelected(lngrow, lngcolumn) = True And sprAnnIA_Sheet1.Cells(lngrow, lngcolumn).Locked = False Then
                ' ResetText clears the cell's text without removing the row, so the row count and
                ' the positions of the other rows stay the same.
                sprAnnIA_Sheet1.Cells(lngrow, lngcolumn).ResetText()
            End If
        End If
    End Sub

End Class
