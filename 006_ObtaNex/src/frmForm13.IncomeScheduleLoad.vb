' Loads saved Form 13 schedule rows for the current assessee and assessment year from eight
' TDS_Form13 tables into their matching spreadsheet grids on the form. Each loader follows the
' same order of steps: check the database connection, call its table check routine, blank the
' grid's data, select rows filtered by AssesseeNo and AY, and copy fields into grid cells by fixed
' column position. AssesseeNoSqlValue supplies the shared numeric filter and cboAssessmentYear
' supplies the year text, so both must hold the intended values before any loader runs. An error
' shows a message box and ends only that loader.
Imports System.Data.OleDb
Imports FarPoint.Win.Spread
Partial Public Class frmForm13
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Turns the assessee label text into a numeric SQL literal. CDec parses using the current
    ''' culture, and the invariant ToString always writes a period as the decimal separator, so
    ''' under a comma-decimal culture "1,5" becomes "1.5". Empty or non-numeric label text makes
    ''' CDec raise an error, which the calling loader's handler reports before any query runs.
    ''' </summary>
    Private Function AssesseeNoSqlValue() As String
        Return CDec(lblAssesseeNo.Text).ToString(System.Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Sub LoadForm13OtherInterest()
        ' Any runtime error jumps to ErrHandler, including a failed CDec or a column name missing
        ' from the result. Cells already written stay filled, so a failure partway can leave the
        ' grid partly loaded.
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        ' Called after the connection check and before the select is built, so the query runs only
        ' if neither call raised an error.
        Call checkForm13OtherInterestTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        ' Clears cell data only, across the sheet's current size. RowCount is not reduced, so rows
        ' added by an earlier, larger load remain as blank rows after loading fewer records.
        sprOtherInterest_Sheet1.ClearRange(0, 0, sprOtherInterest_Sheet1.RowCount, sprOtherInterest_Sheet1.ColumnCount, True)

        ' The year is embedded as a quoted literal with backslashes and single quotes doubled, so
        ' year text 20'10 becomes '20''10'. The assessee number goes in unquoted as a number.
        SqlStr = "Select * From TDS_Form13OtherInterest Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        ' An empty result leaves the just-cleared grid blank. The loop alone would also skip it,
        ' since 0 To -1 runs no iterations.
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                ' The sheet grows by one row each time the record index reaches the current row
                ' count. With 5 sheet rows and 7 records, indexes 5 and 6 each add a row, ending
                ' at 7 rows.
                If rowIndex >= sprOtherInterest_Sheet1.RowCount Then
                    sprOtherInterest_Sheet1.RowCount += 1
                End If
                ' Text fields map DBNull to an empty cell. IIf evaluates both branches, so
                ' row("Name") is read even when it is null. Reading a DBNull field does not fail,
                ' so this is harmless.
                sprOtherInterest_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                ' Amount fields pass through Val, so a null becomes "" and then 0, and the cell
                ' shows 0 rather than staying blank. A stored 1500.50 becomes the Double 1500.5,
                ' so trailing zeros are dropped.
                sprOtherInterest_Sheet1.Cells(rowIndex, 1).Text = Val(IIf(IsDBNull(row("Amount")), "", row("Amount")))
                ' Date, Period and Rate are copied through their default string conversion, so the
                ' text shown depends on the stored value's type rather than a fixed format.
                sprOtherInterest_Sheet1.Cells(rowIndex, 2).Text = IIf(IsDBNull(row("Date")), "", row("Date"))
                sprOtherInterest_Sheet1.Cells(rowIndex, 3).Text = IIf(IsDBNull(row("Period")), "", row("Period"))
                sprOtherInterest_Sheet1.Cells(rowIndex, 4).Text = IIf(IsDBNull(row("Rate")), "", row("Rate"))
                sprOtherInterest_Sheet1.Cells(rowIndex, 5).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        ' The message names this routine and the error text. Resume ExitProc then clears the error
        ' and leaves the sub, and the grid keeps whatever was written before the failure.
        MsgBox("Error at frmForm13: LoadForm13OtherInterest " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Uses the same load steps as the other-interest loader, but this grid has only two columns:
    ''' name and estimated amount.
    ''' </summary>
    Private Sub LoadForm13InsuranceCommission()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13InsuranceCommissionTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        ' Clears data only, as in the other loaders, so extra rows from an earlier load stay
        ' blank.
        sprInsurenceIII_Sheet1.ClearRange(0, 0, sprInsurenceIII_Sheet1.RowCount, sprInsurenceIII_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13InsuranceCommission Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprInsurenceIII_Sheet1.RowCount Then
                    sprInsurenceIII_Sheet1.RowCount += 1
                End If
                sprInsurenceIII_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                ' A null estimated amount shows as 0 through Val.
                sprInsurenceIII_Sheet1.Cells(rowIndex, 1).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13InsuranceCommission " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Fills the dividends grid with six columns. The same column layout is used by the units
    ''' loader.
    ''' </summary>
    Private Sub LoadForm13Dividends()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13DividendsTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        sprDividends_Sheet1.ClearRange(0, 0, sprDividends_Sheet1.RowCount, sprDividends_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13Dividends Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprDividends_Sheet1.RowCount Then
                    sprDividends_Sheet1.RowCount += 1
                End If
                sprDividends_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                ' NoOfShares, ClassOfShares and DistinctiveShares are copied as text, so a null
                ' shows blank. Total and EstimatedAmount go through Val, so a null shows 0.
                sprDividends_Sheet1.Cells(rowIndex, 1).Text = IIf(IsDBNull(row("NoOfShares")), "", row("NoOfShares"))
                sprDividends_Sheet1.Cells(rowIndex, 2).Text = IIf(IsDBNull(row("ClassOfShares")), "", row("ClassOfShares"))
                sprDividends_Sheet1.Cells(rowIndex, 3).Text = Val(IIf(IsDBNull(row("Total")), "", row("Total")))
                sprDividends_Sheet1.Cells(rowIndex, 4).Text = IIf(IsDBNull(row("DistinctiveShares")), "", row("DistinctiveShares"))
                sprDividends_Sheet1.Cells(rowIndex, 5).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13Dividends " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Fills the salary grid. Period is its only text column after Name, and the remaining four
    ''' columns are numeric.
    ''' </summary>
    Private Sub LoadForm13Salary()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13SalaryTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        sprSalari_Sheet1.ClearRange(0, 0, sprSalari_Sheet1.RowCount, sprSalari_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13Salary Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprSalari_Sheet1.RowCount Then
                    sprSalari_Sheet1.RowCount += 1
                End If
                sprSalari_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                sprSalari_Sheet1.Cells(rowIndex, 1).Text = IIf(IsDBNull(row("Period")), "", row("Period"))
                ' Amount, HPIncome, SourcesIncome and EstimatedIncome each go through Val. A null
                ' therefore appears as 0 in columns 2 to 5.
                sprSalari_Sheet1.Cells(rowIndex, 2).Text = Val(IIf(IsDBNull(row("Amount")), "", row("Amount")))
                sprSalari_Sheet1.Cells(rowIndex, 3).Text = Val(IIf(IsDBNull(row("HPIncome")), "", row("HPIncome")))
                sprSalari_Sheet1.Cells(rowIndex, 4).Text = Val(IIf(IsDBNull(row("SourcesIncome")), "", row("SourcesIncome")))
                sprSalari_Sheet1.Cells(rowIndex, 5).Text = Val(IIf(IsDBNull(row("EstimatedIncome")), "", row("EstimatedIncome")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13Salary " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Fills the rents grid with name and estimated amount only, using the same two-column layout
    ''' as the insurance commission and immovable property loaders.
    ''' </summary>
    Private Sub LoadForm13Rents()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13RentsTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        sprRent_Sheet1.ClearRange(0, 0, sprRent_Sheet1.RowCount, sprRent_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13Rents Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprRent_Sheet1.RowCount Then
                    sprRent_Sheet1.RowCount += 1
                End If
                sprRent_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                ' A null estimated amount shows 0 rather than blank.
                sprRent_Sheet1.Cells(rowIndex, 1).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13Rents " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Reads the same field names and grid positions as the dividends loader, but from
    ''' TDS_Form13Units into the units grid.
    ''' </summary>
    Private Sub LoadForm13Units()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13UnitsTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        sprUnits_Sheet1.ClearRange(0, 0, sprUnits_Sheet1.RowCount, sprUnits_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13Units Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprUnits_Sheet1.RowCount Then
                    sprUnits_Sheet1.RowCount += 1
                End If
                sprUnits_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                sprUnits_Sheet1.Cells(rowIndex, 1).Text = IIf(IsDBNull(row("NoOfShares")), "", row("NoOfShares"))
                sprUnits_Sheet1.Cells(rowIndex, 2).Text = IIf(IsDBNull(row("ClassOfShares")), "", row("ClassOfShares"))
                ' Total and EstimatedAmount are numeric through Val. The share fields stay as
                ' text.
                sprUnits_Sheet1.Cells(rowIndex, 3).Text = Val(IIf(IsDBNull(row("Total")), "", row("Total")))
                sprUnits_Sheet1.Cells(rowIndex, 4).Text = IIf(IsDBNull(row("DistinctiveShares")), "", row("DistinctiveShares"))
                sprUnits_Sheet1.Cells(rowIndex, 5).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13Units " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Fills five contract columns: two dates, a nature text, and one numeric sum.
    ''' </summary>
    Private Sub LoadForm13Contract()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13ContractTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        sprContract_Sheet1.ClearRange(0, 0, sprContract_Sheet1.RowCount, sprContract_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13Contract Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprContract_Sheet1.RowCount Then
                    sprContract_Sheet1.RowCount += 1
                End If
                sprContract_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                sprContract_Sheet1.Cells(rowIndex, 1).Text = IIf(IsDBNull(row("Date")), "", row("Date"))
                sprContract_Sheet1.Cells(rowIndex, 2).Text = IIf(IsDBNull(row("Nature")), "", row("Nature"))
                ' Date1 fills column 3 and is copied as text the same way as Date in column 1.
                sprContract_Sheet1.Cells(rowIndex, 3).Text = IIf(IsDBNull(row("Date1")), "", row("Date1"))
                ' Sums is the only field here passed through Val, so it is the only column in this
                ' grid that shows 0 for a null.
                sprContract_Sheet1.Cells(rowIndex, 4).Text = Val(IIf(IsDBNull(row("Sums")), "", row("Sums")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm13: LoadForm13Contract " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

    ''' <summary>
    ''' Fills the immovable property grid with name and estimated amount from TDS_Form13IP.
    ''' </summary>
    Private Sub LoadForm13IP()
        On Error GoTo ErrHandler
        DataGateway.CheckDatabaseConnection()

        Call checkForm13IPTable()

        Dim SqlStr As String
        Dim rs As New DataTable
        Dim row As DataRow
        Dim rowIndex As Integer

        ' Clears data only, so leftover rows from an earlier load stay blank.
        sprImmovableProperty_Sheet1.ClearRange(0, 0, sprImmovableProperty_Sheet1.RowCount, sprImmovableProperty_Sheet1.ColumnCount, True)

        SqlStr = "Select * From TDS_Form13IP Where AssesseeNo = " & AssesseeNoSqlValue() & " And AY ='" & cboAssessmentYear.Text.Replace("\", "\\").Replace("'", "''") & "'"
        rs = Connect.GetTable(SqlStr)
        If rs.Rows.Count > 0 Then
            For rowIndex = 0 To rs.Rows.Count - 1
                row = rs.Rows(rowIndex)
                If rowIndex >= sprImmovableProperty_Sheet1.RowCount Then
                    sprImmovableProperty_Sheet1.RowCount += 1
                End If
                sprImmovableProperty_Sheet1.Cells(rowIndex, 0).Text = IIf(IsDBNull(row("Name")), "", row("Name"))
                ' A null estimated amount shows 0 through Val.
                sprImmovableProperty_Sheet1.Cells(rowIndex, 1).Text = Val(IIf(IsDBNull(row("EstimatedAmount")), "", row("EstimatedAmount")))
            Next
        End If

ExitProc:
        Exit Sub
ErrHandler:
        ' Reports the failure under this routine's name, then leaves through ExitProc.
        MsgBox("Error at frmForm13: LoadForm13IP " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitProc
    End Sub

End Class
