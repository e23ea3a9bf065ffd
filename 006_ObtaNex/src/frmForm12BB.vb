' Manages per-employee declaration records in table TDS_Form12BBDetails, scoped by the assessee
' number and financial year shown in lblAssesseeNo and lblFY. Loading binds the query result to
' the sheet. Saving walks the sheet rows and either updates a stored row by the ID in column 0 or
' inserts a new one. Excel import deletes the assessee's rows for the year, then inserts every
' data row from the import sheet. Each data path first makes sure the table exists, using SQL
' Server or MySQL syntax depending on blnIsMySql. Preview binds the same rows to a Crystal report
' and shows the optional landlord and lender sections.
Imports FarPoint.Win.Spread.CellType
Imports CrystalDecisions.CrystalReports.Engine
''' <summary>
''' Relies on state held outside this class: blnIsMySql picks the SQL dialect, lnAssesseeNo and
''' frmAssesseeIndex supply the assessee and year, and ReportToView holds the report document that
''' the preview form displays.
''' </summary>
Public Class frmForm12BB
    ''' <summary>
    ''' Holds the result of sprImport.OpenExcel; the import deletes and rewrites stored rows only
    ''' when this is True.
    ''' </summary>
    Dim blnImport As Boolean
    ''' <summary>
    ''' PAN-to-name lookup rows with columns PAN and DName, rebuilt whenever cboPANList changes and
    ''' read by the combo close-up handler to fill the partner cell; until a list choice is made it
    ''' is empty and no lookup happens.
    ''' </summary>
    Dim dtPAN As New DataTable
    Dim blnFormChange As Boolean
    Dim dtMaster As New DataTable
    ''' <summary>
    ''' Ensures TDS_Form12BBDetails exists before any read or write, so a new database gets the
    ''' table on first use. Errors are shown in a message box and handled here, so the calling
    ''' routine carries on and meets any table problem in its own query.
    ''' </summary>
    Private Sub CheckForm12BBDetailsTable()
        On Error GoTo L1
        Call DataGateway.CheckDatabaseConnection()
        Dim strTableName As String = "TDS_Form12BBDetails"
        Dim strSql As String
        If blnIsMySql = False Then
            ' SQL Server branch: a row in sys.Tables with this name means the table exists, and
            ' the routine returns before both the create statement and the success message.
            strSql = "Select * from sys.Tables where name ='" + strTableName + "'"
            Dim sdr As SqlClient.SqlDataReader = GetReader(strSql)
            If sdr.HasRows = True Then
                sdr.Close()
                Return
            End If
            sdr.Close()
            'Table does not exists, so create table
            strSql = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                      "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                      "[FY] [nvarchar](10) NULL," & _
                      "[AssesseeNo] [bigint] NULL," & _
                      "[EmployeeName] [nvarchar](MAX) NULL," & _
                      "[EmployeeAddress] [nvarchar](MAX) NULL," & _
                      "[EmployeePAN] [nvarchar](20) NULL," & _
                      "[RentPaidToLandlord1] [float] NULL," & _
                      "[NameOfLandlord1] [nvarchar](MAX) NULL," & _
                      "[AddressOfLandlord1] [nvarchar](MAX) NULL," & _
                      "[PANOfLandlord1] [nvarchar](20) NULL," & _
                      "[RentPaidToLandlord2] [float] NULL," & _
                      "[NameOfLandlord2] [nvarchar](MAX) NULL," & _
                      "[AddressOfLandlord2] [nvarchar](MAX) NULL," & _
                      "[PANOfLandlord2] [nvarchar](20) NULL," & _
                      "[RentPaidToLandlord3] [float] NULL," & _
                      "[NameOfLandlord3] [nvarchar](MAX) NULL," & _
                      "[AddressOfLandlord3] [nvarchar](MAX) NULL," & _
                      "[PANOfLandlord3] [nvarchar](20) NULL," & _
                      "[RentPaidToLandlord4] [float] NULL," & _
                      "[NameOfLandlord4] [nvarchar](MAX) NULL," & _
                      "[AddressOfLandlord4] [nvarchar](MAX) NULL," & _
                      "[PANOfLandlord4] [nvarchar](20) NULL," & _
                      "[LeaveTravelConcessionAmt] [float] NULL," & _
                      "[EvidenceAndParticulars] [nvarchar](20) NULL," & _
                      "[InterestPayableToLender1] [float] NULL," & _
                      "[NameOfLender1] [nvarchar](MAX) NULL," & _
                      "[AddressOfLender1] [nvarchar](MAX) NULL," & _
                      "[Category1] [nvarchar](50) NULL," & _
                      "[PANOfLender1] [nvarchar](20) NULL," & _
                      "[InterestPayableToLender2] [float] NULL," & _
                      "[NameOfLender2] [nvarchar](MAX) NULL," & _
                      "[AddressOfLender2] [nvarchar](MAX) NULL," & _
                      "[Category2] [nvarchar](50) NULL," & _
                      "[PANOfLender2] [nvarchar](20) NULL," & _
                      "[InterestPayableToLender3] [float] NULL," & _
                      "[NameOfLender3] [nvarchar](MAX) NULL," & _
                      "[AddressOfLender3] [nvarchar](MAX) NULL," & _
                      "[Category3] [nvarchar](50) NULL," & _
                      "[PANOfLender3] [nvarchar](20) NULL," & _
                      "[InterestPayableToLender4] [float] NULL," & _
                      "[NameOfLender4] [nvarchar](MAX) NULL," & _
                      "[AddressOfLender4] [nvarchar](MAX) NULL," & _
                      "[Category4] [nvarchar](50) NULL," & _
                      "[PANOfLender4] [nvarchar](20) NULL," & _
                      "[Amt80CCEDed] [float] NULL," & _
                      "[AmtOthersDed] [float] NULL," & _
                      "[SonOrDaughterOf] [nvarchar](MAX) NULL," & _
                      "[Designation] [nvarchar](MAX) NULL," & _
                      "[City] [nvarchar](50) NULL," & _
                      "[DateOfDeclaration] [date] NULL," & _
                    " CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " & _
                    "( " & _
                    "[ID] Asc " & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    ") ON [PRIMARY]"
            ' The columns follow the sheet's field order from EmployeeName to DateOfDeclaration.
            ' FY and AssesseeNo tie each row to one assessee and year, and ID is the identity
            ' value that the sheet keeps in column 0.
            Call RunSQL(strSql)
        Else
            'CREATE TABLE IF NOT EXISTS <TableName> ( <DBFields>). MySQL Code
            strSql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" & _
                    "ID bigint NOT NULL AUTO_INCREMENT," & _
                    "FY nvarchar(10) NULL," & _
                    "AssesseeNo bigint NULL," & _
                    "EmployeeName nvarchar(1000) NULL," & _
                    "EmployeeAddress nvarchar(1000) NULL," & _
                    "EmployeePAN nvarchar(20) NULL," & _
                    "RentPaidToLandlord1 Double NULL," & _
                    "NameOfLandlord1 nvarchar(1000) NULL," & _
                    "AddressOfLandlord1 nvarchar(1000) NULL," & _
                    "PANOfLandlord1 nvarchar(20) NULL," & _
                    "RentPaidToLandlord2 Double NULL," & _
                    "NameOfLandlord2 nvarchar(1000) NULL," & _
                    "AddressOfLandlord2 nvarchar(1000) NULL," & _
                    "PANOfLandlord2 nvarchar(20) NULL," & _
                    "RentPaidToLandlord3 Double NULL," & _
                    "NameOfLandlord3 nvarchar(1000) NULL," & _
                    "AddressOfLandlord3 nvarchar(1000) NULL," & _
                    "PANOfLandlord3 nvarchar(20) NULL," & _
                    "RentPaidToLandlord4 Double NULL," & _
                    "NameOfLandlord4 nvarchar(1000) NULL," & _
                    "AddressOfLandlord4 nvarchar(1000) NULL," & _
                    "PANOfLandlord4 nvarchar(20) NULL," & _
                    "LeaveTravelConcessionAmt Double NULL," & _
                    "EvidenceAndParticulars nvarchar(20) NULL," & _
                    "InterestPayableToLender1 Double NULL," & _
                    "NameOfLender1 nvarchar(1000) NULL," & _
                    "AddressOfLender1 nvarchar(1000) NULL," & _
                    "Category1 nvarchar(50) NULL," & _
                    "PANOfLender1 nvarchar(20) NULL," & _
                    "InterestPayableToLender2 Double NULL," & _
                    "NameOfLender2 nvarchar(1000) NULL," & _
                    "AddressOfLender2 nvarchar(1000) NULL," & _
                    "Category2 nvarchar(50) NULL," & _
                    "PANOfLender2 nvarchar(20) NULL," & _
                    "InterestPayableToLender3 Double NULL," & _
                    "NameOfLender3 nvarchar(1000) NULL," & _
                    "AddressOfLender3 nvarchar(1000) NULL," & _
                    "Category3 nvarchar(50) NULL," & _
                    "PANOfLender3 nvarchar(20) NULL," & _
                    "InterestPayableToLender4 Double NULL," & _
                    "NameOfLender4 nvarchar(1000) NULL," & _
                    "AddressOfLender4 nvarchar(1000) NULL," & _
                    "Category4 nvarchar(50) NULL," & _
                    "PANOfLender4 nvarchar(20) NULL," & _
                    "Amt80CCEDed Double NULL," & _
                    "AmtOthersDed Double NULL," & _
                    "SonOrDaughterOf nvarchar(1000) NULL," & _
                    "Designation nvarchar(1000) NULL," & _
                    "City nvarchar(50) NULL," & _
                    "DateOfDeclaration date NULL" & " ,PRIMARY KEY (`ID`));"

            ' The MySQL branch has no separate existence check. IF NOT EXISTS makes the statement
            ' a no-op when the table is already there, and control then reaches the message below
            ' in that case as well.
            Call RunSQL(strSql)
        End If
        MsgBox("Table created successfully")
L0:
        Exit Sub
' Error exit: shows the error text, then Resume L0 clears the error and leaves through Exit Sub.
' The other routines with an L1 label use the same pattern.
L1:
        MsgBox("Error at frmForm12BB : CheckEmployeeTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Writes sheet rows 0 to NonEmptyRowCount-1 back to the table, one row per database round
    ''' trip. Column 0 holds the row's ID from the last load: 0 or blank inserts a new row, and any
    ''' other value updates that stored row. Because each row is committed on its own, an error
    ''' part-way through leaves the earlier rows saved and skips the rest.
    ''' </summary>
    Private Sub SaveForm12BBDetails()
        On Error GoTo L1
        Call DataGateway.CheckDatabaseConnection()
        Call CheckForm12BBDetailsTable()
        Dim strSql As String
        Dim dt As New DataTable
        Dim dRow As DataRow
        Dim strTableName As String = "TDS_Form12BBDetails"
        Dim lnRow As Integer
        For lnRow = 0 To sprEmployee_Sheet1.NonEmptyRowCount - 1
            dt = New DataTable
            ' Val turns a blank or non-numeric cell into 0, so a row typed into the padding below
            ' the loaded data counts as new. For example, an ID cell of 17 updates row 17, while
            ' an empty cell inserts.
            Dim lnID As Long = Val(sprEmployee_Sheet1.Cells(lnRow, 0).Value)
            If lnID = 0 Then 'Insert new row
                ' ID -1 never matches an identity value that starts at 1, so this returns an empty
                ' table that still carries the full column schema for NewRow.
                strSql = "Select * From " & strTableName & " Where ID =-1"
                dt = GetTable(strSql)
                dRow = dt.NewRow
            Else
                strSql = "Select * From " & strTableName & " Where ID =" & lnID.ToString
                dt = GetTable(strSql)
                ' Assumes the ID still exists. If the row is gone, Rows(0) raises an error and the
                ' handler ends the save at this row.
                dRow = dt.Rows(0)
            End If
            ' FY and AssesseeNo come from the labels, not from the sheet, so every saved row is
            ' tied to the year and assessee currently shown, which is also what the load query
            ' filters on.
            dRow.Item("FY") = lblFY.Text
            dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow.Item("EmployeeName") = sprEmployee_Sheet1.Cells(lnRow, 1).Text.Trim
            dRow.Item("EmployeeAddress") = sprEmployee_Sheet1.Cells(lnRow, 2).Text.Trim
            dRow.Item("EmployeePAN") = sprEmployee_Sheet1.Cells(lnRow, 3).Text.Trim.ToUpper
            ' Sheet column indexes must match the field order in LoadForm12BBDetails. Column 0 is
            ' ID, 1 to 3 are the employee fields, and 4 to 19 are four landlord groups of rent,
            ' name, address and PAN. Columns 20 and 21 hold the travel concession fields, and 22
            ' to 41 are four lender groups of interest, name, address, category and PAN.
            dRow.Item("RentPaidToLandlord1") = Val(sprEmployee_Sheet1.Cells(lnRow, 4).Value)
            dRow.Item("NameOfLandlord1") = sprEmployee_Sheet1.Cells(lnRow, 5).Text.Trim
            dRow.Item("AddressOfLandlord1") = sprEmployee_Sheet1.Cells(lnRow, 6).Text.Trim
            dRow.Item("PANOfLandlord1") = sprEmployee_Sheet1.Cells(lnRow, 7).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord2") = Val(sprEmployee_Sheet1.Cells(lnRow, 8).Value)
            dRow.Item("NameOfLandlord2") = sprEmployee_Sheet1.Cells(lnRow, 9).Text.Trim
            dRow.Item("AddressOfLandlord2") = sprEmployee_Sheet1.Cells(lnRow, 10).Text.Trim
            dRow.Item("PANOfLandlord2") = sprEmployee_Sheet1.Cells(lnRow, 11).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord3") = Val(sprEmployee_Sheet1.Cells(lnRow, 12).Value)
            dRow.Item("NameOfLandlord3") = sprEmployee_Sheet1.Cells(lnRow, 13).Text.Trim
            dRow.Item("AddressOfLandlord3") = sprEmployee_Sheet1.Cells(lnRow, 14).Text.Trim
            dRow.Item("PANOfLandlord3") = sprEmployee_Sheet1.Cells(lnRow, 15).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord4") = Val(sprEmployee_Sheet1.Cells(lnRow, 16).Value)
            dRow.Item("NameOfLandlord4") = sprEmployee_Sheet1.Cells(lnRow, 17).Text.Trim
            dRow.Item("AddressOfLandlord4") = sprEmployee_Sheet1.Cells(lnRow, 18).Text.Trim
            dRow.Item("PANOfLandlord4") = sprEmployee_Sheet1.Cells(lnRow, 19).Text.Trim.ToUpper
            dRow.Item("LeaveTravelConcessionAmt") = Val(sprEmployee_Sheet1.Cells(lnRow, 20).Value)
            dRow.Item("EvidenceAndParticulars") = sprEmployee_Sheet1.Cells(lnRow, 21).Text
            dRow.Item("InterestPayableToLender1") = Val(sprEmployee_Sheet1.Cells(lnRow, 22).Value)
            dRow.Item("NameOfLender1") = sprEmployee_Sheet1.Cells(lnRow, 23).Text
            dRow.Item("AddressOfLender1") = sprEmployee_Sheet1.Cells(lnRow, 24).Text
            dRow.Item("Category1") = sprEmployee_Sheet1.Cells(lnRow, 25).Text
            dRow.Item("PANOfLender1") = sprEmployee_Sheet1.Cells(lnRow, 26).Text.ToUpper
            dRow.Item("InterestPayableToLender2") = Val(sprEmployee_Sheet1.Cells(lnRow, 27).Value)
            dRow.Item("NameOfLender2") = sprEmployee_Sheet1.Cells(lnRow, 28).Text
            dRow.Item("AddressOfLender2") = sprEmployee_Sheet1.Cells(lnRow, 29).Text
            dRow.Item("Category2") = sprEmployee_Sheet1.Cells(lnRow, 30).Text
            dRow.Item("PANOfLender2") = sprEmployee_Sheet1.Cells(lnRow, 31).Text.Trim.ToUpper
            dRow.Item("InterestPayableToLender3") = Val(sprEmployee_Sheet1.Cells(lnRow, 32).Value)
            dRow.Item("NameOfLender3") = sprEmployee_Sheet1.Cells(lnRow, 33).Text
            dRow.Item("AddressOfLender3") = sprEmployee_Sheet1.Cells(lnRow, 34).Text
            dRow.Item("Category3") = sprEmployee_Sheet1.Cells(lnRow, 35).Text
            dRow.Item("PANOfLender3") = sprEmployee_Sheet1.Cells(lnRow, 36).Text.Trim.ToUpper
            dRow.Item("InterestPayableToLender4") = Val(sprEmployee_Sheet1.Cells(lnRow, 37).Value)
            dRow.Item("NameOfLender4") = sprEmployee_Sheet1.Cells(lnRow, 38).Text
            dRow.Item("AddressOfLender4") = sprEmployee_Sheet1.Cells(lnRow, 39).Text
            dRow.Item("Category4") = sprEmployee_Sheet1.Cells(lnRow, 40).Text
            dRow.Item("PANOfLender4") = sprEmployee_Sheet1.Cells(lnRow, 41).Text.Trim.ToUpper
            ' Columns 43 and 45 are skipped because they are the button columns that open the
            ' deduction detail form and are filled with blanks on load. The amounts therefore sit
            ' at 42 and 44, and the closing fields at 46 to 49.
            dRow.Item("Amt80CCEDed") = Val(sprEmployee_Sheet1.Cells(lnRow, 42).Value)
            dRow.Item("AmtOthersDed") = Val(sprEmployee_Sheet1.Cells(lnRow, 44).Value)
            dRow.Item("SonOrDaughterOf") = sprEmployee_Sheet1.Cells(lnRow, 46).Text
            dRow.Item("Designation") = sprEmployee_Sheet1.Cells(lnRow, 47).Text
            dRow.Item("City") = sprEmployee_Sheet1.Cells(lnRow, 48).Text
            ' A value that IsDate rejects is written as NULL; a valid one is written as
            ' dd/MM/yyyy text.
            If IsDate(sprEmployee_Sheet1.Cells(lnRow, 49).Value) Then
                dRow.Item("DateOfDeclaration") = CDate(sprEmployee_Sheet1.Cells(lnRow, 49).Value).ToString("dd/MM/yyyy")
            Else
                dRow.Item("DateOfDeclaration") = DBNull.Value
            End If
            ' Only a new row needs adding; the fetched row already belongs to dt, so editing it in
            ' place marks it as modified.
            If lnID = 0 Then
                dt.Rows.Add(dRow)
            End If
            ' UpdateDataSet receives the same select text that produced dt together with the
            ' edited table. AcceptChanges then marks the local row as unchanged.
            Call UpdateDataSet(strSql, dt)
            dt.AcceptChanges()
        Next
        ' Reloading pulls the database-assigned IDs for inserted rows into column 0, so saving
        ' again updates those rows instead of inserting them a second time.
        Call LoadForm12BBDetails()
        MsgBox("Records Saved Successfully")
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : SaveForm12BBDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Fills the sheet with this assessee's rows for the current year in ID order by binding the
    ''' query result as the sheet's data source. The select list is positional: each field lands in
    ''' the sheet column with the same index, which is the layout the save routine reads back.
    ''' </summary>
    Private Sub LoadForm12BBDetails()
        On Error GoTo L1
        Call DataGateway.CheckDatabaseConnection()
        Call CheckForm12BBDetailsTable()
        Dim strSql As String
        Dim dt As New DataTable
        ' The two '' entries are constant blank columns at positions 43 and 45. They keep the
        ' button columns empty and push AmtOthersDed to 44 and the closing fields to 46 through
        ' 49.
        Dim strFields As String = "ID,EmployeeName,EmployeeAddress,EmployeePAN," & _
"RentPaidToLandlord1,NameOfLandlord1,AddressOfLandlord1," & _
"PANOfLandlord1,RentPaidToLandlord2,NameOfLandlord2," & _
"AddressOfLandlord2,PANOfLandlord2,RentPaidToLandlord3," & _
"NameOfLandlord3,AddressOfLandlord3,PANOfLandlord3," & _
"RentPaidToLandlord4,NameOfLandlord4,AddressOfLandlord4," & _
"PANOfLandlord4,LeaveTravelConcessionAmt, EvidenceAndParticulars," & _
"InterestPayableToLender1,NameOfLender1,AddressOfLender1," & _
"Category1,PANOfLender1,InterestPayableToLender2," & _
"NameOfLender2,AddressOfLender2,Category2," & _
"PANOfLender2,InterestPayableToLender3,NameOfLender3," & _
"AddressOfLender3,Category3,PANOfLender3," & _
"InterestPayableToLender4,NameOfLender4,AddressOfLender4," & _
"Category4,PANOfLender4,Amt80CCEDed,'',AmtOthersDed,''," & _
"SonOrDaughterOf,Designation,City,DateOfDeclaration"

        Dim strTable As String = "TDS_Form12BBDetails"
        ' AssesseeNo is concatenated as a bare number, while FY is quoted with any embedded quotes
        ' doubled.
        strSql = "Select " & strFields & " From " & strTable & " Where AssesseeNo=" & lblAssesseeNo.Text & " And FY ='" & lblFY.Text.Replace("'", "''") & "' Order By ID"
        dt = GetTable(strSql)
        ' The row count is cleared first so that no rows from an earlier load remain, then set to
        ' the result size before binding.
        sprEmployee_Sheet1.Rows.Count = 0
        sprEmployee_Sheet1.Rows.Count = dt.Rows.Count
        Application.DoEvents()
        sprEmployee_Sheet1.DataSource = dt
        Application.DoEvents()

        ' Padding leaves blank rows for new entries below the data: 30 loaded rows give 100 sheet
        ' rows, and 150 loaded rows give 250. These blank rows have no ID, so the save treats any
        ' filled one as an insert.
        If dt.Rows.Count < 100 Then
            sprEmployee_Sheet1.Rows.Count = 100
        Else
            sprEmployee_Sheet1.Rows.Count = dt.Rows.Count + 100
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : LoadForm12BBDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Inserts every data row of the first import sheet as a new record for the current assessee
    ''' and year, then reloads the form. The caller has already deleted the existing rows, so this
    ''' replaces them. All rows are collected in one table and written with a single UpdateDataSet
    ''' call.
    ''' </summary>
    Private Sub SaveImportedTransaction()
        On Error GoTo L1
        Dim dt As New DataTable
        Dim dRow As DataRow
        Dim strTask(3) As String
        Call DataGateway.CheckDatabaseConnection()
        Dim strSql As String
        Dim strTableName As String = "TDS_Form12BBDetails"
        ' AssesseeNo -1 is used to get an empty result that still carries the table's columns, so
        ' NewRow has the right schema.
        strSql = "Select * From " & strTableName & " Where AssesseeNo =-1 and FY = '" & lblFY.Text.Replace("'", "''") & "'"
        dt = GetTable(strSql)
        Dim lnRow As Integer
        Dim blnImportedData As Boolean

        ' Import rows 0 to 2 are not read; data starts at row 3. The import columns have no ID and
        ' no button columns, so import column n maps to sheet column n+1 up to 41 (Amt80CCEDed).
        ' After that, import column 42 is AmtOthersDed and 43 to 46 are the closing fields.
        For lnRow = 3 To sprImport.Sheets(0).NonEmptyRowCount - 1
            blnImportedData = False
            dRow = dt.NewRow
            dRow.Item("FY") = lblFY.Text
            dRow.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dRow.Item("EmployeeName") = sprImport.Sheets(0).Cells(lnRow, 0).Text
            dRow.Item("EmployeeAddress") = sprImport.Sheets(0).Cells(lnRow, 1).Text
            dRow.Item("EmployeePAN") = sprImport.Sheets(0).Cells(lnRow, 2).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord1") = Val(sprImport.Sheets(0).Cells(lnRow, 3).Value)
            dRow.Item("NameOfLandlord1") = sprImport.Sheets(0).Cells(lnRow, 4).Text
            dRow.Item("AddressOfLandlord1") = sprImport.Sheets(0).Cells(lnRow, 5).Text
            dRow.Item("PANOfLandlord1") = sprImport.Sheets(0).Cells(lnRow, 6).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord2") = Val(sprImport.Sheets(0).Cells(lnRow, 7).Value)
            dRow.Item("NameOfLandlord2") = sprImport.Sheets(0).Cells(lnRow, 8).Text
            dRow.Item("AddressOfLandlord2") = sprImport.Sheets(0).Cells(lnRow, 9).Text
            dRow.Item("PANOfLandlord2") = sprImport.Sheets(0).Cells(lnRow, 10).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord3") = Val(sprImport.Sheets(0).Cells(lnRow, 11).Value)
            dRow.Item("NameOfLandlord3") = sprImport.Sheets(0).Cells(lnRow, 12).Text
            dRow.Item("AddressOfLandlord3") = sprImport.Sheets(0).Cells(lnRow, 13).Text
            dRow.Item("PANOfLandlord3") = sprImport.Sheets(0).Cells(lnRow, 14).Text.Trim.ToUpper
            dRow.Item("RentPaidToLandlord4") = Val(sprImport.Sheets(0).Cells(lnRow, 15).Value)
            dRow.Item("NameOfLandlord4") = sprImport.Sheets(0).Cells(lnRow, 16).Text
            dRow.Item("AddressOfLandlord4") = sprImport.Sheets(0).Cells(lnRow, 17).Text
            dRow.Item("PANOfLandlord4") = sprImport.Sheets(0).Cells(lnRow, 18).Text.Trim.ToUpper
            dRow.Item("LeaveTravelConcessionAmt") = Val(sprImport.Sheets(0).Cells(lnRow, 19).Value)
            dRow.Item("EvidenceAndParticulars") = sprImport.Sheets(0).Cells(lnRow, 20).Text
            dRow.Item("InterestPayableToLender1") = Val(sprImport.Sheets(0).Cells(lnRow, 21).Value)
            dRow.Item("NameOfLender1") = sprImport.Sheets(0).Cells(lnRow, 22).Text
            dRow.Item("AddressOfLender1") = sprImport.Sheets(0).Cells(lnRow, 23).Text
            dRow.Item("Category1") = sprImport.Sheets(0).Cells(lnRow, 24).Text
            dRow.Item("PANOfLender1") = sprImport.Sheets(0).Cells(lnRow, 25).Text
            dRow.Item("InterestPayableToLender2") = Val(sprImport.Sheets(0).Cells(lnRow, 26).Value)
            dRow.Item("NameOfLender2") = sprImport.Sheets(0).Cells(lnRow, 27).Text
            dRow.Item("AddressOfLender2") = sprImport.Sheets(0).Cells(lnRow, 28).Text
            dRow.Item("Category2") = sprImport.Sheets(0).Cells(lnRow, 29).Text
            dRow.Item("PANOfLender2") = sprImport.Sheets(0).Cells(lnRow, 30).Text.Trim.ToUpper
            dRow.Item("InterestPayableToLender3") = Val(sprImport.Sheets(0).Cells(lnRow, 31).Value)
            dRow.Item("NameOfLender3") = sprImport.Sheets(0).Cells(lnRow, 32).Text
            dRow.Item("AddressOfLender3") = sprImport.Sheets(0).Cells(lnRow, 33).Text
            dRow.Item("Category3") = sprImport.Sheets(0).Cells(lnRow, 34).Text
            dRow.Item("PANOfLender3") = sprImport.Sheets(0).Cells(lnRow, 35).Text.Trim.ToUpper
            dRow.Item("InterestPayableToLender4") = Val(sprImport.Sheets(0).Cells(lnRow, 36).Value)
            dRow.Item("NameOfLender4") = sprImport.Sheets(0).Cells(lnRow, 37).Text
            dRow.Item("AddressOfLender4") = sprImport.Sheets(0).Cells(lnRow, 38).Text
            dRow.Item("Category4") = sprImport.Sheets(0).Cells(lnRow, 39).Text
            dRow.Item("PANOfLender4") = sprImport.Sheets(0).Cells(lnRow, 40).Text.Trim.ToUpper
            dRow.Item("Amt80CCEDed") = Val(sprImport.Sheets(0).Cells(lnRow, 41).Value)
            dRow.Item("AmtOthersDed") = Val(sprImport.Sheets(0).Cells(lnRow, 42).Value)
            dRow.Item("SonOrDaughterOf") = sprImport.Sheets(0).Cells(lnRow, 43).Text
            dRow.Item("Designation") = sprImport.Sheets(0).Cells(lnRow, 44).Text
            dRow.Item("City") = sprImport.Sheets(0).Cells(lnRow, 45).Text
            ' Same date rule as the manual save: a value that IsDate accepts is stored as
            ' dd/MM/yyyy text, and anything else as NULL.
            If IsDate(sprImport.Sheets(0).Cells(lnRow, 46).Value) Then
                dRow.Item("DateOfDeclaration") = CDate(sprImport.Sheets(0).Cells(lnRow, 46).Value).ToString("dd/MM/yyyy")
            Else
                dRow.Item("DateOfDeclaration") = DBNull.Value
            End If

            dt.Rows.Add(dRow)
        Next
        ' The write happens once after the loop. An error while filling any row therefore skips
        ' the write for the whole file, although the caller's delete has already run.
        Call UpdateDataSet(strSql, dt)
        Call LoadForm12BBDetails()

L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : SaveImportedTransaction " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Binds this assessee's rows for the year to the report already loaded into ReportToView. It
    ''' turns on the sections for the second to fourth landlord and lender whenever any row has a
    ''' positive amount for that slot. Only EnableSuppress = False is ever set, so a slot with no
    ''' positive amount keeps the suppression defined in the report file. On Error Resume Next lets
    ''' a missing section name or a failed query pass silently and the next line run.
    ''' </summary>
    Private Sub PolulateForm12BB()
        On Error Resume Next
        Dim dt As DataTable
        Dim ds As DataSet = New DataSet
        Call DataGateway.CheckDatabaseConnection()
        Dim dr As DataRow
        Dim strSql As String = "Select * from TDS_Form12BBDetails where AssesseeNo = " & lblAssesseeNo.Text & " and FY = '" & lblFY.Text.Replace("'", "''") & "'"
        dt = GetTable(strSql)
        With ReportToView
            .SetDataSource(dt)
            If dt.Rows.Count > 0 Then
                dr = dt.Rows(0)
                ' DataTable.Select checks every row, not just the first. If any employee has a
                ' second landlord with rent above 0, that slot's name, address and PAN sections
                ' show for the whole report; a rent of 0 does not match.
                If dt.Select("RentPaidToLandlord2 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLandlord2").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLandlord2").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLandlord2").SectionFormat.EnableSuppress = False
                End If
                If dt.Select("RentPaidToLandlord3 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLandlord3").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLandlord3").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLandlord3").SectionFormat.EnableSuppress = False
                End If
                If dt.Select("RentPaidToLandlord4 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLandlord4").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLandlord4").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLandlord4").SectionFormat.EnableSuppress = False
                End If
                If dt.Select("InterestPayableToLender2 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLender2").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLender2").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLender2").SectionFormat.EnableSuppress = False
                End If
                If dt.Select("InterestPayableToLender3 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLender3").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLender3").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLender3").SectionFormat.EnableSuppress = False
                End If
                If dt.Select("InterestPayableToLender4 > 0").Length > 0 Then
                    .ReportDefinition.Sections("SectionLender4").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionAddLender4").SectionFormat.EnableSuppress = False
                    .ReportDefinition.Sections("SectionPANLender4").SectionFormat.EnableSuppress = False
                End If
            End If
        End With

    End Sub
    ''' <summary>
    ''' The assessee and year labels are set before loading because every query on this form filters
    ''' on them. The year is read from the combo on frmAssesseeIndex when this form loads and is not
    ''' re-read elsewhere in this form.
    ''' </summary>
    Private Sub frmForm12BB_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo L1

        Me.MdiParent = MDIParent1

        lblAssesseeNo.Text = lnAssesseeNo.ToString
        lblFY.Text = frmAssesseeIndex.cboFY.Text

        Call LoadForm12BBDetails()

        ' Every panel and button takes the shared background image from frmAssesseeIndex.btnImage.
        ' The hover handlers below switch a button to that control's Image and back again.
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : frmForm12BB_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' When the user moves forward past the edge of the sheet, one more row is appended so that
    ''' entry can continue.
    ''' </summary>
    Private Sub sprEmployee_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprEmployee.Advance
        If e.AdvanceNext = True Then
            sprEmployee_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Columns 43 and 45 are the button cells beside the two deduction amounts at 42 and 44. Each
    ''' opens the default instance of frmDeductionDetails, so repeated clicks reuse one window. That
    ''' form receives the sheet row, the employee PAN from column 3, the assessee and year, and a
    ''' section key of 80CCE or Others, with the matching group box shown.
    ''' </summary>
    Private Sub sprEmployee_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployee.ButtonClicked
        On Error GoTo L1
        If e.Column = 43 Then
            frmDeductionDetails.lblHeading.Text = "(A) Sections 80C, 80CCC and 80CCD"
            frmDeductionDetails.lnSalaryRow = e.Row
            frmDeductionDetails.strSalarySection = "80CCE"
            frmDeductionDetails.strFormType = "Form12BB"
            frmDeductionDetails.strPAN = sprEmployee_Sheet1.Cells(e.Row, 3).Text
            frmDeductionDetails.lblAssesseeNo.Text = lblAssesseeNo.Text
            frmDeductionDetails.lblFY.Text = lblFY.Text
            frmDeductionDetails.grpInvestment.Visible = True
            frmDeductionDetails.grpDeduction.Visible = False
            frmDeductionDetails.LoadDeduction()
            frmDeductionDetails.Show()
            frmDeductionDetails.BringToFront()
        End If
        If e.Column = 45 Then
            frmDeductionDetails.lblHeading.Text = "(A)Other Sections(For Ex.80E, 80G etc.) under VI-A"
            frmDeductionDetails.lnSalaryRow = e.Row
            frmDeductionDetails.strSalarySection = "Others"
            frmDeductionDetails.lblAssesseeNo.Text = lblAssesseeNo.Text
            frmDeductionDetails.lblFY.Text = lblFY.Text
            frmDeductionDetails.strFormType = "Form12BB"
            frmDeductionDetails.strPAN = sprEmployee_Sheet1.Cells(e.Row, 3).Text
            frmDeductionDetails.grpInvestment.Visible = False
            frmDeductionDetails.grpDeduction.Visible = True
            frmDeductionDetails.LoadDeduction()
            frmDeductionDetails.Show()
            frmDeductionDetails.BringToFront()
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : sprEmployee_ButtonClicked " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Sets column 0's Tag to 1 to mark the row as touched, the same mark the key and edit handlers
    ''' set. Picking a PAN in column 3 fills the name in column 1 from dtPAN, and picking a name
    ''' fills the PAN; when there is no match, the other cell is cleared. For example, choosing
    ''' PANAPPLIED, which is not in dtPAN, blanks the name. No lookup happens while cboPANList has
    ''' no text or dtPAN is empty.
    ''' </summary>
    Private Sub sprEmployee_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployee.ComboCloseUp
        On Error GoTo L1
        blnFormChange = True
        sprEmployee_Sheet1.Cells(e.Row, 0).Tag = "1"

        If e.Column = 3 Then
            If cboPANList.Text = "" Then
            Else
                If dtPAN.Rows.Count > 0 Then
                    ' Quotes in the cell text are doubled because the value is embedded in a
                    ' DataTable.Select filter string. When a PAN appears with several names, the
                    ' first match wins.
                    If dtPAN.Select("PAN='" & sprEmployee_Sheet1.Cells(e.Row, 3).Text.Replace("'", "''") & "'").Length > 0 Then
                        sprEmployee_Sheet1.Cells(e.Row, 1).Text = dtPAN.Select("PAN='" & sprEmployee_Sheet1.Cells(e.Row, 3).Text.Replace("'", "''") & "'")(0).Item("DName")
                    Else
                        sprEmployee_Sheet1.Cells(e.Row, 1).Text = ""
                    End If
                End If
            End If
        End If
        If e.Column = 1 Then
            If cboPANList.Text = "" Then
            Else
                If dtPAN.Rows.Count > 0 Then
                    If dtPAN.Select("DName='" & sprEmployee_Sheet1.Cells(e.Row, 1).Text.Replace("'", "''") & "'").Length > 0 Then
                        sprEmployee_Sheet1.Cells(e.Row, 3).Text = dtPAN.Select("DName='" & sprEmployee_Sheet1.Cells(e.Row, 1).Text.Replace("'", "''") & "'")(0).Item("PAN")
                    Else
                        sprEmployee_Sheet1.Cells(e.Row, 3).Text = ""

                    End If
                End If
            End If
        End If
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB :sprEmployee_ComboCloseUp" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Rebuilds the PAN and name drop-down lists for sheet columns 3 and 1 from the source picked
    ''' in cboPANList. Index 0 gives this assessee's deductees on form 24Q, and index 1 gives all
    ''' assessees. The two arrays are parallel: entry i of the name list belongs to entry i of the
    ''' PAN list.
    ''' </summary>
    Private Sub cboPANList_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboPANList.SelectedIndexChanged
        On Error GoTo L1
        Dim strSql As String = ""
        Select Case cboPANList.SelectedIndex
            Case 0
                strSql = "Select Distinct PAN, DeducteeName as DName " & _
                              "from TDS_DeducteeDetails " & _
                              "Where AssesseeNo =" & lblAssesseeNo.Text & " " & _
                              "And FormNo='24Q' " & _
                              "order by DeducteeName"
            Case 1
                strSql = "Select Distinct PAN, Assessee_Name as DName " & _
                             "from TDS_AssesseeInfo order by Assessee_Name"
        End Select
        dtPAN = New DataTable
        dtPAN = GetTable(strSql)
        Dim PANType As ComboBoxCellType = New ComboBoxCellType
        Dim PANName As ComboBoxCellType = New ComboBoxCellType

        PANType.Editable = True
        PANType.ListWidth = 150
        PANName.Editable = True
        PANName.ListWidth = 300

        ' The arrays are declared with an upper bound of Rows.Count+2, enough for every query row
        ' plus three fixed PAN codes. After the loop lnRow equals Rows.Count, so with 5 rows the
        ' data fills 0 to 4 and the codes go to 5, 6 and 7; with no rows the codes fill 0 to 2.
        Dim strPANList(dtPAN.Rows.Count + 3 - 1) As String
        Dim strPANName(dtPAN.Rows.Count + 3 - 1) As String
        Dim lnRow As Integer = 0
        For lnRow = 0 To dtPAN.Rows.Count - 1
            ' A NULL PAN or name becomes an empty string, so the combo lists hold no null entries.
            strPANList(lnRow) = IIf(IsDBNull(dtPAN.Rows(lnRow).Item("PAN")) = True, "", dtPAN.Rows(lnRow).Item("PAN"))
            strPANName(lnRow) = IIf(IsDBNull(dtPAN.Rows(lnRow).Item("DName")) = True, "", dtPAN.Rows(lnRow).Item("DName"))
        Next
        ' The fixed codes have no name, so picking one triggers the close-up handler's no-match
        ' case and clears the name cell.
        strPANList(lnRow) = "PANAPPLIED"
        strPANName(lnRow) = ""
        lnRow = lnRow + 1
        strPANList(lnRow) = "PANINVALID"
        strPANName(lnRow) = ""
        lnRow = lnRow + 1
        strPANList(lnRow) = "PANNOTAVBL"
        strPANName(lnRow) = ""

        sprEmployee_Sheet1.Columns(3).CellType = PANType
        PANType.Items = strPANList
        sprEmployee_Sheet1.Columns(1).CellType = PANName
        PANName.Items = strPANName

L0:
        Exit Sub
L1:
        MsgBox("frmForm12BB - cboPANList_SelectedIndexChanged : " & Err.Description)
        Resume L0
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Call SaveForm12BBDetails()
    End Sub

    ''' <summary>
    ''' Exports the sheet's current contents through the shared ExportSpreadsheetToExcel helper.
    ''' </summary>
    Private Sub btnExportCertificate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExportCertificate.Click
        Call ExportSpreadsheetToExcel(sprEmployee)
    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnImportExcel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnImportExcel.Click
        On Error GoTo L1
        ' Import replaces rather than merges. After confirmation, every stored row for this
        ' assessee and year is deleted and the file's rows are inserted in their place.
        If MsgBox("This will delete the existing data if already saved and import the data that you wants to import from excel sheet. Do you want to continue?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.No Then Exit Sub
        Dim strTableName As String = "TDS_Form12BBDetails"

        Dim strAppDeleteQuery As String = "Delete from TDS_Form12BBDetails where AssesseeNo=" & lblAssesseeNo.Text & " And FY='" & lblFY.Text.Replace("'", "''") & "'"

        Dim strFilename As String
        With New OpenFileDialog
            .Filter = "Corporate TDS Template Excel Files (*.xls)| *.xls"
            .FilterIndex = 1
            If .ShowDialog = Windows.Forms.DialogResult.Cancel Then Exit Sub
            strFilename = .FileName
        End With
        ' The delete runs only after OpenExcel reports success, so cancelling the dialog or
        ' failing to open the file leaves the stored rows untouched.
        blnImport = sprImport.OpenExcel(strFilename)
        If blnImport = True Then
            RunSQL(strAppDeleteQuery)
            Call SaveImportedTransaction()
            MsgBox("Excel File imported Successfully", MsgBoxStyle.OkOnly)
        Else
            MsgBox("Excel not imported successfully.")
        End If
L0:
        Exit Sub
L1:
        MsgBox("frmForm12BB :btnImportExcel_Click" & vbCrLf & Err.Description, vbOKOnly)
        Resume L0
    End Sub

    ''' <summary>
    ''' Hovering shows btnImage.Image on the button, and leaving restores the shared background
    ''' image. The hover and leave handlers for the other buttons below follow the same pattern.
    ''' </summary>
    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave

        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnImportExcel_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportExcel.MouseHover
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnImportExcel_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnImportExcel.MouseLeave
        btnImportExcel.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    Private Sub btnExportCertificate_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportCertificate.MouseHover
        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnExportCertificate_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnExportCertificate.MouseLeave

        btnExportCertificate.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' The report must be loaded before PolulateForm12BB runs, because that routine sets the data
    ''' source and section suppression on ReportToView. Creating a new ReportDocument for each
    ''' preview starts from the section settings in the file rather than those of an earlier
    ''' preview.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        On Error GoTo L1
        ReportToView = Nothing
        ReportToView = New CrystalDecisions.CrystalReports.Engine.ReportDocument

        ' The report file is read from a Reports folder beside the executable.
        ReportToView.Load(Application.StartupPath & "\Reports\Form12BB.rpt", CrystalDecisions.Shared.OpenReportMethod.OpenReportByDefault)
        Call PolulateForm12BB()
        ReportToView.PrintOptions.PaperOrientation = CrystalDecisions.Shared.PaperOrientation.Portrait
        ReportToView.PrintOptions.PaperSize = CrystalDecisions.Shared.PaperSize.PaperA4
        ReportToView.PrintOptions.ApplyPageMargins(New CrystalDecisions.Shared.PageMargins)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()
L0:
        Exit Sub
L1:
        MsgBox("Error at frmForm12BB : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Opens the template download address through explorer. Because of On Error Resume Next, a
    ''' failed launch does nothing visible.
    ''' </summary>
    Private Sub lnkDownloadTemplate_LinkClicked(ByVal sender As System.Object, ByVal e As System.Windows.Forms.LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
        On Error Resume Next
        Shell("explorer http://downloads.example/Temp/Form%2012BB%20Template.xls", AppWinStyle.MaximizedFocus)
    End Sub

    Private Sub sprEmployee_CellClick(ByVal sender As System.Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprEmployee.CellClick
    End Sub

    ''' <summary>
    ''' Any key press in the sheet marks the active row as touched in column 0's Tag. Delete or
    ''' Escape clears the active cell's text, but only when the cell is selected and neither its
    ''' column nor the cell itself is locked.
    ''' </summary>
    Private Sub sprEmployee_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprEmployee.KeyDown
        sprEmployee_Sheet1.Cells(sprEmployee_Sheet1.ActiveRowIndex, 0).Tag = "1"
        Dim lnRowIndex As Integer = sprEmployee_Sheet1.ActiveRowIndex
        Dim lnColIndex As Integer = sprEmployee_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprEmployee_Sheet1.IsSelected(lnRowIndex, lnColIndex) And sprEmployee_Sheet1.Columns(lnColIndex).Locked = False Then
                If sprEmployee_Sheet1.Cells(lnRowIndex, lnColIndex).Locked Then
                Else
                    sprEmployee_Sheet1.Cells(lnRowIndex, lnColIndex).ResetText()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Typing in a cell marks its row as touched, matching the key and combo handlers.
    ''' </summary>
    Private Sub sprEmployee_EditChange(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprEmployee.EditChange
        sprEmployee_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub
End Class
