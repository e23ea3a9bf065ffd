''' <summary>
''' Lets the user itemise, per employee of one assessee, two salary-annexure totals: other section
''' 10 exemptions and Chapter VI-A deductions. Loading first ensures two per-year detail tables
''' exist, on SQL Server or MySQL per blnIsMySql, named from lblFY with dashes turned into
''' underscores. A button in column 4 or 8 of the summary grid copies that row's ID, PAN and
''' annexure amounts into labels and opens a panel whose loader reads detail rows filtered by
''' assessee, return type and that ID. Saves write grid rows back through a DataTable keyed by the
''' hidden column-0 ID, and cell-change handlers keep running totals.
''' </summary>
Public Class frmAnnualSalaryAnnexureDetails

    ''' <summary>
    ''' Creates the section 10 detail table for the year in lblFY when it is missing and leaves an
    ''' existing one untouched, so repeated form loads are harmless. Any failure is logged and
    ''' reported, then execution resumes at L1, so the form keeps loading.
    ''' </summary>
    Private Sub CheckComputationUnderSection10DetailsTable()
        On Error GoTo ErrHandler
        ' A label such as "X-Y" yields the suffix "X_Y"; every other method that touches this
        ' table builds the same name the same way.
        Dim StrTable As String = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String
        Dim dtrTable As SqlClient.SqlDataReader
        Dim strSQLCheck As String
        ' SQL Server probes sys.Tables through a reader; MySQL probes information_schema.tables
        ' through a single value.
        If blnIsMySql = False Then
            StrSQL = "Select * from sys.Tables where name ='" & StrTable & "'"
            dtrTable = GetReader(StrSQL)
            ' Any row means the table already exists, so the reader is only closed.
            If dtrTable.HasRows = True Then
                dtrTable.Close()
            Else
                ' ID is an identity clustered primary key, so inserted rows get their ID from the
                ' server; the form later keeps that ID in grid column 0 to match rows on save.
                StrSQL = "CREATE TABLE [dbo].[" & StrTable & "](" & _
                    "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                    "[AssesseeNo] [bigint] NULL," & _
                    "[ReturnType] [nvarchar](50) NULL," & _
                    "[Section] [nvarchar](20) NULL," & _
                    "[DeductionFor] [nvarchar](max) NULL," & _
                    "[Amount] [float] NULL," & _
                    "[SalaryID] [bigint] NULL," & _
                    "[PAN] [nvarchar](50) NULL," & _
                    "CONSTRAINT [PK_" & StrTable & "] PRIMARY KEY CLUSTERED " & _
                    "( " & _
                    "[ID] Asc" & _
                    ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                    ") ON [PRIMARY]"
                RunSql(StrSQL)
            End If
        Else
            strSQLCheck = "SELECT Table_name as TablesName from information_schema.tables where Table_name ='" & StrTable & "'"

            ' A non-empty text result is taken as the table already existing.
            If Getsqlvalue(strSQLCheck, Nothing).ToString() <> "" Then
                Exit Sub
            Else
                ' The MySQL layout mirrors the SQL Server one, except that DeductionFor is limited
                ' to 500 characters instead of unbounded, and IF NOT EXISTS makes the statement a
                ' no-op if the table already exists.
                strSQLCheck = "CREATE TABLE IF NOT EXISTS " & StrTable & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,ReturnType nvarchar(50) NULL,Section nvarchar(20) NULL,DeductionFor nvarchar(500) NULL,Amount Double NULL,SalaryID bigint NULL,PAN nvarchar(50) NULL,PRIMARY KEY (`ID`));"
                RunSql(strSQLCheck)
            End If

        End If


L1:
        Exit Sub
' Error path: log with the procedure name, report, then resume at L1 to leave the sub without
' rethrowing.
ErrHandler:
        Const strProcName As String = "Error at frmAnnualSalaryAnnexureDetails : CheckComputationUnderSection10DetailsTable "
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Same ensure-exists step for the Chapter VI-A detail table, which holds gross, qualifying and
    ''' deductible amounts per section code. Unlike the section 10 version it calls
    ''' CheckDatabaseConnection before each SQL Server step and runs the CREATE directly on cnTPTDS
    ''' rather than through RunSql.
    ''' </summary>
    Private Sub CheckComputationChapVIDetailsTable()
        On Error GoTo ErrHandler
        Dim StrTable As String = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String
        Dim dtrTable As SqlClient.SqlDataReader
        Dim cmdTbl As SqlClient.SqlCommand
        Dim strSQLCheck As String
        If blnIsMySql = False Then

            CheckDatabaseConnection()
            StrSQL = "Select * from sys.Tables where name ='" & StrTable & "'"
            dtrTable = GetReader(StrSQL)
            If dtrTable.HasRows = True Then
                dtrTable.Close()
            Else
                CheckDatabaseConnection()
                StrSQL = "CREATE TABLE [dbo].[" & StrTable & "](" & _
                        "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                        "[AssesseeNo] [bigint] NULL," & _
                        "[ReturnType] [nvarchar](50) NULL," & _
                        "[SalaryID] [bigint] NULL," & _
                        "[SectionID] [nvarchar](50) NULL," & _
                        "[DeductionFor] [nvarchar](max) NULL," & _
                        "[GrossAmount] [float] NULL," & _
                        "[QualifyingAmount] [float] NULL," & _
                        "[DeductibleAmount] [float] NULL," & _
                        "[PAN] [nvarchar](50) NULL," & _
                        "CONSTRAINT [PK_" & StrTable & "] PRIMARY KEY CLUSTERED " & _
                        "( " & _
                        "[ID] Asc" & _
                        ")WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) ON [PRIMARY]" & _
                        ") ON [PRIMARY]"
                cmdTbl = New SqlClient.SqlCommand(StrSQL, cnTPTDS)
                cmdTbl.ExecuteNonQuery()
            End If
        Else
            strSQLCheck = "SELECT Table_name as TablesName from information_schema.tables where Table_name ='" & StrTable & "'"
            If Getsqlvalue(strSQLCheck, Nothing).ToString() <> "" Then
                Exit Sub
            Else
                ' MySQL copy of the same columns, with DeductionFor limited to 1000 characters;
                ' the statement is sent through Getsqlvalue and its result ignored.
                strSQLCheck = "CREATE TABLE IF NOT EXISTS " & StrTable & "(ID bigint NOT NULL AUTO_INCREMENT,AssesseeNo bigint NULL,ReturnType nvarchar(50) NULL,SalaryID bigint NULL,SectionID nvarchar(50) NULL,DeductionFor nvarchar(1000) NULL,GrossAmount Double NULL,QualifyingAmount Double NULL,DeductibleAmount Double NULL,PAN nvarchar(50) NULL ,PRIMARY KEY (`ID`));"
                Getsqlvalue(strSQLCheck, Nothing)
            End If
        End If

L1:
        Exit Sub
ErrHandler:
        Const strProcName As String = "Error at frmAnnualSalaryAnnexureDetails : CheckComputationChapVIDetailsTable "
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Both detail tables are ensured before anything else, because the panels opened later query
    ''' and update them without checking. Errors here are shown in a message box and the rest of the
    ''' load is skipped.
    ''' </summary>
    Private Sub frmAnnualSalaryAnnexureDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        On Error GoTo ErrHandler
        Me.BackColor = frmAssesseeIndex.BackColor
        CheckComputationUnderSection10DetailsTable()
        CheckComputationChapVIDetailsTable()

        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Dim im As New FarPoint.Win.Spread.InputMap

        ' F2 starts editing the focused cell in each of the three grids.
        im = sprOtherExemptUnderSec10.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprDetailsSummary.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        im = sprChapVIADetails.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        im.Put(New FarPoint.Win.Spread.Keystroke(System.Windows.Forms.Keys.F2, System.Windows.Forms.Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' Appends the assessee name to the caption, so strAssesseeName has to be set before the
        ' form loads.
        Me.Text = Me.Text + "- " & strAssesseeName
L1:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmAnnualSalaryAnnexureDetails : frmAnnualSalaryAnnexureDetails_Load " & vbCrLf & Err.Description, vbInformation)
        Resume L1
    End Sub
    ''' <summary>
    ''' Fills the summary grid with one row per employee of the assessee for the current return
    ''' type. The nine selected columns give fixed positions used elsewhere: 0 ID, 1 name, 2 PAN, 3
    ''' section 10 total, 5 80CCE, 6 other Chapter VI-A, 7 total Chapter VI-A, while the empty
    ''' literals at 4 and 8 occupy the button columns that open the detail panels.
    ''' </summary>
    Sub LoadMasterDetails()
        On Error GoTo ErrHandler
        Dim strMasterTable As String
        Dim dtTable As DataTable
        ' The SQL Server name keeps the dash inside brackets, while the MySQL name replaces it
        ' with an underscore, so the two databases use different table names for the same year.
        If blnIsMySql = False Then
            strMasterTable = "[TDS_AnnualSalaryTDSTransactionNew_" + lblFY.Text + "]"
        Else
            strMasterTable = "TDS_AnnualSalaryTDSTransactionNew_" & lblFY.Text.Replace("-", "_")
        End If
        Dim strSQL As String = ""

        If blnIsMySql = False Then
            ' Rows with a blank or missing PAN, or one of the three placeholder PAN values, are
            ' left out. For a revised return only rows whose UpdationMode is ADD or PANUPDATE in
            ' any letter case are listed. Any other return type leaves strSQL empty, and that
            ' empty string is what GetTable receives.
            If lblReturnType.Text = "Original" Then

                strSQL = "Select ID,EmployeeName,PAN,OtherSection10Exempt,'',Ded80CCE,OtherDedChapVIA," & _
                            " TotalChapVIADeduction,'' From " & strMasterTable & _
                            " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " ANd ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And Isnull(PAN,'') Not IN ('','" & "PANAPPLIED" & "','" & "PANINVALID" & "','" & "PANNOTAVBL" & "')"

            ElseIf lblReturnType.Text = "Revised" Then
                strSQL = "Select ID,EmployeeName,PAN,OtherSection10Exempt,'',Ded80CCE,OtherDedChapVIA," & _
                " TotalChapVIADeduction,'' From " & strMasterTable & _
                " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " ANd ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And Upper(UpdationMode) IN( 'ADD','" & "PANUPDATE" & "') And Isnull(PAN,'') Not IN ('','" & "PANAPPLIED" & "','" & "PANINVALID" & "','" & "PANNOTAVBL" & "')"
            End If
        Else
            ' Same queries for MySQL, using Ifnull in place of Isnull.
            If lblReturnType.Text = "Original" Then

                strSQL = "Select ID,EmployeeName,PAN,OtherSection10Exempt,'',Ded80CCE,OtherDedChapVIA," & _
                            " TotalChapVIADeduction,'' From " & strMasterTable & _
                            " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " ANd ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And Ifnull(PAN,'') Not IN ('','" & "PANAPPLIED" & "','" & "PANINVALID" & "','" & "PANNOTAVBL" & "')"

            ElseIf lblReturnType.Text = "Revised" Then
                strSQL = "Select ID,EmployeeName,PAN,OtherSection10Exempt,'',Ded80CCE,OtherDedChapVIA," & _
                " TotalChapVIADeduction,'' From " & strMasterTable & _
                " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " ANd ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And Upper(UpdationMode) IN( 'ADD','" & "PANUPDATE" & "') And Ifnull(PAN,'') Not IN ('','" & "PANAPPLIED" & "','" & "PANINVALID" & "','" & "PANNOTAVBL" & "')"
            End If
        End If
        dtTable = GetTable(strSQL)
        ' Clearing the rows first drops the previous result before the new table is bound.
        sprDetailsSummary_Sheet1.RowCount = 0
        sprDetailsSummary_Sheet1.DataSource = dtTable
L1:
        Exit Sub
ErrHandler:
        Const strProcName As String = "Error at frmAnnualSalaryAnnexureDetails : LoadMasterDetails "
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Moving forward past the end adds a row, so the user can keep entering extra sections below
    ''' the fixed ones.
    ''' </summary>
    Private Sub sprChapVIADetails_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprChapVIADetails.Advance
        If e.AdvanceNext = True Then
            sprChapVIADetails_Sheet1.RowCount = sprChapVIADetails_Sheet1.RowCount + 1
        End If
    End Sub
    ''' <summary>
    ''' Same growth rule for the section 10 grid.
    ''' </summary>
    Private Sub sprOtherExemptUnderSec10_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprOtherExemptUnderSec10.Advance
        If e.AdvanceNext = True Then
            sprOtherExemptUnderSec10_Sheet1.RowCount = sprOtherExemptUnderSec10_Sheet1.RowCount + 1
        End If
    End Sub
    ''' <summary>
    ''' Delete or Escape blanks the active cell only when it is selected and not locked; locked
    ''' cells keep their text.
    ''' </summary>
    Private Sub sprOtherExemptUnderSec10_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprOtherExemptUnderSec10.KeyDown
        Dim intRow As Integer = Me.sprOtherExemptUnderSec10_Sheet1.ActiveRowIndex
        Dim intCol As Integer = Me.sprOtherExemptUnderSec10_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If Me.sprOtherExemptUnderSec10_Sheet1.IsSelected(intRow, intCol) = True And Not Me.sprOtherExemptUnderSec10_Sheet1.Cells(intRow, intCol).Locked Then
                Me.sprOtherExemptUnderSec10_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Keeps section code (column 1) and description (column 2) paired: choosing either from its
    ''' combo fills the other. Only the seven codes listed are mapped; any other pick leaves the
    ''' partner cell as it was. Matching is exact and case-sensitive.
    ''' </summary>
    Private Sub sprChapVIADetails_ComboCloseUp(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprChapVIADetails.ComboCloseUp
        If e.Column = 1 Then
            Select Case sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text
                Case "80DD"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Maintenance & Treatment of Handicapped Dependent"
                Case "80DDB"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Medical Treatment of Specified Disease"
                Case "80GGA"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Donations for Scientific Research or Rural Development"
                Case "80GG"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Rent Paid for Residential Accomodtion"
                Case "80U"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Permanent Physical Disability"
                Case "80TTB"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Exemption of interest from banks, post office (senior citizens)"
                Case "OTHERS"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text = "Other Deduction under Chapter VIA"
            End Select
        End If
        If e.Column = 2 Then
            Select Case sprChapVIADetails_Sheet1.Cells(e.Row, 2).Text
                Case "Maintenance & Treatment of Handicapped Dependent"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80DD"
                Case "Medical Treatment of Specified Disease"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80DDB"
                Case "Donations for Scientific Research or Rural Development"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80GGA"
                Case "Rent Paid for Residential Accomodtion"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80GG"
                Case "Permanent Physical Disability"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80U"
                Case "Exemption of interest from banks, post office (senior citizens)"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "80TTB"
                Case "Other Deduction under Chapter VIA"
                    sprChapVIADetails_Sheet1.Cells(e.Row, 1).Text = "OTHERS"
            End Select
        End If
    End Sub
    Private Sub sprChapVIADetails_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprChapVIADetails.KeyDown
        Dim intRow As Integer = Me.sprChapVIADetails_Sheet1.ActiveRowIndex
        Dim intCol As Integer = Me.sprChapVIADetails_Sheet1.ActiveColumnIndex
        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If Me.sprChapVIADetails_Sheet1.IsSelected(intRow, intCol) = True And Not Me.sprChapVIADetails_Sheet1.Cells(intRow, intCol).Locked Then
                Me.sprChapVIADetails_Sheet1.Cells(intRow, intCol).ResetText()
            End If
        End If
    End Sub
    ''' <summary>
    ''' Saves the Chapter VI-A rows for the employee whose salary ID is in lblChapVIASalaryID.
    ''' Nothing is written unless the three computed totals equal the annexure figures copied from
    ''' the summary row, compared as numbers through Val, so "1000" and "1000.00" match.
    ''' </summary>
    Private Sub btnSaveChapVIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveChapVIA.Click
        On Error GoTo ErrHandler
        If Val(txt80CCE.Text) <> Val(txt80CCEAnnexure.Text) Then
            MsgBox("Aggregate amount of deductions admissible under section 80C, 80CCC and 80CCD(1) given in Salary Annexure and Given in Details not match.")
            Exit Sub
        End If
        If Val(txtOtherChapVIA.Text) <> Val(txtOtherChapVIAAnnexure.Text) Then
            MsgBox("Other Chap VI-A Total given in Salary Annexure is not match with given in Details.")
            Exit Sub
        End If
        If Val(txtTotalChapVIA.Text) <> Val(txtTotalChapVIAAnnexure.Text) Then
            MsgBox("Total Chapter VI-A deduction given in Salary Annexure is not match with given in Details.")
            Exit Sub
        End If
        Dim i As Integer

        ' Rows from index 13 down are for extra sections; each loop rejects a code that belongs to
        ' one of the fixed rows. The row numbers in the messages count from 1, so 80C at index 0
        ' is "Row 1" and 80CCD(1B) at index 4 is "Row 5".
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80C" Then
                MsgBox("Section 80C Amount must be enter in Row 1 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCC" Then
                MsgBox("Section 80CCC Amount must be enter in Row 2 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCD(1)" Then
                MsgBox("Section 80CCD(1) Amount must be enter in Row 3 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCD(1B)" Then
                MsgBox("Section 80CCD(1B) Amount must be enter in Row 5 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCD(2)" Then
                MsgBox("Section 80CCD(2) Amount must be enter in Row 6 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80D" Then
                MsgBox("Section 80D Amount must be enter in Row 7 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80E" Then
                MsgBox("Section 80E Amount must be enter in Row 8 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80G" Then
                MsgBox("Section 80G Amount must be enter in Row 9 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80TTA" Then
                MsgBox("Section 80TTA Amount must be enter in Row 10 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCH" Then
                MsgBox("Section 80CCH Amount must be enter in Row 11 only.")
                Exit Sub
            End If
        Next
        For i = 13 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            If sprChapVIADetails_Sheet1.Cells(i, 1).Text.Trim.ToUpper = "80CCH(1)" Then
                MsgBox("Section 80CCH(1) Amount must be enter in Row 12 only.")
                Exit Sub
            End If
        Next

        ' The existing rows for this assessee, return type and salary ID serve both as the lookup
        ' for edited rows and as the data handed back to UpdateDataSet with the same query.
        Dim StrTable As String = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String = "Select * From " & StrTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And SalaryID=" & Val(lblChapVIASalaryID.Text) & ""
        Dim dtTable As DataTable = GetTable(StrSQL)
        Dim dr As DataRow
        For i = 0 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            ' A grid row is written if it has a code, a description or a positive gross amount.
            ' Index 12 is never written.
            If String.IsNullOrEmpty(sprChapVIADetails_Sheet1.Cells(i, 1).Text) = False Or String.IsNullOrEmpty(sprChapVIADetails_Sheet1.Cells(i, 2).Text) = False Or Val(sprChapVIADetails_Sheet1.Cells(i, 3).Value) > 0 Then
                If i <> 12 Then
                    ' The hidden column 0 holds the database ID; 0 or blank means the row is new.
                    Dim lngID As Long = CLng(Val(sprChapVIADetails_Sheet1.Cells(i, 0).Value))
                    If lngID = 0 Then
                        dr = dtTable.NewRow
                    Else
                        ' If no loaded row has that ID, indexing the empty result raises an error,
                        ' the handler logs it and nothing is saved.
                        dr = dtTable.Select("ID=" & lngID.ToString)(0)
                    End If
                    dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
                    dr.Item("ReturnType") = lblReturnType.Text
                    dr.Item("SalaryID") = Val(lblChapVIASalaryID.Text)
                    dr.Item("SectionID") = sprChapVIADetails_Sheet1.Cells(i, 1).Text
                    dr.Item("DeductionFor") = sprChapVIADetails_Sheet1.Cells(i, 2).Text
                    dr.Item("PAN") = lblChapVIAPAN.Text
                    dr.Item("GrossAmount") = Val(sprChapVIADetails_Sheet1.Cells(i, 3).Value)
                    dr.Item("QualifyingAmount") = Val(sprChapVIADetails_Sheet1.Cells(i, 4).Value)
                    dr.Item("DeductibleAmount") = Val(sprChapVIADetails_Sheet1.Cells(i, 5).Value)
                    ' Existing rows were changed in place; only new ones need adding.
                    If lngID = 0 Then
                        dtTable.Rows.Add(dr)
                    End If
                End If
            End If
        Next
        ' The panel is hidden only after a successful update; on error the handler resumes at L1
        ' and the panel stays open.
        UpdateDataSet(StrSQL, dtTable)
        grpChapVIADetails.Visible = False
L1:
        Exit Sub
ErrHandler:
        Const strProcName As String = "Error at frmAnnualSalaryAnnexureDetails : btnSaveChapVIA_Click "
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Fills the Chapter VI-A panel for the salary ID in lblChapVIASalaryID. Each stored row goes
    ''' to the fixed grid row for its section code, 0 to 11, and any other code is appended after
    ''' the last non-empty row. Rows are read in ID order, which matters for the 80C, 80CCC and
    ''' 80CCD(1) limit applied below.
    ''' </summary>
    Private Sub LoadChapterVIADetails()
        On Error GoTo ErrHandler

        ' Clears the hidden IDs in every row, all of columns 1 to 5 from row 13 down, and the
        ' amounts of rows 0-2 and 4-11, plus qualifying amounts in rows 8-9. Section codes and
        ' descriptions of the fixed rows are kept. Row 3 is skipped because its columns 3 and 5
        ' hold the 80C+80CCC+80CCD(1) sum formulas.
        sprChapVIADetails_Sheet1.ClearRange(0, 0, sprChapVIADetails_Sheet1.NonEmptyRowCount, 1, True)
        sprChapVIADetails_Sheet1.ClearRange(13, 1, sprChapVIADetails_Sheet1.NonEmptyRowCount, 5, True)
        sprChapVIADetails_Sheet1.ClearRange(0, 3, 3, 1, True)
        sprChapVIADetails_Sheet1.ClearRange(0, 5, 3, 1, True)
        sprChapVIADetails_Sheet1.ClearRange(4, 3, 8, 1, True)
        sprChapVIADetails_Sheet1.ClearRange(4, 5, 8, 1, True)
        sprChapVIADetails_Sheet1.ClearRange(8, 4, 2, 1, True)

        Dim StrTable As String = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String = "Select * From " & StrTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And SalaryID=" & Val(lblChapVIASalaryID.Text) & " Order by ID"
        Dim dtTable As DataTable = GetTable(StrSQL)
        Dim dr As DataRow
        Dim i As Integer
        Dim intRow As Integer = 12
        For i = 0 To dtTable.Rows.Count - 1
            dr = dtTable.Rows(i)
            Select Case dr.Item("SectionID")
                Case "80C"
                    intRow = 0
                Case "80CCC"
                    intRow = 1
                Case "80CCD(1)"
                    intRow = 2
                Case "80CCE"
                    intRow = 3
                    ' Row 3 amounts are sum formulas, so only the stored ID is taken back.
                    sprChapVIADetails_Sheet1.Cells(intRow, 0).Text = dr.Item("ID").ToString
                    Continue For
                Case "80CCD(1B)"
                    intRow = 4
                Case "80CCD(2)"
                    intRow = 5
                Case "80D"
                    intRow = 6
                Case "80E"
                    intRow = 7
                Case "80G"
                    intRow = 8
                Case "80TTA"
                    intRow = 9
                Case "80CCH"
                    intRow = 10
                Case "80CCH(1)"
                    intRow = 11
                Case Else
                    ' Unknown codes, including OTHERS and free text, land on the first row past
                    ' the non-empty ones; the next check grows the sheet by one row when that
                    ' index is beyond it.
                    intRow = sprChapVIADetails_Sheet1.NonEmptyRowCount
            End Select

            If intRow > sprChapVIADetails_Sheet1.RowCount - 1 Then
                sprChapVIADetails_Sheet1.RowCount = sprChapVIADetails_Sheet1.RowCount + 1
            End If

            sprChapVIADetails_Sheet1.Cells(intRow, 0).Text = dr.Item("ID").ToString
            sprChapVIADetails_Sheet1.Cells(intRow, 1).Text = dr.Item("SectionID").ToString
            ' A blank stored description does not overwrite the text already in the grid, so fixed
            ' rows keep their built-in descriptions.
            If String.IsNullOrEmpty(dr.Item("DeductionFor").ToString) = False Then
                sprChapVIADetails_Sheet1.Cells(intRow, 2).Text = dr.Item("DeductionFor").ToString
            End If
            ' Val of ToString turns a database null into 0.
            sprChapVIADetails_Sheet1.Cells(intRow, 3).Value = Val(dr.Item("GrossAmount").ToString)
            sprChapVIADetails_Sheet1.Cells(intRow, 4).Value = Val(dr.Item("QualifyingAmount").ToString)

            ' Deductible amounts of rows 0 to 2 share a combined limit of 150000. Example: 80C
            ' 100000 stays; 80CCC 70000 gives 170000, so it becomes 150000 - 100000 = 50000;
            ' 80CCD(1) 40000 then gives 190000 and becomes 150000 - 100000 - 50000 = 0.
            Select Case intRow
                Case 0
                    sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(dr.Item("DeductibleAmount").ToString)
                    If Val(sprChapVIADetails_Sheet1.Cells(intRow, 5).Value) > 150000 Then
                        sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = 150000
                    End If
                Case 1
                    sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(dr.Item("DeductibleAmount").ToString)
                    ' The limit uses whatever row 0 holds at this moment; since row 0 was cleared
                    ' before loading, an 80CCC record with a lower ID than the 80C record is
                    ' checked against 0.
                    If Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value) + Val(sprChapVIADetails_Sheet1.Cells(1, 5).Value) > 150000 Then
                        sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(IIf(150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value) < 0, 0, 150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value)))
                    End If
                Case 2
                    sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(dr.Item("DeductibleAmount").ToString)
                    If Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value) + Val(sprChapVIADetails_Sheet1.Cells(1, 5).Value) + Val(sprChapVIADetails_Sheet1.Cells(2, 5).Value) > 150000 Then
                        sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(IIf(150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value) - Val(sprChapVIADetails_Sheet1.Cells(1, 5).Value) < 0, 0, 150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 5).Value) - Val(sprChapVIADetails_Sheet1.Cells(1, 5).Value)))
                    End If
                Case Else
                    sprChapVIADetails_Sheet1.Cells(intRow, 5).Value = Val(dr.Item("DeductibleAmount").ToString)
            End Select
        Next
L1:
        Exit Sub
ErrHandler:
        Dim strProcName As String = "Error at frmAnnualSalaryAnnexureDetails - LoadChapterVIADetails"
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Hides the panel without saving; the grid is cleared and reloaded the next time the panel is
    ''' opened.
    ''' </summary>
    Private Sub btnCancelChapVIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelChapVIA.Click
        grpChapVIADetails.Visible = False
    End Sub
    ''' <summary>
    ''' Removes every Chapter VI-A row stored for this assessee, return type and salary ID without
    ''' asking, then reloads the panel, which clears the amounts and keeps fixed codes and
    ''' descriptions.
    ''' </summary>
    Private Sub btnDeleteChapVIA_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeleteChapVIA.Click
        On Error GoTo ErrHandler

        Dim StrTable As String = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String = "Delete From " & StrTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And SalaryID=" & Val(lblChapVIASalaryID.Text) & ""
        RunSql(StrSQL)
        LoadChapterVIADetails()
        MsgBox("Deleted Successfully")
L1:
        Exit Sub
ErrHandler:
        Dim strProcName As String = "Error at frmAnnualSalaryAnnexureDetails - btnDeleteChapVIA_Click"
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Deletes one extra-section row. Indices 0 to 12 are fixed and cannot be removed, and revised
    ''' returns allow no deletion. A row with a stored ID is deleted in the database at once, before
    ''' any save; an unsaved row is only removed from the grid.
    ''' </summary>
    Private Sub DeleteSelectedRowToolStripMenuItem_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedRowChapterVIADetails.Click
        On Error GoTo ErrHandler
        Dim strSQL As String
        If sprChapVIADetails_Sheet1.ActiveRowIndex <= 12 Then
            MsgBox("You can not delete the Fixed Section Row", MsgBoxStyle.Information)
            Exit Sub
        End If
        Dim lngID As Long = CLng(Val(sprChapVIADetails_Sheet1.Cells(sprChapVIADetails_Sheet1.ActiveRowIndex, 0).Value))
        If lblReturnType.Text = "Revised" Then
            MsgBox("In case of Revised Return you can not delete the row.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If lngID > 0 Then
                Dim StrTable As String = ""
                StrTable = "TDS_ComputationChapVIDetails_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete from " & StrTable & " Where ID =" & lngID.ToString
                RunSql(strSQL)
                sprChapVIADetails_Sheet1.RemoveRows(sprChapVIADetails_Sheet1.ActiveRowIndex, 1)
            Else
                sprChapVIADetails_Sheet1.RemoveRows(sprChapVIADetails_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        ' Totals are recomputed whether or not the user confirmed.
        CalculateChapVIATotal()
L1:
        Exit Sub
ErrHandler:
        Dim strProcName As String
        strProcName = "frmAnnualSalaryAnnexureDetails - DeleteSelectedRowChapterVIADetails_Click :"
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' Header changes (row or column -1) are ignored. Edits to the gross column in rows 0 to 2
    ''' recompute all three deductibles from the gross amounts under the combined 150000 limit, and
    ''' any amount-column edit refreshes the totals.
    ''' </summary>
    Private Sub sprChapVIADetails_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprChapVIADetails_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then
            Exit Sub
        End If
        If e.Column = 3 Or e.Column = 4 Or e.Column = 5 Then
            If e.Column = 3 Then
                Select Case e.Row
                    Case 0, 1, 2
                        If Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) > 150000 Then
                            sprChapVIADetails_Sheet1.Cells(0, 5).Value = 150000
                        Else
                            sprChapVIADetails_Sheet1.Cells(0, 5).Value = Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value)
                        End If
                        ' Example: gross 120000, 50000 and 10000 give deductibles 120000, then
                        ' 150000 - 120000 = 30000 because 170000 is over the limit, then 0 because
                        ' 150000 - 120000 - 50000 is negative.
                        If (Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) + Val(sprChapVIADetails_Sheet1.Cells(1, 3).Value)) > 150000 Then
                            sprChapVIADetails_Sheet1.Cells(1, 5).Value = Val(IIf(150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) < 0, 0, (150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value))))
                        Else
                            sprChapVIADetails_Sheet1.Cells(1, 5).Value = Val(sprChapVIADetails_Sheet1.Cells(1, 3).Value)
                        End If
                        If (Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) + Val(sprChapVIADetails_Sheet1.Cells(1, 3).Value) + Val(sprChapVIADetails_Sheet1.Cells(2, 3).Value)) > 150000 Then
                            sprChapVIADetails_Sheet1.Cells(2, 5).Value = Val(IIf(150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) - Val(sprChapVIADetails_Sheet1.Cells(1, 3).Value) < 0, 0, 150000 - Val(sprChapVIADetails_Sheet1.Cells(0, 3).Value) - Val(sprChapVIADetails_Sheet1.Cells(1, 3).Value)))
                        Else
                            sprChapVIADetails_Sheet1.Cells(2, 5).Value = Val(sprChapVIADetails_Sheet1.Cells(2, 3).Value)
                        End If
                End Select
            End If
            CalculateChapVIATotal()
        End If
    End Sub
    ''' <summary>
    ''' txt80CCE takes row 3's deductible, capped at 150000. txtOtherChapVIA sums the deductible
    ''' column from row 4 to the last non-empty row, so row 12 and extra rows count too. Each
    ''' assignment raises TextChanged, which refreshes txtTotalChapVIA.
    ''' </summary>
    Private Sub CalculateChapVIATotal()
        txt80CCE.Text = Val(IIf(Val(sprChapVIADetails_Sheet1.Cells(3, 5).Value) > 150000, 150000, Val(sprChapVIADetails_Sheet1.Cells(3, 5).Value)))
        ' Starting blank makes the first Val read 0; if there are no rows from 4 down the box
        ' stays blank and Val still treats it as 0 in the total.
        txtOtherChapVIA.Text = ""
        Dim i As Integer
        For i = 4 To sprChapVIADetails_Sheet1.NonEmptyRowCount - 1
            txtOtherChapVIA.Text = Val(txtOtherChapVIA.Text) + Val(sprChapVIADetails_Sheet1.Cells(i, 5).Value)
        Next
    End Sub
    ''' <summary>
    ''' Handles both boxes, so the grand total follows every change to either, including each step
    ''' of the summing loop.
    ''' </summary>
    Private Sub txt80CCE_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txt80CCE.TextChanged, txtOtherChapVIA.TextChanged
        txtTotalChapVIA.Text = Val(txt80CCE.Text) + Val(txtOtherChapVIA.Text)
    End Sub
    ''' <summary>
    ''' Saves the section 10 rows for the salary ID in lblSalID. The same insert-or-update rule
    ''' applies as for Chapter VI-A, but with no emptiness test: every row up to the last non-empty
    ''' one is written, blank ones included. A column-0 ID absent from the loaded rows raises an
    ''' error and nothing is saved.
    ''' </summary>
    Private Sub btnOkUnderSection10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOkUnderSection10.Click
        On Error GoTo ErrHandler
        Dim StrTable As String = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
        Dim StrSQL As String = "Select * From " & StrTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And SalaryID =" & Val(lblSalID.Text)
        Dim dtTable As DataTable = GetTable(StrSQL)
        Dim dr As DataRow
        Dim i As Integer
        For i = 0 To sprOtherExemptUnderSec10_Sheet1.NonEmptyRowCount - 1
            Dim lngID As Long = CLng(Val(sprOtherExemptUnderSec10_Sheet1.Cells(i, 0).Value))
            If lngID = 0 Then
                dr = dtTable.NewRow
            Else
                dr = dtTable.Select("ID=" & lngID.ToString)(0)
            End If
            dr.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            dr.Item("ReturnType") = lblReturnType.Text
            dr.Item("Section") = sprOtherExemptUnderSec10_Sheet1.Cells(i, 1).Text
            dr.Item("DeductionFor") = sprOtherExemptUnderSec10_Sheet1.Cells(i, 2).Text
            dr.Item("PAN") = lblUnderSection10PAN.Text
            dr.Item("Amount") = Val(sprOtherExemptUnderSec10_Sheet1.Cells(i, 3).Value)
            dr.Item("SalaryID") = Val(lblSalID.Text)
            If lngID = 0 Then
                dtTable.Rows.Add(dr)
            End If
        Next
        UpdateDataSet(StrSQL, dtTable)
        grpUs10OtherExempt.Visible = False
L1:
        Exit Sub
ErrHandler:
        Dim strProcName As String = "Error at frmAnnualSalaryAnnexureDetails - btnOkUnderSection10_Click"
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    ''' <summary>
    ''' The selected columns ID, Section, DeductionFor and Amount match grid columns 0 to 3, which
    ''' the save reads back by position.
    ''' </summary>
    Private Sub LoadUnderSection10OtherExempt()
        On Error GoTo ErrHandler
        Dim StrTable As String = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
        Dim StrFields As String = "ID,Section,DeductionFor,Amount"
        Dim StrSQL As String = "Select " & StrFields & " From " & StrTable & " Where AssesseeNo=" & Val(lblAssesseeNo.Text) & " And ReturnType='" & lblReturnType.Text.Replace("'", "''") & "' And SalaryID=" & Val(lblSalID.Text) & " Order By ID"
        Dim dtTable As DataTable = GetTable(StrSQL)
        ' Zeroing the row count first drops earlier rows before the new table is bound.
        sprOtherExemptUnderSec10_Sheet1.RowCount = 0
        sprOtherExemptUnderSec10_Sheet1.RowCount = dtTable.Rows.Count
        sprOtherExemptUnderSec10_Sheet1.DataSource = dtTable
        ' Leaves room for entry: with fewer than 15 stored rows the grid shows 15 rows, otherwise
        ' 10 blank rows are added, so 20 stored rows give 30.
        If dtTable.Rows.Count >= 15 Then
            sprOtherExemptUnderSec10_Sheet1.RowCount = sprOtherExemptUnderSec10_Sheet1.RowCount + 10
        Else
            sprOtherExemptUnderSec10_Sheet1.RowCount = 15
        End If
        CalculateOtherExemptTotalUnderSection10()
L1:
        Exit Sub
ErrHandler:
        Const strProcName As String = "Error at frmAnnualSalaryAnnexureDetails : LoadUnderSection10OtherExempt "
        LogError(strProcName)
        ReportErrors()
        Resume L1
    End Sub
    Private Sub btnCancelUnderSection10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancelUnderSection10.Click
        grpUs10OtherExempt.Visible = False
    End Sub
    ''' <summary>
    ''' Only the amount column affects the total.
    ''' </summary>
    Private Sub sprOtherExemptUnderSec10_Sheet1_CellChanged(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.SheetViewEventArgs) Handles sprOtherExemptUnderSec10_Sheet1.CellChanged
        If e.Row = -1 Or e.Column = -1 Then
            Exit Sub
        End If
        If e.Column = 3 Then
            CalculateOtherExemptTotalUnderSection10()
        End If
    End Sub
    ''' <summary>
    ''' Sums column 3 from the first row to the last non-empty one; with no rows lblTotal stays
    ''' blank.
    ''' </summary>
    Private Sub CalculateOtherExemptTotalUnderSection10()
        lblTotal.Text = ""
        Dim i As Integer
        For i = 0 To sprOtherExemptUnderSec10_Sheet1.NonEmptyRowCount - 1
            lblTotal.Text = Val(lblTotal.Text) + Val(sprOtherExemptUnderSec10_Sheet1.Cells(i, 3).Value)
        Next
    End Sub
    ''' <summary>
    ''' Deletes the active section 10 row after confirmation. Unlike the Chapter VI-A grid there are
    ''' no fixed rows here, but revised returns still allow no deletion. A stored row is deleted in
    ''' the database immediately. Errors are shown in a message box instead of being logged.
    ''' </summary>
    Private Sub DeleteSelectedRowOtherExemptUs10_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles DeleteSelectedRowOtherExemptUs10.Click
        On Error GoTo ErrHandler
        Dim strSQL As String
        Dim lngID As Long = CLng(Val(sprOtherExemptUnderSec10_Sheet1.Cells(sprOtherExemptUnderSec10_Sheet1.ActiveRowIndex, 0).Value))
        If lblReturnType.Text = "Revised" Then
            MsgBox("In case of Revised Return you can not delete the row.", MsgBoxStyle.Information)
            Exit Sub
        End If
        If MsgBox("Do you want to Delete the Row?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If lngID > 0 Then
                Dim StrTable As String = ""
                StrTable = "TDS_ComputationUnderSection10Details_" & lblFY.Text.Replace("-", "_")
                strSQL = "Delete from " & StrTable & " Where ID =" & lngID.ToString
                RunSql(strSQL)
                sprOtherExemptUnderSec10_Sheet1.RemoveRows(sprOtherExemptUnderSec10_Sheet1.ActiveRowIndex, 1)
            Else
                sprOtherExemptUnderSec10_Sheet1.RemoveRows(sprOtherExemptUnderSec10_Sheet1.ActiveRowIndex, 1)
            End If
        End If
        CalculateOtherExemptTotalUnderSection10()
L1:
        Exit Sub
ErrHandler:
        MsgBox("frmAnnualSalaryAnnexureDetails - DeleteSelectedRowUnderSection10Details_Click :" & vbCrLf & Err.Description)
        Resume L1
    End Sub
    ''' <summary>
    ''' Button columns come from LoadMasterDetails: column 4 opens the section 10 panel and column 8
    ''' the Chapter VI-A panel. The labels are filled before the loader runs because the loader and
    ''' the later save read the salary ID and PAN from them.
    ''' </summary>
    Private Sub sprDetailsSummary_ButtonClicked(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EditorNotifyEventArgs) Handles sprDetailsSummary.ButtonClicked
        Select Case e.Column
            Case 4
                lblEmpName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblUnderSection10PAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text.Trim
                lblSalID.Text = Val(sprDetailsSummary_Sheet1.Cells(e.Row, 0).Value)
                grpUs10OtherExempt.Left = 94
                grpUs10OtherExempt.Top = 44
                grpUs10OtherExempt.Width = 642
                grpUs10OtherExempt.Height = 335
                grpUs10OtherExempt.Visible = True
                grpUs10OtherExempt.BringToFront()
                ' The annexure section 10 amount from summary column 3 is shown for comparison.
                lblAmountInSalaryAnnexure.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 3).Text
                LoadUnderSection10OtherExempt()
            Case 8
                lblChapVIAEmpName.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 1).Text
                lblChapVIASalaryID.Text = Val(sprDetailsSummary_Sheet1.Cells(e.Row, 0).Value)
                lblChapVIAPAN.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 2).Text.Trim

                grpChapVIADetails.Left = 8
                grpChapVIADetails.Top = 30
                grpChapVIADetails.Width = 937
                grpChapVIADetails.Height = 469
                grpChapVIADetails.BringToFront()
                grpChapVIADetails.Visible = True

                ' Summary columns 5, 6 and 7 supply the annexure figures that btnSaveChapVIA_Click
                ' requires the computed totals to equal.
                txt80CCEAnnexure.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 5).Text
                txtOtherChapVIAAnnexure.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 6).Text
                txtTotalChapVIAAnnexure.Text = sprDetailsSummary_Sheet1.Cells(e.Row, 7).Text
                LoadChapterVIADetails()
        End Select
    End Sub
    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub
    Private Sub sprDetailsSummary_CellClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprDetailsSummary.CellClick
    End Sub

    ''' <summary>
    ''' Highlights the row being entered and returns the rows directly above and below to white;
    ''' rows farther away keep their colour.
    ''' </summary>
    Private Sub sprDetailsSummary_EnterCell(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.EnterCellEventArgs) Handles sprDetailsSummary.EnterCell
        sprDetailsSummary_Sheet1.Rows(e.Row).BackColor = Color.FromArgb(181, 219, 251)
        If e.Row - 1 >= 0 Then
            sprDetailsSummary_Sheet1.Rows(e.Row - 1).BackColor = Color.White
        End If
        If e.Row + 1 <= sprDetailsSummary_Sheet1.NonEmptyRowCount - 1 Then
            sprDetailsSummary_Sheet1.Rows(e.Row + 1).BackColor = Color.White
        End If
    End Sub
End Class
