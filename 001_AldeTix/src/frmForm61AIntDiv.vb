''' <summary>
''' Keeps one assessee's dividend (code 015) and interest (code 016) report rows for one financial
''' year, each kind in its own database table whose name ends with the year label. Picking a code in
''' cboSFTCode shows the matching tab and sets strAnnexureApplicable to "E" or "F". It then creates
''' that table if needed and loads it into its grid, and every later button and menu action branches
''' on that letter. Edits and pastes flag rows through the Tag of column 0, and a save writes only
''' flagged rows, then reloads the grid, which clears the flags. Validation, export, import and
''' delete-all all reach the same table, filtered by intForm61AId.
''' </summary>
Public Class frmForm61AIntDiv

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Set to "E" after code 015 is picked and to "F" after code 016. Save, export, validation,
    ''' import, search and the row menus all branch on it, and each does nothing while it is still
    ''' empty. A combo text outside the two cases leaves the previous letter in place.
    ''' </summary>
    Dim strAnnexureApplicable As String
    ''' <summary>
    ''' Assessee number copied from lnAssesseeNo at load. It fills AssesseeNo on every saved or
    ''' imported record and filters every select and delete in this form.
    ''' </summary>
    Dim intForm61AId As Integer
    Dim filePath As String


    ''' <summary>
    ''' This must run before any table access, because lblFY, filled here, supplies the year suffix
    ''' of every table name used below. The assessee name and year are copied from frmAssesseeIndex
    ''' as they stand when this form loads, so later changes there do not reach this form.
    ''' </summary>
    Private Sub frmForm16AIntDiv_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Me.MdiParent = MDIParent1
        intForm61AId = lnAssesseeNo
        lblAssesseeName.Text = frmAssesseeIndex.txtLName.Text
        lblFY.Text = frmAssesseeIndex.cboFY.Text
        Me.Text = Me.Text + "- " + strAssesseeName
    End Sub

    ''' <summary>
    ''' Both tabs are removed first, so at most one of them is ever shown. The chosen tab is
    ''' inserted at index 0, so SelectedIndex = 0 at the end selects it. The table check runs before
    ''' the load because the load selects from a year table that may not exist yet.
    ''' </summary>
    Private Sub cboSFTCode_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboSFTCode.SelectedIndexChanged
        If TabControl1.TabPages.Contains(TabInterest) = True Then
            TabControl1.TabPages.Remove(TabInterest)
        End If

        If TabControl1.TabPages.Contains(TabDividend) = True Then
            TabControl1.TabPages.Remove(TabDividend)
        End If

        Select Case cboSFTCode.Text

            Case "015: Dividend Income."
                TabControl1.TabPages.Insert(0, TabDividend)
                strAnnexureApplicable = "E"
                CheckAIRForm61APartEDividendDetails()
                LoadPartEDividendDetails()
            Case "016: Interest Income."
                TabControl1.TabPages.Insert(0, TabInterest)
                strAnnexureApplicable = "F"
                CheckAIRForm61APartFInterestDetails()
                LoadPartFInterestDetails()

        End Select
        ' If the text matches neither case, no tab is inserted, and index 0 is whatever tab is
        ' still first.
        TabControl1.SelectedIndex = 0

    End Sub
    ''' <summary>
    ''' Sends the save to the grid that matches the current letter. If no code has been picked yet,
    ''' nothing is saved.
    ''' </summary>
    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        Select Case strAnnexureApplicable
            Case "E"
                SavePartEDividendDetails()
            Case "F"
                SavePartFInterestDetails()
        End Select
    End Sub

    ''' <summary>
    ''' Writes only rows whose column-0 Tag is 1, as set by EditChange or MarkPastedRows. Column 0
    ''' holds the record Id from the load. A blank or 0 Id means a new record is inserted; any other
    ''' value re-reads that record by ID and overwrites its fields. The grid is reloaded after the
    ''' loop, so newly inserted rows show their Ids.
    ''' </summary>
    Private Sub SavePartEDividendDetails()
        On Error GoTo Error_Handler
        Dim SqlString As String
        ' The year label gives the table suffix, with each dash replaced by an underscore. A label
        ' "aaaa-bb" gives a name ending "_aaaa_bb".
        Dim strTableName As String = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")
        Dim rsRst As DataTable
        Dim newRow As DataRow
        Dim intRow As Integer

        ' This query is used only to get the table's column layout. The first new rows are created
        ' from its result.
        SqlString = "Select * From " & strTableName & " where AssesseeNo=-1"
        rsRst = Connect.GetTable(SqlString)
        ' NonEmptyRowCount bounds the loop, so the blank rows the load appends after the data are
        ' not visited unless something was typed into them.
        For intRow = 0 To sprSFT015_Sheet1.NonEmptyRowCount - 1
            If Val(sprSFT015_Sheet1.Cells(intRow, 0).Tag) = 1 Then
                lblStatus.Text = "Saving PartD Interest Details : Row No. " & intRow + 1
                ' Val of a blank cell is 0, so a row typed into one of the appended blank rows
                ' counts as new.
                If Val(sprSFT015_Sheet1.Cells(intRow, 0).Value) = 0 Then
                    newRow = rsRst.NewRow
                Else
                    ' For an existing record, both rsRst and SqlString are replaced by that single
                    ' record. Later new rows in the same pass are then created from this table and
                    ' written through this query, not the -1 query.
                    SqlString = "Select * From " & strTableName & " Where ID =" & Val(sprSFT015_Sheet1.Cells(intRow, 0).Value).ToString
                    rsRst = Connect.GetTable(SqlString)
                    ' Rows(0) requires the ID to still exist. If no record comes back, an error
                    ' ends the pass in the handler.
                    newRow = rsRst.Rows(0)
                End If
                newRow.Item("AssesseeNo") = intForm61AId

                newRow.Item("RSN") = sprSFT015_Sheet1.Cells(intRow, 1).Text
                newRow.Item("PersonName") = sprSFT015_Sheet1.Cells(intRow, 2).Text
                ' PAN is stored upper-cased. The other text columns are stored exactly as typed.
                newRow.Item("PAN") = UCase(sprSFT015_Sheet1.Cells(intRow, 3).Text)
                newRow.Item("Aadhaar") = sprSFT015_Sheet1.Cells(intRow, 4).Text
                newRow.Item("Address") = sprSFT015_Sheet1.Cells(intRow, 5).Text
                newRow.Item("Pin") = sprSFT015_Sheet1.Cells(intRow, 6).Text
                newRow.Item("MobileNumber") = sprSFT015_Sheet1.Cells(intRow, 7).Text

                newRow.Item("EmailId") = sprSFT015_Sheet1.Cells(intRow, 8).Text
                ' Val turns a blank or non-numeric amount into 0 before it is stored.
                newRow.Item("TotDividend") = Val(sprSFT015_Sheet1.Cells(intRow, 9).Value)

                ' Only a new row has to be added to the table. An existing row was changed in
                ' place and is already part of rsRst.
                If Val(sprSFT015_Sheet1.Cells(intRow, 0).Value) = 0 Then
                    rsRst.Rows.Add(newRow)
                End If
                ' Each changed row is written as soon as it is filled and its flag is cleared. An
                ' error jumps to the handler, so rows before it stay saved and the grid is not reloaded.
                Connect.UpdateDataSet(SqlString, rsRst)
                sprSFT015_Sheet1.Cells(intRow, 0).Tag = ""
            End If
        Next
        ' DoEvents lets the status label repaint before the reload, which may take a while on a
        ' large table.
        Application.DoEvents()
        lblStatus.Text = "Please wait : Loading All Updated Records of Part D Transaction Details"
        Application.DoEvents()
        LoadPartEDividendDetails()

Error_Handler_Exit:
        Exit Sub

' Any error shows the method name and error text, then leaves through Error_Handler_Exit without
' reloading the grid.
Error_Handler:
        MsgBox("Error at frmForm61ANew : SavePartEDividendDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    ''' <summary>
    ''' Rebuilds the dividend grid from the table. Setting RowCount to 0 first drops the old rows
    ''' and their flags, the count is then set to the number of records before binding, and ten
    ''' blank rows are appended for typing. Columns follow the select list, so column 0 is Id and
    ''' column 9 is TotDividend, the indexes that save, validation and search rely on.
    ''' </summary>
    Private Sub LoadPartEDividendDetails()
        On Error GoTo Error_Handler
        Dim SqlString As String
        Dim strTableName As String = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")
        Dim rsRst As DataTable
        Dim intRow As Integer

        SqlString = "Select Id,RSN,PersonName,PAN,Aadhaar,Address,Pin,MobileNumber,EmailId,TotDividend From " & strTableName & " Where AssesseeNo=" & intForm61AId.ToString & " order by Id"
        rsRst = Connect.GetTable(SqlString)
        ' txtTotal adds up column 9 through Val. Two records of 100 and 250 leave it at 350, and
        ' an empty table leaves 0.
        txtTotal.Text = 0
        sprSFT015_Sheet1.RowCount = 0
        sprSFT015_Sheet1.RowCount = rsRst.Rows.Count
        sprSFT015_Sheet1.DataSource = rsRst
        sprSFT015_Sheet1.RowCount += 10
        For intRow = 0 To sprSFT015_Sheet1.NonEmptyRowCount - 1
            ' Clearing every Tag marks the freshly loaded rows as unchanged, so saving straight
            ' after a load writes nothing.
            sprSFT015_Sheet1.Cells(intRow, 0).Tag = ""
            txtTotal.Text = Val(txtTotal.Text) + Val(sprSFT015_Sheet1.Cells(intRow, 9).Value)
        Next

        lblStatus.Text = "Total " & sprSFT015_Sheet1.NonEmptyRowCount & " Reports Loaded in PartE Transaction Details"

Error_Handler_Exit:
        Exit Sub

Error_Handler:
        MsgBox("Error at frmForm61ANew : LoadPartEDividendDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    ''' <summary>
    ''' Same flow as the dividend save, but on the interest table and grid. Columns 5 to 8 hold
    ''' mobile, email, account number and account type, and column 9 holds the interest amount.
    ''' </summary>
    Private Sub SavePartFInterestDetails()
        On Error GoTo Error_Handler
        Dim SqlString As String
        Dim strTableName As String = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")
        Dim rsRst As DataTable
        Dim newRow As DataRow
        Dim intRow As Integer

        SqlString = "Select * From " & strTableName & " where AssesseeNo=-1"
        rsRst = Connect.GetTable(SqlString)
        For intRow = 0 To sprSFT016_Sheet1.NonEmptyRowCount - 1
            ' The Tag flag works the same way as in the dividend grid: only rows edited or pasted
            ' since the last load are written.
            If Val(sprSFT016_Sheet1.Cells(intRow, 0).Tag) = 1 Then
                lblStatus.Text = "Saving PartF Interest Details : Row No. " & intRow + 1
                If Val(sprSFT016_Sheet1.Cells(intRow, 0).Value) = 0 Then
                    newRow = rsRst.NewRow
                Else
                    ' As in the dividend save, an existing record replaces rsRst and SqlString for
                    ' the rest of this pass.
                    SqlString = "Select * From " & strTableName & " Where ID =" & Val(sprSFT016_Sheet1.Cells(intRow, 0).Value).ToString
                    rsRst = Connect.GetTable(SqlString)
                    newRow = rsRst.Rows(0)
                End If
                newRow.Item("AssesseeNo") = intForm61AId

                newRow.Item("RSN") = sprSFT016_Sheet1.Cells(intRow, 1).Text
                newRow.Item("PersonName") = sprSFT016_Sheet1.Cells(intRow, 2).Text
                newRow.Item("PAN") = UCase(sprSFT016_Sheet1.Cells(intRow, 3).Text)
                newRow.Item("Aadhaar") = sprSFT016_Sheet1.Cells(intRow, 4).Text
                newRow.Item("MobileNumber") = sprSFT016_Sheet1.Cells(intRow, 5).Text
                newRow.Item("EmailId") = sprSFT016_Sheet1.Cells(intRow, 6).Text
                newRow.Item("AccountNumber") = sprSFT016_Sheet1.Cells(intRow, 7).Text
                newRow.Item("AccountType") = sprSFT016_Sheet1.Cells(intRow, 8).Text

                ' Val stores a blank or non-numeric interest amount as 0.
                newRow.Item("TotInterest") = Val(sprSFT016_Sheet1.Cells(intRow, 9).Value)

                If Val(sprSFT016_Sheet1.Cells(intRow, 0).Value) = 0 Then
                    rsRst.Rows.Add(newRow)
                End If

                ' Each flagged row is written as soon as it is filled, and its flag is cleared
                ' only after that call returns. A row that fails keeps its flag, and the rows
                ' before it stay saved.
                Connect.UpdateDataSet(SqlString, rsRst)
                sprSFT016_Sheet1.Cells(intRow, 0).Tag = ""
            End If
        Next

        Application.DoEvents()
        lblStatus.Text = "Please wait : Loading All Updated Records of Part F Interest Details"
        Application.DoEvents()
        LoadPartFInterestDetails()
Error_Handler_Exit:
        Exit Sub

Error_Handler:
        MsgBox("Error at frmForm61ANew : SavePartFInterestDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    ''' <summary>
    ''' Rebuilds the interest grid from the table the same way as the dividend load. Column 0 is Id
    ''' and column 9 is TotInterest, matching the select list order.
    ''' </summary>
    Private Sub LoadPartFInterestDetails()
        On Error GoTo Error_Handler
        Dim SqlString As String
        Dim strTableName As String = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")
        Dim rsRst As DataTable
        Dim intRow As Integer

        SqlString = "Select Id,RSN,PersonName,PAN,Aadhaar,MobileNumber,EmailId,AccountNumber,AccountType,TotInterest From " & strTableName & " Where AssesseeNo=" & intForm61AId.ToString & " order by id"
        rsRst = Connect.GetTable(SqlString)
        txtTotal.Text = 0
        sprSFT016_Sheet1.RowCount = 0
        sprSFT016_Sheet1.RowCount = rsRst.Rows.Count
        sprSFT016_Sheet1.DataSource = rsRst
        sprSFT016_Sheet1.RowCount += 10
        For intRow = 0 To sprSFT016_Sheet1.NonEmptyRowCount - 1
            sprSFT016_Sheet1.Cells(intRow, 0).Tag = ""
            ' The running total of column 9 goes to the same txtTotal used by the dividend grid,
            ' so it always shows the figure for the grid loaded last.
            txtTotal.Text = Val(txtTotal.Text) + Val(sprSFT016_Sheet1.Cells(intRow, 9).Value)
        Next

        lblStatus.Text = "Total " & sprSFT016_Sheet1.NonEmptyRowCount & " Reports Loaded in PartF Interest Details"
Error_Handler_Exit:
        Exit Sub

Error_Handler:
        MsgBox("Error at frmForm61ANew : LoadPartFInterestDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub

    ''' <summary>
    ''' Makes sure the year's dividend table exists before anything reads it. On SQL Server it looks
    ''' the name up in sys.Tables, passing it as a parameter, and runs CREATE TABLE only when no row
    ''' comes back. On MySQL it relies on CREATE TABLE IF NOT EXISTS, run through RunSqlResumeNext.
    ''' Both schemas have an auto-numbered ID primary key, which is what grid column 0 holds.
    ''' </summary>
    Private Sub CheckAIRForm61APartEDividendDetails(Optional strTabName As String = "")
        On Error GoTo Error_Handler

        Dim strSQL As String
        Dim strTableName As String = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")

        If blnIsMySql = False Then
            ' The connection is checked before cnTPTDS is used for the lookup and the create.
            DataGateway.CheckDatabaseConnection()
            strSQL = "Select * from sys.Tables where name = @TableName"
            Dim dbCommand As New SqlClient.SqlCommand(strSQL, cnTPTDS)
            dbCommand.Parameters.AddWithValue("@TableName", strTableName)
            Dim dbRead As SqlClient.SqlDataReader
            dbRead = dbCommand.ExecuteReader
            If dbRead.HasRows = True Then
                ' The reader is closed before any other command runs on the same connection. A
                ' SqlConnection without multiple active result sets refuses a second command while
                ' a reader is open.
                dbRead.Close()
            Else
                dbCommand = Nothing
                dbRead.Close()
                ' The column list matches the fields the dividend save, import and export use.
                ' TotDividend is Decimal(18,0), so stored amounts have no fractional part.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[RSN] [bigint] NULL," & _
                "[PersonName] [nvarchar](max) NULL," & _
                "[PAN] [nvarchar](50) NULL," & _
                "[Aadhaar] [nvarchar](50) NULL," & _
                "[MobileNumber] [nvarchar](50) NULL," & _
                "[EmailId] [nvarchar](200) NULL," & _
                "[Address] [nvarchar](max) NULL," & _
                "[pin] [nvarchar](max) NULL," & _
                "[TotDividend] [Decimal](18,0) NULL," & _
                "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " & _
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                "ON [PRIMARY]) ON [PRIMARY]"
                dbCommand = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                dbCommand.ExecuteNonQuery()
                dbCommand = Nothing
            End If


        Else
            ' On MySQL the existence check is part of the statement itself, so no sys.Tables
            ' lookup is needed.
            strSQL = "CREATE TABLE If Not EXISTS " & strTableName & "( ID bigint Not NULL AUTO_INCREMENT, AssesseeNo bigint NULL, RSN bigint NULL, PersonName nvarchar(500) NULL," &
                "PAN nvarchar(50) NULL, Aadhaar nvarchar(50) NULL, MobileNumber nvarchar(50) NULL, EmailId nvarchar(200) NULL, Address nvarchar(500) NULL, pin nvarchar(50) NULL, TotDividend Decimal(18,0) NULL, PRIMARY KEY (`ID`));"
            Connect.RunSqlResumeNext(strSQL)
        End If

Error_Handler_Exit:
        Exit Sub

Error_Handler:
        MsgBox("Error at frmForm61ANew : CheckAIRForm61APartEDividendDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    ''' <summary>
    ''' Makes sure the year's interest table exists, using the same two-branch approach as the
    ''' dividend check. It adds account number and account type columns in place of address and pin.
    ''' </summary>
    Private Sub CheckAIRForm61APartFInterestDetails(Optional strTabName As String = "")
        On Error GoTo Error_Handler
        Dim strSQL As String
        Dim dbCommand As SqlClient.SqlCommand
        Dim dbRead As SqlClient.SqlDataReader
        ' Here the connection is checked for both database kinds, unlike the dividend check, which
        ' checks it only on the SQL Server path.
        Call DataGateway.CheckDatabaseConnection()
        Dim strTableName As String = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")

        If blnIsMySql = False Then
            strSQL = "Select * from sys.Tables where name = @TableName"
            dbCommand = New SqlClient.SqlCommand(strSQL, cnTPTDS)
            dbCommand.Parameters.AddWithValue("@TableName", strTableName)
            dbRead = dbCommand.ExecuteReader
            If dbRead.HasRows = True Then
                dbRead.Close()
            Else
                dbCommand = Nothing
                dbRead.Close()
                ' TotInterest is Decimal(18,0), so, as with dividends, stored amounts have no
                ' fractional part.
                strSQL = "CREATE TABLE [dbo].[" & strTableName & "](" & _
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[RSN] [bigint] NULL," & _
                "[PersonName] [nvarchar](max) NULL," & _
                "[PAN] [nvarchar](50) NULL," & _
                "[Aadhaar] [nvarchar](50) NULL," & _
                "[MobileNumber] [nvarchar](50) NULL," & _
                "[EmailId] [nvarchar](200) NULL," & _
                "[AccountNumber] [nvarchar](50) NULL," & _
                "[AccountType] [nvarchar](100) NULL," & _
                "[TotInterest] [Decimal](18,0) NULL," & _
                "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " & _
                "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, " & _
                "ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                "ON [PRIMARY]) ON [PRIMARY]"
                dbCommand = New SqlClient.SqlCommand(strSQL, cnTPTDS)
                dbCommand.ExecuteNonQuery()
                dbCommand = Nothing
            End If
        Else
            ' The MySQL schema gives AccountNumber and AccountType different lengths from the SQL
            ' Server schema above.
            strSQL = "CREATE TABLE If Not EXISTS " & strTableName & "( ID bigint Not NULL AUTO_INCREMENT, AssesseeNo bigint NULL, RSN bigint NULL, PersonName nvarchar(500) NULL," &
                "PAN nvarchar(50) NULL, Aadhaar nvarchar(50) NULL, MobileNumber nvarchar(50) NULL, EmailId nvarchar(200) NULL, AccountNumber nvarchar(500) NULL, AccountType nvarchar(50) NULL, TotInterest Decimal(18,0) NULL, PRIMARY KEY (`ID`));"

            Connect.RunSqlResumeNext(strSQL)
        End If

Error_Handler_Exit:
        Exit Sub

Error_Handler:
        MsgBox("Error at frmForm61ANew : CheckAIRForm61APartFInterestDetails " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' When the grid reports a forward move, one row is appended, so the user can keep typing past
    ''' the last row.
    ''' </summary>
    Private Sub sprSFT015_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSFT015.Advance
        If e.AdvanceNext = True Then
            sprSFT015_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' Interest grid counterpart: a forward move appends one row.
    ''' </summary>
    Private Sub sprSFT016_Advance(sender As Object, e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprSFT016.Advance
        If e.AdvanceNext = True Then
            sprSFT016_Sheet1.RowCount += 1
        End If
    End Sub
    ''' <summary>
    ''' Only a licensed copy whose product is neither ETDS_STANDARD nor ETDS_PROFESSIONAL gets past
    ''' these two checks. Every other case shows a message and exits.
    ''' </summary>
    Private Sub btnGenerateXML_Click(sender As Object, e As EventArgs) Handles btnGenerateXML.Click
        If LicenseType <> License_Type.LIC_VERSION Then
            MsgBox("AIR File Generation Only Available with License Version of TaxPro e-TDS Corporate. For more details contact Example Softworks Ltd., Springfield. Call 000-0000000")
            Exit Sub
        End If

        If LicenseType = License_Type.LIC_VERSION Then
            If LicenseProduct = License_Product.ETDS_STANDARD Or LicenseProduct = License_Product.ETDS_PROFESSIONAL Then
                MsgBox("AIR File Generation Only Available with License Version of TaxPro e-TDS Corporate. For more details contact Example Softworks Ltd., Springfield. Help Desk -000-0000000")
                Exit Sub

            End If
        End If

        ' The export reads the stored table, not the grid, so unsaved edits are left out of the
        ' file.
        MsgBox("Before Generating File make sure you have saved your data, because xml will be prepared from your saved data")
        Select Case strAnnexureApplicable
            Case "E"
                CreateDividendDetailsTextFile()
            Case "F"
                CreateInterestDetailsTextFile()
        End Select

    End Sub
    ''' <summary>
    ''' Writes a pipe-delimited text file: a header line, then one line per stored dividend record
    ''' of this assessee in Id order. Cancelling the dialog returns before anything is read or
    ''' written.
    ''' </summary>
    Private Sub CreateDividendDetailsTextFile()
        Dim openFileSaveDiag As New SaveFileDialog()
        Dim strFileName As String
        Dim strLine As String = ""
        Dim rsAIR As DataTable
        Dim SqlString As String
        openFileSaveDiag.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileSaveDiag.FilterIndex = 0

        ' The suggested name joins the PAN text, "_Dividend_FY_" and the year label with its
        ' dashes removed. PAN "P" with label "aaaa-bb" gives "P_Dividend_FY_aaaabb".
        openFileSaveDiag.FileName = frmAssesseeIndex.txtPAN.Text + "_Dividend_FY_" + lblFY.Text.Replace("-", "")
        If openFileSaveDiag.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        strFileName = openFileSaveDiag.FileName
        ' The same table name is quoted with brackets for SQL Server and with back-quotes for
        ' MySQL.
        If blnIsMySql = False Then
            SqlString = "select * from [AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_") & "]  Where AssesseeNo=" & intForm61AId.ToString & " order by Id"

        Else
            SqlString = "select * from `AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_") & "`  Where AssesseeNo=" & intForm61AId.ToString & " order by Id"
        End If

        rsAIR = Connect.GetTable(SqlString)

        ' File number 1 is opened in Output mode, which replaces an existing file of that name. It
        ' is closed after the last record.
        FileOpen(1, strFileName, OpenMode.Output)
        strLine = strLine & "RSN" & "|"

        strLine = strLine & "FY" & "|"

        strLine = strLine & "Name" & "|"

        strLine = strLine & "PAN" & "|"

        strLine = strLine & "Aadhaar" & "|"

        strLine = strLine & "Address" & "|"

        strLine = strLine & "Pincode" & "|"

        strLine = strLine & "Mobile" & "|"

        strLine = strLine & "Email" & "|"
        strLine = strLine & "Dividend"
        PrintLine(1, strLine)

        For lngX As Long = 0 To rsAIR.Rows.Count - 1

            strLine = ""

            ' Fields are written in header order using ToString. A NULL column becomes an empty
            ' field between two pipes, so the field count stays fixed.
            strLine = strLine & rsAIR.Rows(lngX).Item("RSN").ToString & "|"

            ' The FY field is the first four characters of the year label. Label "aaaa-bb" gives
            ' "aaaa" on every line.
            strLine = strLine & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("PersonName").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("PAN").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("Aadhaar").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("Address").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("Pin").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("MobileNumber").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("EmailId").ToString & "|"
            strLine = strLine & rsAIR.Rows(lngX).Item("TotDividend").ToString

            PrintLine(1, strLine)
        Next
        FileClose(1)

        ShowMessage("File Created Successfully in " + strFileName.ToString)
    End Sub
    ''' <summary>
    ''' Same file layout as the dividend export, with account number and account type in place of
    ''' address and pin. The person name is trimmed here.
    ''' </summary>
    Private Sub CreateInterestDetailsTextFile()
        Dim openFileSaveDiag As New SaveFileDialog()
        Dim strFileName As String
        Dim strLine As String = ""
        Dim rsAIR As DataTable
        Dim SqlString As String
        openFileSaveDiag.Filter = "Text files (*.txt)|*.txt|All files (*.*)|*.*"
        openFileSaveDiag.FilterIndex = 0

        ' The suggested name is built the same way as the dividend one, with "_Interest_FY_" in
        ' the middle.
        openFileSaveDiag.FileName = frmAssesseeIndex.txtPAN.Text + "_Interest_FY_" + lblFY.Text.Replace("-", "")
        If openFileSaveDiag.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        strFileName = openFileSaveDiag.FileName

        If blnIsMySql = False Then
            SqlString = "select * from [AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_") & "] Where AssesseeNo=" & intForm61AId.ToString & " order by Id"

        Else
            SqlString = "select * from `AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_") & "` Where AssesseeNo=" & intForm61AId.ToString & " order by Id"
        End If

        rsAIR = Connect.GetTable(SqlString)

        FileOpen(1, strFileName, OpenMode.Output)
        strLine = strLine & "RSN" & "|"

        strLine = strLine & "FY" & "|"

        strLine = strLine & "Name" & "|"

        strLine = strLine & "PAN" & "|"

        strLine = strLine & "Aadhaar" & "|"

        strLine = strLine & "Mobile" & "|"

        strLine = strLine & "Email" & "|"

        strLine = strLine & "Account Number" & "|"

        strLine = strLine & "Type of Account" & "|"
        strLine = strLine & "Interest"
        PrintLine(1, strLine)

        For lngX As Long = 0 To rsAIR.Rows.Count - 1

            strLine = ""

            strLine = strLine & rsAIR.Rows(lngX).Item("RSN").ToString & "|"

            strLine = strLine & Microsoft.VisualBasic.Strings.Left(lblFY.Text, 4) & "|"

            strLine = strLine & Trim(rsAIR.Rows(lngX).Item("PersonName").ToString) & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("PAN").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("Aadhaar").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("MobileNumber").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("EmailId").ToString & "|"

            strLine = strLine & rsAIR.Rows(lngX).Item("AccountNumber").ToString & "|"

            ' Only the first character of the account type is written. A stored "Xyz" becomes "X",
            ' and an empty value becomes a single space, so the field is never empty.
            If rsAIR.Rows(lngX).Item("AccountType").ToString <> "" Then
                strLine = strLine & Microsoft.VisualBasic.Strings.Left(rsAIR.Rows(lngX).Item("AccountType").ToString, 1) & "|"
            Else
                strLine = strLine & " " & "|"
            End If

            strLine = strLine & rsAIR.Rows(lngX).Item("TotInterest").ToString
            PrintLine(1, strLine)
        Next
        FileClose(1)

        ShowMessage("File Created Successfully in " + strFileName.ToString)
    End Sub

    ''' <summary>
    ''' Puts the message in the given row of the error sheet. Once the sheet already has 50 or more
    ''' rows, each call first appends one more row.
    ''' </summary>
    Private Sub WriteErrorFile(ByVal IntRowNum As Integer, ByVal strError As String)
        If Not sprError_Sheet1.RowCount < 50 Then
            sprError_Sheet1.RowCount += 1
        End If
        sprError_Sheet1.Cells(IntRowNum, 0).Text = strError
    End Sub
    ''' <summary>
    ''' Passing 0 selects the plain-validation messages in ValidateInterest_Dividend.
    ''' </summary>
    Private Sub btnValidateData_Click(sender As Object, e As EventArgs) Handles btnValidateData.Click
        ValidateInterest_Dividend(0)
    End Sub
    ''' <summary>
    ''' Collects every problem as a line in the error sheet. Dividend rows are checked as they stand
    ''' in the grid, interest rows as stored in the table, and both kinds are then checked for
    ''' duplicates in the stored data. With intButton 0, a clean run shows a success message and any
    ''' error switches to the error tab. With 1, both outcomes get their own message.
    ''' </summary>
    Private Sub ValidateInterest_Dividend(ByVal intButton As Int16)
        On Error GoTo Error_Handler
        Dim blnValidateSuccess As Boolean = True
        ' The error sheet is cleared and reset to 50 rows before each run, so messages from an
        ' earlier run do not remain.
        sprError_Sheet1.ClearRange(0, 0, sprError_Sheet1.RowCount - 1, sprError_Sheet1.ColumnCount - 1, True)
        sprError_Sheet1.RowCount = 0
        sprError_Sheet1.RowCount = 50
        Dim intRow As Integer = 0

        lblStatus.Text = "Please wait..Validating Part-A Statement Details"

        Select Case strAnnexureApplicable
            Case "E"
                ' Row numbers in the messages are grid positions plus one, so the first grid row
                ' is reported as Row No. 1.
                For x As Double = 0 To sprSFT015_Sheet1.NonEmptyRowCount - 1
                    ' Val of a blank RSN is 0, so a blank RSN and a zero RSN both fail.
                    If Val(sprSFT015_Sheet1.Cells(x, 1).Value) = 0 Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: RSN should not blank (upto 10 digit) in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(sprSFT015_Sheet1.Cells(x, 2).Text) > 150 Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: Name of the person / Entity upto 150 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    ' PAN must be exactly 10 characters. A blank PAN, a shorter one and a longer
                    ' one all fail.
                    If Len(sprSFT015_Sheet1.Cells(x, 3).Text) <> 10 Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: PAN of the person / Entity upto 10 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    ' Aadhaar may be empty. If it is given, it must be exactly 12 characters, as in
                    ' the interest check below.
                    If Len(sprSFT015_Sheet1.Cells(x, 4).Text) <> 12 And sprSFT015_Sheet1.Cells(x, 4).Text <> "" Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: Enter 12 digit Aadhar number in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(sprSFT015_Sheet1.Cells(x, 5).Text) > 600 And sprSFT015_Sheet1.Cells(x, 5).Text <> "" Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: Address No upto 600 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    ' Pin, mobile and email are optional. Each is checked only for its maximum
                    ' length: 6, 20 and 100 characters.
                    If Len(sprSFT015_Sheet1.Cells(x, 6).Text) > 6 And sprSFT015_Sheet1.Cells(x, 6).Text <> "" Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: Pin code upto 6 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(sprSFT015_Sheet1.Cells(x, 7).Text) > 20 And sprSFT015_Sheet1.Cells(x, 7).Text <> "" Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: Mobile No upto 20 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(sprSFT015_Sheet1.Cells(x, 8).Text) > 100 And sprSFT015_Sheet1.Cells(x, 8).Text <> "" Then
                        WriteErrorFile(intRow, "Part-E Dividend Details: enter email id upto 100 character in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                Next
                Dim strTableName As String = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")
                ' Finds PANs that appear in more than one stored record of this assessee, leaving
                ' out the value 'PANNOTAVBL'. It reads saved data, so unsaved grid edits do not
                ' count here.
                Dim strSQL As String = "SELECT PAN FROM " & strTableName & " where AssesseeNo=" & intForm61AId.ToString & " and PAN<>'PANNOTAVBL' GROUP BY PAN HAVING COUNT(*)>1"
                Dim rsData As DataTable
                rsData = Connect.GetTable(strSQL)
                For x As Double = 0 To rsData.Rows.Count - 1
                    WriteErrorFile(intRow, "Part-E Dividend Details: Duplicate PAN found in PAN-" + rsData.Rows(x).Item("PAN").ToString & "")
                    intRow = intRow + 1
                Next
                rsData.Dispose()

            Case "F"


                Dim strTableName As String = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")
                ' Interest checks read the saved records, so unsaved grid edits are not validated.
                ' Row numbers are positions in Id order plus one, which match grid rows right
                ' after a load.
                Dim strSQL As String = "Select Id,RSN,PersonName,PAN,Aadhaar,MobileNumber,EmailId,AccountNumber,AccountType,TotInterest From " & strTableName & " Where AssesseeNo=" & intForm61AId.ToString & " order by Id"
                Dim rsData As DataTable
                rsData = Connect.GetTable(strSQL)
                For x As Double = 0 To rsData.Rows.Count - 1
                    If Val(rsData.Rows(x).Item("RSN").ToString) = 0 Then
                        WriteErrorFile(intRow, "Part-E Interest Details: RSN should not blank (upto 10 digit) in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(rsData.Rows(x).Item("PersonName").ToString) > 150 Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Name of the person / Entity upto 150 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    ' As for dividends, PAN must be exactly 10 characters, and a blank PAN fails.
                    If Len(rsData.Rows(x).Item("PAN").ToString) <> 10 Then
                        WriteErrorFile(intRow, "Part-E Interest Details: PAN of the person / Entity upto 10 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(rsData.Rows(x).Item("Aadhaar").ToString) <> 12 And rsData.Rows(x).Item("Aadhaar").ToString <> "" Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Enter 12 digit Aadhar number in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(rsData.Rows(x).Item("MobileNumber").ToString) > 20 And rsData.Rows(x).Item("MobileNumber").ToString <> "" Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Mobile No upto 20 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If Len(rsData.Rows(x).Item("EmailId").ToString) > 100 And rsData.Rows(x).Item("EmailId").ToString <> "" Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Email upto 100 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    ' The account number is required, and it fails when empty or longer than 20
                    ' characters.
                    If Len(rsData.Rows(x).Item("AccountNumber").ToString) > 20 Or rsData.Rows(x).Item("AccountNumber").ToString = "" Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Account number upto 20 character only in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                    If rsData.Rows(x).Item("AccountType").ToString = "" Then
                        WriteErrorFile(intRow, "Part-E Interest Details: Account type should not be blank in Row No. " & (x + 1).ToString)
                        intRow = intRow + 1
                    End If
                Next

                ' Flags any combination of PAN, account number and account type stored more than
                ' once. Unlike the dividend duplicate check, no PAN value is left out.
                strSQL = "SELECT PAN, AccountNumber,AccountType FROM " & strTableName & " where AssesseeNo=" & intForm61AId.ToString & " GROUP BY PAN, AccountNumber,AccountType HAVING COUNT(*)>1"
                rsData = New DataTable
                rsData = Connect.GetTable(strSQL)
                For x As Double = 0 To rsData.Rows.Count - 1
                    WriteErrorFile(intRow, "Part-E Interest Details: Duplicate Values of combination (PAN, Account Number,Account Type) in PAN-" _
                    + rsData.Rows(x).Item("PAN").ToString + ", A/c-" + rsData.Rows(x).Item("AccountNumber").ToString + ", Account Type-" + rsData.Rows(x).Item("AccountType").ToString + "")
                    intRow = intRow + 1
                Next
                rsData.Dispose()
        End Select

        ' Success depends only on whether any message reached the error sheet, so every check
        ' above counts the same.
        If sprError_Sheet1.NonEmptyRowCount > 0 Then
            blnValidateSuccess = False
        End If

        ' With intButton 0, a clean run shows a success message. A run with errors falls to the
        ' last branch and switches to the error tab.
        If blnValidateSuccess = True And intButton = 0 Then
            MsgBox("Data Validation Successfully.")
            lblStatus.Text = "Data Validation Successful"
        ElseIf blnValidateSuccess = False And intButton = 1 Then
            MsgBox("XML file Generated in " & filePath & " but " & "Error found During Validation.", MsgBoxStyle.Critical)
            lblStatus.Text = "Error found during Validation"
            TabControl1.SelectTab(TabError)
        ElseIf blnValidateSuccess = True And intButton = 1 Then
            MsgBox("XML Generated Successfully.")
            lblStatus.Text = "Text Generated Successfully."
        Else
            TabControl1.SelectTab(TabError)

        End If
Error_Handler_Exit:
        Exit Sub
Error_Handler:
        MsgBox("Error at frmForm61ANew : CheckXMLFileForValidation " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume Error_Handler_Exit
    End Sub
    ''' <summary>
    ''' Val turns a non-numeric or cancelled answer into 0, which adds nothing. New rows are always
    ''' added at the end of the current grid.
    ''' </summary>
    Private Sub mnuAddRow_Click(sender As Object, e As EventArgs) Handles mnuAddRow.Click
        Dim strRowCount As Integer = Val(InputBox("How many Rows you want to Insert? (Number of Rows Inserted will be insertered at last)"))
        If strRowCount > 0 Then
            Select Case strAnnexureApplicable
                Case "E"
                    sprSFT015_Sheet1.RowCount += strRowCount
                Case "F"
                    sprSFT016_Sheet1.RowCount += strRowCount
            End Select
        End If
    End Sub
    ''' <summary>
    ''' Expects a 1-based range such as "2 - 4". The answer is split on the dash, Val ignores the
    ''' spaces, intCount = 4 - 2 + 1 = 3, and RemoveRows(1, 3) removes grid positions 1 to 3. An
    ''' answer with no dash exits. An end more than one below the start gives a negative count and
    ''' exits. No database command runs here.
    ''' </summary>
    Private Sub mnuDeleteRow_Click(sender As Object, e As EventArgs) Handles mnuDeleteRow.Click
        Dim intStart As Integer

        Dim strLineArraytmp(2) As String
        strLineArraytmp = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.1 - 5 "), "-")
        If UBound(strLineArraytmp) < 1 Then Exit Sub
        intStart = Val(strLineArraytmp(0))
        Dim intCount As Integer

        intCount = CInt(Val(strLineArraytmp(1)))
        intCount = intCount - intStart + 1

        If intCount < 0 Then
            Exit Sub
        End If

        If MsgBox("Do you want to delete total " & intCount.ToString & " Rows ?", MsgBoxStyle.YesNo) = vbNo Then
            Exit Sub
        End If

        Select Case strAnnexureApplicable
            Case "E"
                sprSFT015_Sheet1.RemoveRows(intStart - 1, intCount)
            Case "F"
                sprSFT016_Sheet1.RemoveRows(intStart - 1, intCount)
        End Select
    End Sub
    ''' <summary>
    ''' Imports into whichever table matches the current letter.
    ''' </summary>
    Private Sub btnImportTabDelimitedFile_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.Click
        ImportFormDividendTabDelimitedFile()
    End Sub
    ''' <summary>
    ''' Reads a tab-delimited file whose first line is a header and adds its records to an in-memory
    ''' table built from the -1 query. If the user answers Yes, this assessee's existing records are
    ''' deleted. The new records are then stored in one UpdateDataSet call, and the grid is
    ''' reloaded.
    ''' </summary>
    Private Sub ImportFormDividendTabDelimitedFile()
        On Error GoTo Error_Handler
        If MsgBox("Are you sure want to Import Tab Delimited File?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro e-TDS") = MsgBoxResult.No Then Exit Sub

        Dim openFileDiag As New OpenFileDialog()
        Dim strFileName As String
        openFileDiag.Filter = "Form 61A Interest and Dividend Tab Delimited Files (*.txt)| *.txt"
        openFileDiag.FilterIndex = 1
        If openFileDiag.ShowDialog() = Windows.Forms.DialogResult.Cancel Then Exit Sub

        strFileName = openFileDiag.FileName
        Dim file As System.IO.StreamReader
        ' The reader stays open for the whole import and is closed at Error_Handler_Exit, which
        ' both the success path and the error path reach.
        file = System.IO.File.OpenText(openFileDiag.FileName)
        Dim strSql As String
        Dim lngCounter As Int64 = 0
        Dim strLine As String

        Dim strLines(100) As String
        Dim lngTempCount As Int64 = 0
        Dim newRow As DataRow
        Dim intRecord As Integer = 1

        lblStatus.Visible = True

        Select Case strAnnexureApplicable
            Case "E"
                Dim strTableName As String = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")
                ' Yes removes all of this assessee's rows for the year once the whole file has
                ' been read. No appends the file to the existing rows.
                Dim blnDeleteExisting As Boolean = False
                If MsgBox("Do you want to Import New records and delete existing records?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro e-TDS") = vbYes Then
                    blnDeleteExisting = True
                End If
                strSql = "Select * From " & strTableName & " Where AssesseeNo =" & -1

                Dim Rs As DataTable
                Rs = Connect.GetTable(strSql)
                While Not file.EndOfStream
                    strLine = file.ReadLine()
                    ' lngCounter counts every line read, blank ones included, so only the very
                    ' first line is treated as the header. Blank lines are skipped.
                    If strLine <> "" And lngCounter >= 1 Then
                        strLines = Split(strLine, vbTab)
                        lngTempCount = strLines.Length
                        ' A line whose first two fields are both blank ends the import, and any
                        ' lines after it are ignored.
                        If strLines(0).Trim = "" And strLines(1) = "" Then
                            Exit While
                        End If
                        If lngTempCount > 0 Then
                            ' A line with a blank first field but some other text is skipped
                            ' without ending the import.
                            If strLines(0).Trim <> "" Then
                                newRow = Rs.NewRow
                                lblStatus.Text = "Importing Rec. No." + intRecord.ToString()
                                Application.DoEvents()

                                newRow.Item("AssesseeNo") = Val(intForm61AId)

                                ' File columns in order: RSN, name, PAN, Aadhaar, address, pin,
                                ' mobile, email, dividend amount. They are trimmed but not
                                ' otherwise checked, and PAN is not upper-cased here.
                                newRow.Item("RSN") = strLines(0).Trim
                                newRow.Item("PersonName") = strLines(1).Trim
                                newRow.Item("PAN") = strLines(2).Trim
                                newRow.Item("Aadhaar") = strLines(3).Trim
                                newRow.Item("Address") = strLines(4).Trim
                                newRow.Item("Pin") = strLines(5).Trim
                                newRow.Item("MobileNumber") = strLines(6).Trim
                                newRow.Item("EmailId") = strLines(7).Trim
                                ' Thousands separators are removed before Val, so "1,250" is
                                ' stored as 1250, and a blank amount as 0.
                                newRow.Item("TotDividend") = Val(strLines(8).Trim.Replace(",", ""))
                                Rs.Rows.Add(newRow)
                                intRecord = intRecord + 1
                            End If
                        End If
                    End If
                    lngCounter = lngCounter + 1
                End While
                ' Nothing from the file is stored until the whole file has been read. An error on
                ' any line goes to the handler with none of the file's rows saved and no existing
                ' rows deleted.
                If blnDeleteExisting = True Then
                    Call Connect.RunSql("Delete from " & strTableName & " Where AssesseeNo =" & intForm61AId.ToString & "")
                End If
                ' Every imported record is written in this single call. With Yes, the delete above
                ' has already run by this point.
                Connect.UpdateDataSet(strSql, Rs)
                lblStatus.Text = "Please wait loading updated records.."
                lblStatus.Text = "Form 61A- Tab Delimited File Imported Successfully"
                LoadPartEDividendDetails()
            Case "F"
                Dim strTableName As String = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")
                Dim blnDeleteExisting As Boolean = False
                If MsgBox("Do you want to Import New records and delete existing records?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro e-TDS") = vbYes Then
                    blnDeleteExisting = True
                End If
                ' As in the dividend import, the -1 query only supplies the column layout for the
                ' new rows.
                strSql = "Select * From " & strTableName & " Where AssesseeNo =" & -1
                Dim Rs As DataTable
                Rs = Connect.GetTable(strSql)
                While Not file.EndOfStream
                    strLine = file.ReadLine()
                    If strLine <> "" And lngCounter >= 1 Then
                        strLines = Split(strLine, vbTab)
                        lngTempCount = strLines.Length
                        If strLines(0).Trim = "" And strLines(1) = "" Then
                            Exit While
                        End If
                        If lngTempCount > 0 Then
                            If strLines(0).Trim <> "" Then
                                newRow = Rs.NewRow
                                lblStatus.Text = "Importing Rec. No." + intRecord.ToString()
                                Application.DoEvents()

                                newRow.Item("AssesseeNo") = Val(intForm61AId)
                                ' File columns in order: RSN, name, PAN, Aadhaar, mobile, email,
                                ' account number, account type, interest amount.
                                newRow.Item("RSN") = strLines(0).Trim
                                newRow.Item("PersonName") = strLines(1).Trim
                                newRow.Item("PAN") = strLines(2).Trim
                                newRow.Item("Aadhaar") = strLines(3).Trim
                                newRow.Item("MobileNumber") = strLines(4).Trim
                                newRow.Item("EmailId") = strLines(5).Trim
                                newRow.Item("AccountNumber") = strLines(6).Trim
                                newRow.Item("AccountType") = strLines(7).Trim
                                ' Commas are removed before Val, so "1,250" is stored as 1250.
                                newRow.Item("TotInterest") = Val(strLines(8).Trim.Replace(",", ""))
                                Rs.Rows.Add(newRow)
                                intRecord = intRecord + 1
                            End If
                        End If
                    End If
                    lngCounter = lngCounter + 1
                End While
                If blnDeleteExisting = True Then
                    Call Connect.RunSql("Delete from " & strTableName & " Where AssesseeNo =" & intForm61AId.ToString & "")
                End If
                ' All interest records from the file are written in one call, after the optional
                ' delete.
                Connect.UpdateDataSet(strSql, Rs)
                lblStatus.Text = "Please wait loading updated records.."
                lblStatus.Text = "Form 61A- Tab Delimited File Imported Successfully"
                LoadPartFInterestDetails()
        End Select


Error_Handler_Exit:
        If file IsNot Nothing Then file.Close()
        Exit Sub
Error_Handler:
        MsgBox("Form12BABulk - ImportForm12BATabDelimitedFile" & vbCrLf & Err.Description, vbInformation)
        Resume Error_Handler_Exit
    End Sub


    ''' <summary>
    ''' Any typed edit flags its row. Column 0's Tag is the flag that save checks and load clears.
    ''' </summary>
    Private Sub sprSFT015_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprSFT015.EditChange
        sprSFT015_Sheet1.Cells(e.Row, 0).Tag = 1
    End Sub
    Private Sub sprSFT015_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprSFT015.ClipboardPasting
        ' A paste flags every row of the pasted block, starting at the active row.
        MarkPastedRows(sprSFT015_Sheet1)
    End Sub

    ''' <summary>
    ''' Same row flag for the interest grid.
    ''' </summary>
    Private Sub sprSFT016_EditChange(sender As Object, e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprSFT016.EditChange
        sprSFT016_Sheet1.Cells(e.Row, 0).Tag = 1
    End Sub

    Private Sub sprSFT016_ClipboardPasting(sender As Object, e As FarPoint.Win.Spread.ClipboardPastingEventArgs) Handles sprSFT016.ClipboardPasting
        MarkPastedRows(sprSFT016_Sheet1)
    End Sub

    ''' <summary>
    ''' Counts the pasted lines from the clipboard text after trailing CR and LF are trimmed.
    ''' "a\tb\r\nc\td\r\n" trims to two LF-separated parts, so the active row and the row below it
    ''' are flagged. The range stops at RowCount, so no row past the sheet's end is touched.
    ''' </summary>
    Private Sub MarkPastedRows(ByVal sheet As FarPoint.Win.Spread.SheetView)
        Dim intLines As Integer = Split(Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf), vbLf).Length
        For r As Integer = sheet.ActiveRowIndex To Math.Min(sheet.ActiveRowIndex + intLines, sheet.RowCount) - 1
            sheet.Cells(r, 0).Tag = 1
        Next
    End Sub

    ''' <summary>
    ''' Opens the template spreadsheet's web address through explorer. On Error Resume Next makes a
    ''' failed launch do nothing.
    ''' </summary>
    Private Sub lnkDownloadTemplate_LinkClicked(sender As Object, e As LinkLabelLinkClickedEventArgs) Handles lnkDownloadTemplate.LinkClicked
        On Error Resume Next
        Shell("explorer http://products.example/Temp/Form%2061A%20Interest_dividendDetail.xls", vbMaximizedFocus)
    End Sub

    ''' <summary>
    ''' Launches the submission utility jar from the program's startup folder with Process.Start.
    ''' </summary>
    Private Sub btnValidateXml_Click(sender As Object, e As EventArgs) Handles btnValidateXml.Click
        System.Diagnostics.Process.Start(Application.StartupPath + "\Dividend and Interest-Generic Submission Utility.jar")
    End Sub

    ''' <summary>
    ''' An empty search box reloads the grid from the table, which shows all rows again but drops
    ''' unsaved edits. Otherwise each row stays visible only if the upper-cased text appears in one
    ''' of columns 1 to 8 (dividend) or 1 to 7 (interest), so the search ignores case.
    ''' </summary>
    Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click
        Select Case strAnnexureApplicable
            Case "E"
                If txtSearch.Text = "" Then
                    LoadPartEDividendDetails()
                Else
                    Dim strComp As String = UCase(txtSearch.Text)
                    For x As Integer = 0 To sprSFT015_Sheet1.NonEmptyRowCount - 1
                        If UCase(sprSFT015_Sheet1.Cells(x, 1).Text).Contains(strComp) Or UCase(sprSFT015_Sheet1.Cells(x, 2).Text).Contains(strComp) Or UCase(sprSFT015_Sheet1.Cells(x, 3).Text).Contains(strComp) _
                            Or UCase(sprSFT015_Sheet1.Cells(x, 4).Text).Contains(strComp) Or UCase(sprSFT015_Sheet1.Cells(x, 5).Text).Contains(strComp) Or UCase(sprSFT015_Sheet1.Cells(x, 6).Text).Contains(strComp) _
                            Or UCase(sprSFT015_Sheet1.Cells(x, 7).Text).Contains(strComp) Or UCase(sprSFT015_Sheet1.Cells(x, 8).Text).Contains(strComp) Then
                            sprSFT015_Sheet1.Rows(x).Visible = True
                        Else
                            sprSFT015_Sheet1.Rows(x).Visible = False
                        End If
                    Next
                End If
            Case "F"
                If txtSearch.Text = "" Then
                    LoadPartFInterestDetails()
                Else
                    Dim strComp As String = UCase(txtSearch.Text)
                    ' For the interest grid, columns 8 and 9 (account type and amount) are not
                    ' searched.
                    For x As Integer = 0 To sprSFT016_Sheet1.NonEmptyRowCount - 1
                        If UCase(sprSFT016_Sheet1.Cells(x, 1).Text).Contains(strComp) Or UCase(sprSFT016_Sheet1.Cells(x, 2).Text).Contains(strComp) Or UCase(sprSFT016_Sheet1.Cells(x, 3).Text).Contains(strComp) _
                        Or UCase(sprSFT016_Sheet1.Cells(x, 4).Text).Contains(strComp) Or UCase(sprSFT016_Sheet1.Cells(x, 5).Text).Contains(strComp) Or UCase(sprSFT016_Sheet1.Cells(x, 6).Text).Contains(strComp) _
                        Or UCase(sprSFT016_Sheet1.Cells(x, 7).Text).Contains(strComp) Then
                            sprSFT016_Sheet1.Rows(x).Visible = True
                        Else

                            sprSFT016_Sheet1.Rows(x).Visible = False
                        End If
                    Next
                End If
        End Select
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every stored record of this assessee from the current year
    ''' table. It then resets the grid to ten empty rows without reloading, so txtTotal is left
    ''' unchanged.
    ''' </summary>
    Private Sub mnuDeleteAllRows_Click(sender As Object, e As EventArgs) Handles mnuDeleteAllRows.Click
        Dim strSQL As String

        If MsgBox("Are you sure want to Delete all rows data?", MsgBoxStyle.YesNo + MsgBoxStyle.Information, "TaxPro e-TDS") = MsgBoxResult.No Then
            Exit Sub
        End If

        Select Case strAnnexureApplicable
            Case "E"
                Dim strTableName = "AIR_Form61A_PartE_DividendDetails_" & Replace(lblFY.Text, "-", "_")
                strSQL = "Delete from " & strTableName & " Where AssesseeNo =" & intForm61AId.ToString & ""
                Call Connect.RunSql(strSQL)
                sprSFT015_Sheet1.RowCount = 0
                sprSFT015_Sheet1.RowCount = 10
            Case "F"

                Dim strTableName = "AIR_Form61A_PartF_InterestDetails_" & Replace(lblFY.Text, "-", "_")
                strSQL = "Delete from " & strTableName & " Where AssesseeNo =" & intForm61AId.ToString & ""
                Call Connect.RunSql(strSQL)
                sprSFT016_Sheet1.RowCount = 0
                sprSFT016_Sheet1.RowCount = 10
        End Select


    End Sub

    ''' <summary>
    ''' Hands off to the module's portal login routine. Nothing on this form is read or saved first.
    ''' </summary>
    Private Sub btnUploadForm_Click(sender As Object, e As EventArgs) Handles btnUploadForm.Click
        TaxPro_TDS.LoginReportingPortalByChrome()
    End Sub
End Class
