''' <summary>
''' Restores a chosen .bak backup into a scratch SQL Server database named TempGalreRen, lists the
''' assessees it holds, and copies one assessee's data into the database behind the cnTPTDS
''' connection. btnBrowse_Click drops and recreates the scratch database through master.
''' AttachDatabase then restores the file into it, and FillAssesseeName points cnTemp at it and
''' fills the import grid. Choosing a form in cboForm_SelectedIndexChanged builds
''' dtTempGalreRenTable, the list of table names to copy, from the chosen year, quarter and form, so
''' that must happen before a grid row is double-clicked. The double-click handler matches the
''' assessee by name, TAN and PAN. For each listed table that exists in the backup, it deletes the
''' matching live rows and inserts the backup rows with AssesseeNo rewritten to the live number.
''' </summary>
Public Class frmCopySQLAssessee
    ''' <summary>
    ''' Shared connection used by several handlers: it points at master while the scratch database
    ''' is dropped and created, and at TempGalreRen once FillAssesseeName has run, which every later
    ''' read from the backup relies on.
    ''' </summary>
    Dim cnTemp As SqlClient.SqlConnection
    ''' <summary>
    ''' Built from strRegConnectionString by swapping the text GalreRenTDS for another database
    ''' name, so the temporary connection keeps the same server and login settings.
    ''' </summary>
    Dim TempConnectionString As String
    Dim SQLTempCommand As SqlClient.SqlCommand
    ''' <summary>
    ''' Only one reader can be open on a connection at a time, so each use of this reader closes it
    ''' before cnTemp runs another command.
    ''' </summary>
    Dim sqlTempReader As SqlClient.SqlDataReader
    ''' <summary>
    ''' Data source for the import grid, replaced with a new table on each FillAssesseeName call.
    ''' </summary>
    Dim dt As New DataTable
    Dim da As SqlClient.SqlDataAdapter
    Dim ds As New DataSet
    ''' <summary>
    ''' One-column table (FormName) of table names to copy, rebuilt by cboForm_SelectedIndexChanged
    ''' and walked in order by the double-click import.
    ''' </summary>
    Dim dtTempGalreRenTable As DataTable
    Dim dtGalreRenTDSTable As DataTable
    ''' <summary>
    ''' Lets the user pick a backup file, rebuilds the scratch database, restores the file into it
    ''' and lists its assessees; each early exit resets the cursor to the default.
    ''' </summary>
    Private Sub btnBrowse_Click(sender As Object, e As EventArgs) Handles btnBrowse.Click
        Me.Cursor = Cursors.WaitCursor
        CheckDatabaseConnection()
        Dim fd As OpenFileDialog = New OpenFileDialog()
        fd.DefaultExt = ".bak"
        fd.Filter = "bak File (*.bak)|*.bak"
        If fd.ShowDialog() = DialogResult.Cancel Then
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The previous backup's assessees are cleared before any check, so a rejected file still
        ' leaves the grid empty.
        sprAssesseeImport_Sheet1.ClearRange(0, 0, sprAssesseeImport_Sheet1.RowCount, sprAssesseeImport_Sheet1.ColumnCount, True)
        sprAssesseeImport_Sheet1.RowCount = 0
        txtFolder.Text = fd.FileName
        ' These checks guard the text box as well as the dialog result: it must be non-empty, end
        ' in .bak and name an existing file, since Dir returns an empty string for a missing file.
        If Trim(txtFolder.Text) = "" Then
            MsgBox("Please specify the Path from which you want to restore the data.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        ' The last four characters are upper-cased before comparing, so .bak, .Bak and .BAK all
        ' pass.
        If UCase(Microsoft.VisualBasic.Right(txtFolder.Text, 4)) <> ".BAK" Then
            MsgBox("Not a valid backup file.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        End If
        If Dir(txtFolder.Text) = "" Then
            MsgBox("File Not Exist.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            Exit Sub
        Else
            lblImport.Text = "Please Wait Data is Importiing"
        End If
        ' The connection goes to master rather than to the scratch database, because a database
        ' cannot be dropped while the dropping connection is using it.
        TempConnectionString = strRegConnectionString.Replace("GalreRenTDS", "master")
        ' Any earlier connection held in the field is closed before it is replaced.
        If cnTemp IsNot Nothing Then cnTemp.Close()
        cnTemp = New SqlClient.SqlConnection(TempConnectionString)
        cnTemp.Open()
        ' The scratch database is dropped and recreated only when it already exists; when it is
        ' absent, the RESTORE in AttachDatabase creates it.
        Dim MyCommand As String = "SELECT * FROM sys.databases WHERE name = 'TempGalreRen'"
        SQLTempCommand = New SqlClient.SqlCommand(MyCommand, cnTemp)
        ' The reader here only tests whether the database row exists; it must be closed before the
        ' same connection runs ALTER.
        sqlTempReader = SQLTempCommand.ExecuteReader()
        If sqlTempReader.HasRows Then
            sqlTempReader.Read()
            sqlTempReader.Close()
            ' Single-user mode with immediate rollback ends other sessions on the scratch
            ' database, which DROP DATABASE needs.
            MyCommand = "ALTER DATABASE TempGalreRen SET SINGLE_USER WITH ROLLBACK IMMEDIATE"
            SQLTempCommand = New SqlClient.SqlCommand(MyCommand, cnTemp)
            SQLTempCommand.ExecuteNonQuery()
            ' Closing and clearing the pool discards the pooled physical connection that ran
            ' ALTER; a new connection to master then runs the drop.
            If cnTemp.State = ConnectionState.Open Then
                cnTemp.Close()
                SqlClient.SqlConnection.ClearPool(cnTemp)
                cnTemp.Dispose()
            End If
            TempConnectionString = strRegConnectionString.Replace("GalreRenTDS", "master")
            cnTemp = New SqlClient.SqlConnection(TempConnectionString)
            cnTemp.Open()
            MyCommand = "Drop database TempGalreRen"
            SQLTempCommand = New SqlClient.SqlCommand(MyCommand, cnTemp)
            SQLTempCommand.ExecuteNonQuery()
            ' The database is recreated empty with TRUSTWORTHY and the service broker enabled; the
            ' restore that follows overwrites it because it uses REPLACE.
            MyCommand = "Create database [TempGalreRen]"
            MyCommand = MyCommand & vbCrLf & "ALTER DATABASE [TempGalreRen] SET TRUSTWORTHY ON "
            MyCommand = MyCommand & vbCrLf & "ALTER DATABASE [TempGalreRen] SET enable_broker "
            SQLTempCommand = New SqlClient.SqlCommand(MyCommand, cnTemp)
            SQLTempCommand.ExecuteNonQuery()
        End If
        ' This second Close is what closes the reader when the query found no rows; on the other
        ' path the reader is already closed.
        sqlTempReader.Close()
        ' Order matters: the restore must finish before FillAssesseeName switches cnTemp to
        ' TempGalreRen and reads the assessee table from it.
        AttachDatabase()
        FillAssesseeName()
        Me.Cursor = Cursors.Default
    End Sub
    ''' <summary>
    ''' Copies the chosen backup to a fixed file name in a fixed local folder and restores it into
    ''' TempGalreRen with RESTORE DATABASE. Any error is shown as a message and the method returns,
    ''' and FillAssesseeName still runs afterwards against whatever the scratch database holds.
    ''' </summary>
    Private Sub AttachDatabase()
        Try
            CheckDatabaseConnection()
            ' The SQL Server service reads the file at RESTORE time, so this folder must be
            ' reachable at the same path on the machine where the server runs.
            Dim BackupPath As String = "C:\TempBackUp"
            ' CreateDirectory does not fail when the folder already exists.
            If Dir(BackupPath) = "" Then My.Computer.FileSystem.CreateDirectory(BackupPath)
            BackupPath = BackupPath
            ' CopyFile without the overwrite flag throws if the target exists, so an earlier copy
            ' is deleted first.
            If My.Computer.FileSystem.FileExists(BackupPath & "\" & "GalreRen e-TDS 2015.Bak") = True Then
                My.Computer.FileSystem.DeleteFile(BackupPath + "\" + "GalreRen e-TDS 2015.Bak")
            End If
            My.Computer.FileSystem.CopyFile(txtFolder.Text, BackupPath + "\" + "GalreRen e-TDS 2015.Bak")  ' Copy source to target,
            Dim x As String
            If cnTemp.State = ConnectionState.Closed Then cnTemp.Open()
            ' WITH MOVE places the backup's logical files, GalreRenTDS and GalreRenTDS_log, in the
            ' same folder under TempGalreRen names, so they do not clash with the live database's
            ' files. A backup with other logical names makes the restore fail and the error is
            ' shown. REPLACE lets it overwrite the database just created, and STATS = 10 reports
            ' progress every ten percent.
            x = "RESTORE DATABASE [TempGalreRen] FROM  DISK = N'" & BackupPath & "\" & "GalreRen e-TDS 2015.Bak ' WITH Move 'GalreRenTDS' TO '" & BackupPath & "\" & "TempGalreRen.mdf', Move 'GalreRenTDS_log' to '" & BackupPath & "\" & "TempGalreRen.ldf',  REPLACE,  STATS = 10"
            If cnTemp.State = ConnectionState.Closed Then cnTemp.Open()
            SQLTempCommand = New SqlClient.SqlCommand(x, cnTemp)
            ' A timeout of zero removes the command time limit, so a large restore is not cut off.
            SQLTempCommand.CommandTimeout = 0
            SQLTempCommand.ExecuteNonQuery()
            lblImport.Text = "Data Imported"
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.Information)
        Finally
            Me.Cursor = Cursors.Default
        End Try
    End Sub
    ''' <summary>
    ''' Points cnTemp at the restored TempGalreRen database and loads its assessees, sorted by name,
    ''' into the import grid. On any error it jumps to L0 and returns silently, without the success
    ''' message.
    ''' </summary>
    Private Sub FillAssesseeName()
        On Error GoTo L0
        CheckDatabaseConnection()
        ' From here on cnTemp stays on the scratch database; the double-click import reads all
        ' backup data through it.
        TempConnectionString = strRegConnectionString.Replace("GalreRenTDS", "TempGalreRen")
        If cnTemp IsNot Nothing Then cnTemp.Close()
        cnTemp = New SqlClient.SqlConnection(TempConnectionString)
        cnTemp.Open()
        Dim x As String
        x = "Select AssesseeNo,Assessee_Name,TAN,PAN from TDS_AssesseeInfo order by Assessee_Name"
        da = New SqlClient.SqlDataAdapter(x, cnTemp)
        dt = New DataTable
        da.Fill(dt)
        ' Column 0 holds the backup's AssesseeNo, and columns 1 to 3 hold name, TAN and PAN.
        ' AddAssesseeParameters and the search box read these columns by position.
        sprAssesseeImport_Sheet1.DataSource = dt
        sprAssesseeImport_Sheet1.Columns(1).Width = 220.0
        sprAssesseeImport_Sheet1.Columns(2).Width = 97.0
        sprAssesseeImport_Sheet1.Columns(3).Width = 97.0

        ' Reached only when the load succeeded.
        MsgBox("Assessee Imported Successfully from Backup.", MsgBoxStyle.Information)
        Exit Sub
L0:
    End Sub
    Private Sub AddAssesseeParameters(ByVal cmd As SqlClient.SqlCommand, ByVal intRow As Integer)
        cmd.Parameters.AddWithValue("@AssesseeName", Trim(sprAssesseeImport_Sheet1.Cells(intRow, 1).Text))
        cmd.Parameters.AddWithValue("@TAN", Trim(sprAssesseeImport_Sheet1.Cells(intRow, 2).Text))
        cmd.Parameters.AddWithValue("@PAN", Trim(sprAssesseeImport_Sheet1.Cells(intRow, 3).Text))
    End Sub
    ''' <summary>
    ''' Returns a WHERE fragment placed after an "and". With All selected it yields 1=1, which keeps
    ''' every year; otherwise, for a selected year text Y, it yields FY='Y'.
    ''' </summary>
    Private Function FYFilter() As String
        If cboFY.Text = "All" Then Return "1=1"
        Return "FY='" & cboFY.Text & "'"
    End Function
    ''' <summary>
    ''' Imports the double-clicked backup assessee. If name, TAN and PAN match a live assessee,
    ''' empty credentials may be filled in and each listed table is replaced inside its own
    ''' transaction. Otherwise the assessee row is inserted first and the tables are copied without
    ''' a transaction. In both branches a row is added to sprAddAssessee_Sheet1, and copied rows get
    ''' AssesseeNo set to the live number.
    ''' </summary>
    Private Sub sprAssesseeImport_CellDoubleClick(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAssesseeImport.CellDoubleClick
        CheckDatabaseConnection()
        Dim x As String
        Dim cmd As SqlClient.SqlCommand
        Dim rd As SqlClient.SqlDataReader
        Dim dt1 As New DataTable
        Dim dtTempTable As New DataTable
        Dim dtGalreRenTable As New DataTable
        Dim da As SqlClient.SqlDataAdapter
        Dim GalreRenDa As SqlClient.SqlDataAdapter
        Dim rowTaxTemp As DataRow
        Dim rowGalreRen As DataRow
        Dim intRow As Integer
        ' Stays empty unless the live lookup finds the assessee; it picks the branch below and is
        ' spliced into every live-side query.
        Dim GalreRenAssesseeNo As String = ""
        Dim TempBackupAssesseeNo As String
        Dim ctr1 As Int16 = 1
        Dim ctr2 As Int16 = 1
        Dim ctr3 As Int16 = 1
        sprAssesseeImport_Sheet1.Columns(1).Width = 287.0
        ' Val turns the cell into a number and the assignment turns it back into text, which is
        ' spliced into every backup-side WHERE clause; a blank cell gives 0.
        TempBackupAssesseeNo = Val(sprAssesseeImport_Sheet1.Cells(e.Row, 0).Value)
        ' The financial year is always required. The quarter is required unless the form is 24G,
        ' which jumps past the quarter check, and the form is required in every case.
        If cboFY.Text = "" Then
            MsgBox("Select Financial year from list.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            cboFY.Focus()
            SendKeys.Send("{F4}")
            Exit Sub
        End If
        If cboForm.Text = "24G" Then GoTo L0
        If cboQuarter.Text = "" Then
            MsgBox("Select Quarter from list.", MsgBoxStyle.Information)
            Me.Cursor = Cursors.Default
            cboQuarter.Focus()
            SendKeys.Send("{F4}")
            Exit Sub
        End If
L0:
        If cboForm.Text = "" Then
            MsgBox("Select Form from list.", MsgBoxStyle.Information)
            cboForm.Focus()
            SendKeys.Send("{F4}")
            Exit Sub
        End If
        Dim dtAssessee As New DataTable
        ' Looks the assessee up on cnTPTDS. An empty result leaves GalreRenAssesseeNo as an empty
        ' string, which leads to the add-new branch.
        x = "Select AssesseeNo,TANRegNo,ITEfilingPassword,NSDLLogin,NSDLPassword,TRACESLogin,TRACESPassword,TDSLogin,TDSPassword,TaxPayerID,TaxPayerPassword from TDS_AssesseeInfo where Assessee_Name=@AssesseeName and TAN=@TAN and PAN=@PAN"
        da = New SqlClient.SqlDataAdapter(x, cnTPTDS)
        AddAssesseeParameters(da.SelectCommand, e.Row)
        da.Fill(dtAssessee)
        If dtAssessee.Rows.Count > 0 Then
            GalreRenAssesseeNo = dtAssessee.Rows(0).Item("AssesseeNo").ToString()
        End If
        ' True only for a non-empty number, since in Visual Basic string comparison an empty
        ' string equals Nothing.
        If GalreRenAssesseeNo <> "" Or GalreRenAssesseeNo <> Nothing Then
            If MsgBox("This Assessee is already available in Database.Do you want to import data from  Backup.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                ' The add grid gains one row when the import grid has at least as many rows as the
                ' add grid minus one. The new entry goes at NonEmptyRowCount, the row after the
                ' last filled one.
                If sprAssesseeImport_Sheet1.RowCount >= sprAddAssessee_Sheet1.RowCount - 1 Then
                    sprAddAssessee_Sheet1.RowCount += 1
                End If
                intRow = sprAddAssessee_Sheet1.NonEmptyRowCount
                ' In this branch column 0 shows the backup's AssesseeNo; the add-new branch shows
                ' the live number instead.
                sprAddAssessee_Sheet1.Cells(intRow, 0).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 0).Text ' Assessee No
                sprAddAssessee_Sheet1.Cells(intRow, 1).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 1).Text ' Assessee Nmae
                sprAddAssessee_Sheet1.Cells(intRow, 2).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 2).Text ' TAN No
                sprAddAssessee_Sheet1.Cells(intRow, 3).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 3).Text ' Assessee PAN
                ' Reads the ten credential columns from the backup row with the same name, TAN and
                ' PAN.
                x = "Select TANRegNo,ITEfilingPassword,NSDLLogin,NSDLPassword,TRACESLogin,TRACESPassword,TDSLogin,TDSPassword,TaxPayerID,TaxPayerPassword from TDS_AssesseeInfo where Assessee_Name=@AssesseeName and TAN=@TAN and PAN=@PAN"
                Dim newda As New SqlClient.SqlDataAdapter(x, cnTemp)
                AddAssesseeParameters(newda.SelectCommand, e.Row)
                Dim newsqlDataTable As New DataTable
                newda.Fill(newsqlDataTable)
                ' Credentials are copied only when the live row has no TRACESLogin, so values
                ' already set on the live side are kept.
                If dtAssessee.Rows(0).Item("TRACESLogin").ToString() = "" Then
                    x = "Update TDS_AssesseeInfo set TANRegNo=@TANRegNo,ITEfilingPassword=@ITEfilingPassword, NSDLLogin=@NSDLLogin,NSDLPassword=@NSDLPassword ,TRACESLogin=@TRACESLogin, TRACESPassword=@TRACESPassword,TDSLogin=@TDSLogin ,TDSPassword=@TDSPassword, TaxPayerID=@TaxPayerID,TaxPayerPassword=@TaxPayerPassword where Assessee_Name=@AssesseeName and TAN=@TAN and PAN=@PAN"
                    cmd = New SqlClient.SqlCommand(x, cnTPTDS)
                    ' Each parameter is named after its column, so column TANRegNo becomes
                    ' @TANRegNo and fills the matching UPDATE placeholder; every value is sent as
                    ' text.
                    For Each col As DataColumn In newsqlDataTable.Columns
                        cmd.Parameters.AddWithValue("@" & col.ColumnName, newsqlDataTable.Rows(0).Item(col.ColumnName).ToString())
                    Next
                    AddAssesseeParameters(cmd, e.Row)
                    cmd.ExecuteNonQuery()
                End If
                ' Walks the table list built when the form was chosen. Each table is read from the
                ' backup, cleared on the live side for the same scope, and refilled.
                For ctr1 = 0 To dtTempGalreRenTable.Rows.Count - 1
                    ' import Transaction fileration 
                    x = "Select * from sys.Tables where name ='" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "'"
                    SQLTempCommand = New SqlClient.SqlCommand(x, cnTemp)
                    sqlTempReader = SQLTempCommand.ExecuteReader()
                    ' The reader is closed before cnTemp runs the adapter below, since the
                    ' connection allows one open reader.
                    If sqlTempReader.HasRows Then
                        sqlTempReader.Close()
                        ' The table name decides the scope. Names containing a hyphen or
                        ' Computation are bracketed and read in full for the assessee, and other
                        ' names containing 20 are also read in full. The fixed names below get
                        ' year filters. The hyphen test comes first, so a hyphenated name
                        ' containing 20 is still bracketed.
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "select * from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=" & TempBackupAssesseeNo & ""
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & ""
                        Else
                            ' Only names that fail every earlier test reach Case Else, such as
                            ' TDS_Form24Q, and they get both the year filter and the quarter
                            ' filter.
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "select * from TDS_Bank where AssesseeNo=" & TempBackupAssesseeNo & ""
                                ' The 24G tables are filtered by year only, never by quarter.
                                Case "TDS_Form24G"
                                    x = "select * from TDS_Form24G where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GDetails"
                                    x = "select * from TDS_Form24GDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GRevised"
                                    x = "select * from TDS_Form24GRevised where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                ' If the live assessee already has return details, only the chosen
                                ' year is read from the backup; if it has none, every year is
                                ' read. The delete below repeats the same test, so the deleted and
                                ' inserted scopes match.
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                    Else
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "select * from TDS_TDSAuthority where AssesseeNo=" & TempBackupAssesseeNo & ""
                                Case "TDS_TDSOtherSalDetails"
                                    x = "select * from TDS_TDSOtherSalDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case Else
                                    ' Quarter All means the four values Q1 to Q4; any other
                                    ' quarter text is matched exactly.
                                    If cboQuarter.Text = "All" Then
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter() & " and Quarter in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter() & " and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        ' The backup rows for this table are loaded fully into memory before the
                        ' live side is touched.
                        newda = New SqlClient.SqlDataAdapter(x, cnTemp)
                        newsqlDataTable = New DataTable
                        newda.Fill(newsqlDataTable)
                        ' The delete mirrors the read scope for each kind of name but uses the
                        ' live AssesseeNo, so the inserts below replace rows rather than duplicate
                        ' them.
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "Delete from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=" & GalreRenAssesseeNo & ""
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & ""
                        Else
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "Delete from TDS_Bank where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_Form24G"
                                    x = "Delete from TDS_Form24G where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GDetails"
                                    x = "Delete from TDS_Form24GDetails where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GRevised"
                                    x = "Delete from TDS_Form24GRevised where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter()
                                Case "TDS_TDSOtherSalDetails"
                                    x = "delete from TDS_TDSOtherSalDetails where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter()
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Delete from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter()
                                    Else
                                        x = "Delete from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "Delete from TDS_TDSAuthority where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case Else
                                    If cboQuarter.Text = "All" Then
                                        x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter() & " and Quarter  in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & " and " & FYFilter() & " and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        ' Each table gets its own transaction on cnTPTDS, so its delete and
                        ' inserts commit together. A failure rolls back only this table, shows the
                        ' error and stops the loop; tables committed in earlier passes stay in
                        ' place.
                        Dim tran As SqlClient.SqlTransaction = cnTPTDS.BeginTransaction()
                        Try
                        SQLTempCommand = New SqlClient.SqlCommand(x, cnTPTDS)
                        SQLTempCommand.Transaction = tran
                        SQLTempCommand.ExecuteNonQuery()
                        ' Fpr backup
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "select * from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=" & GalreRenAssesseeNo & ""
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            ' AssesseeNo=-1 is used here to fetch the table's columns.
                            x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=-1"
                        Else
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "select * from TDS_Bank where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_Form24G"
                                    x = "select * from TDS_Form24G where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GDetails"
                                    x = "select * from TDS_Form24GDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GRevised"
                                    x = "select * from TDS_Form24GRevised where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    ' A command on a connection with an open local transaction
                                    ' must be enlisted in it, so this count joins tran; the
                                    ' earlier counts ran before BeginTransaction.
                                    Returncmd.Transaction = tran
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                    Else
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "select * from TDS_TDSAuthority where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_TDSOtherSalDetails"
                                    x = "Select * from TDS_TDSOtherSalDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case Else
                                    If cboQuarter.Text = "All" Then
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=-1 and FY='" & cboFY.Text & "' and Quarter  in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=-1 and FY='" & cboFY.Text & "' and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        ' The fill runs inside tran as well, so it sees the rows already deleted
                        ' in this pass.
                        GalreRenDa = New SqlClient.SqlDataAdapter(x, cnTPTDS)
                        GalreRenDa.SelectCommand.Transaction = tran
                        dtGalreRenTable = New DataTable
                        GalreRenDa.Fill(dtGalreRenTable)
                        ' Builds one new live row per backup row, copying only columns present in
                        ' both tables. Columns the live table lacks are dropped, and columns the
                        ' backup lacks stay DBNull.
                        For intRow = 0 To newsqlDataTable.Rows.Count - 1
                            rowTaxTemp = newsqlDataTable.Rows(intRow)
                            ' row
                            rowGalreRen = dtGalreRenTable.NewRow()
                            For i As Integer = 0 To newsqlDataTable.Columns.Count - 1
                                If dtGalreRenTable.Columns.Contains(newsqlDataTable.Columns(i).ColumnName) Then
                                    ' AssesseeNo is replaced by the live number; for example,
                                    ' backup assessee 7 matched to live assessee 12 gives every
                                    ' copied row AssesseeNo 12.
                                    If newsqlDataTable.Columns(i).ColumnName = "AssesseeNo" Then
                                        rowGalreRen(newsqlDataTable.Columns(i).ColumnName) = GalreRenAssesseeNo.ToString
                                    Else
                                        rowGalreRen(newsqlDataTable.Columns(i).ColumnName) = rowTaxTemp(newsqlDataTable.Columns(i).ColumnName)
                                    End If
                                End If
                            Next
                            dtGalreRenTable.Rows.Add(rowGalreRen)
                        Next
                        ' SqlCommandBuilder derives an INSERT from the select text. The select
                        ' command carries tran because the builder runs it on this connection to
                        ' read the schema while the transaction is open.
                        Dim newcmd As New SqlClient.SqlCommandBuilder
                        Dim TaxProda1 As New SqlClient.SqlDataAdapter(x, cnTPTDS)
                        TaxProda1.SelectCommand.Transaction = tran
                        newcmd = New SqlClient.SqlCommandBuilder(TaxProda1)
                        ' Update inserts only rows in the Added state, one INSERT per row.
                        TaxProda1.Update(dtGalreRenTable)
                        tran.Commit()
                        Catch ex As Exception
                            ' Rolling back undoes this table's delete, so its live rows are as
                            ' they were before this pass.
                            tran.Rollback()
                            MsgBox(ex.Message, MsgBoxStyle.Information)
                            Me.Cursor = Cursors.Default
                            Exit Sub
                        End Try
                    Else
                        ' For a table missing from the backup, the reader still has to be closed
                        ' before the next pass reuses cnTemp.
                        sqlTempReader.Close()
                    End If
                Next
            Else
                ' Answering No changes nothing and shows no completion message.
                Exit Sub
            End If
        Else
            ' No live assessee matched. After confirmation, the backup's assessee row is inserted,
            ' its new live number is read back, and the tables are copied without a transaction.
            If MsgBox("Do you want to Add New Assessee and Import Data from Backup?.", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                x = "Select * from TDS_AssesseeInfo where Assessee_Name=@AssesseeName and TAN=@TAN and PAN=@PAN"
                ' cnTemp is reopened if it is closed; it still targets TempGalreRen.
                If cnTemp.State = ConnectionState.Closed Then cnTemp.Open()
                da = New SqlClient.SqlDataAdapter(x, cnTemp)
                AddAssesseeParameters(da.SelectCommand, e.Row)
                da.Fill(dtTempTable)
                ' AssesseeNo=-1 fetches the live table's columns; the backup row is then copied
                ' column by column wherever the names match.
                x = "select * from TDS_AssesseeInfo where AssesseeNo=-1"
                GalreRenDa = New SqlClient.SqlDataAdapter(x, cnTPTDS)
                GalreRenDa.Fill(dtGalreRenTable)
                For intRow = 0 To dtTempTable.Rows.Count - 1
                    rowTaxTemp = dtTempTable.Rows(intRow)
                    ' row
                    rowGalreRen = dtGalreRenTable.NewRow()
                    For i As Integer = 0 To dtTempTable.Columns.Count - 1
                        If dtGalreRenTable.Columns.Contains(dtTempTable.Columns(i).ColumnName) Then
                            rowGalreRen(dtTempTable.Columns(i).ColumnName) = rowTaxTemp(dtTempTable.Columns(i).ColumnName)
                        End If
                    Next
                    dtGalreRenTable.Rows.Add(rowGalreRen)
                Next
                ' The command builder turns the added row into an INSERT on cnTPTDS; no
                ' transaction is used in this branch, so each statement commits on its own.
                Dim newcmd As New SqlClient.SqlCommandBuilder
                Dim TaxProda1 As New SqlClient.SqlDataAdapter(x, cnTPTDS)
                newcmd = New SqlClient.SqlCommandBuilder(TaxProda1)
                TaxProda1.Update(dtGalreRenTable)

                ' The live number is read back by name, TAN and PAN rather than taken from the
                ' copied row, and every table below is keyed to it.
                x = "Select AssesseeNo from TDS_AssesseeInfo where Assessee_Name=@AssesseeName and TAN=@TAN and PAN=@PAN"
                cmd = New SqlClient.SqlCommand(x, cnTPTDS)
                AddAssesseeParameters(cmd, e.Row)
                rd = cmd.ExecuteReader()
                If rd.HasRows = True Then
                    rd.Read()
                    GalreRenAssesseeNo = rd("AssesseeNo").ToString()
                End If
                rd.Close()
                If sprAssesseeImport_Sheet1.RowCount >= sprAddAssessee_Sheet1.RowCount - 1 Then
                    sprAddAssessee_Sheet1.RowCount += 1
                End If
                intRow = sprAddAssessee_Sheet1.NonEmptyRowCount
                ' Here column 0 shows the live AssesseeNo that was just read back.
                sprAddAssessee_Sheet1.Cells(intRow, 0).Text = GalreRenAssesseeNo.ToString()
                sprAddAssessee_Sheet1.Cells(intRow, 1).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 1).Text
                sprAddAssessee_Sheet1.Cells(intRow, 2).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 2).Text
                sprAddAssessee_Sheet1.Cells(intRow, 3).Text = sprAssesseeImport_Sheet1.Cells(e.Row, 3).Text

                ' Same per-table walk as the existing-assessee branch: skip tables the backup
                ' lacks, read the backup scope, delete the live scope, then insert.
                For ctr1 = 0 To dtTempGalreRenTable.Rows.Count - 1
                    ' FOR TXNFILTRATION 
                    x = "Select * from sys.Tables where name ='" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "'"
                    SQLTempCommand = New SqlClient.SqlCommand(x, cnTemp)
                    sqlTempReader = SQLTempCommand.ExecuteReader()
                    ' The reader must be closed before cnTemp runs the adapter, whichever branch
                    ' is taken.
                    If sqlTempReader.HasRows Then
                        sqlTempReader.Close()
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "select * from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=" & TempBackupAssesseeNo & ""
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & ""
                        Else
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "select * from TDS_Bank where AssesseeNo=" & TempBackupAssesseeNo & ""
                                Case "TDS_Form24G"
                                    x = "select * from TDS_Form24G where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GDetails"
                                    x = "select * from TDS_Form24GDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case "TDS_Form24GRevised"
                                    x = "select * from TDS_Form24GRevised where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                    Else
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "select * from TDS_TDSAuthority where AssesseeNo=" & TempBackupAssesseeNo & ""
                                Case "TDS_TDSOtherSalDetails"
                                    x = "select * from TDS_TDSOtherSalDetails where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter()
                                Case Else
                                    If cboQuarter.Text = "All" Then
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter() & " and Quarter in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and " & FYFilter() & " and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        ' The backup rows are loaded into dtTempTable, which is reused here for
                        ' each table after holding the assessee row.
                        da = New SqlClient.SqlDataAdapter(x, cnTemp)
                        dtTempTable = New DataTable
                        da.Fill(dtTempTable)
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "Delete from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=" & GalreRenAssesseeNo & ""
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & ""
                        Else
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "Delete from TDS_Bank where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_Form24G"
                                    x = "Delete from TDS_Form24G where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GDetails"
                                    x = "Delete from TDS_Form24GDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GRevised"
                                    x = "Delete from TDS_Form24GRevised where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_TDSOtherSalDetails"
                                    x = "delete from TDS_TDSOtherSalDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Delete from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                    Else
                                        x = "Delete from TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "Delete from TDS_TDSAuthority where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case Else
                                    If cboQuarter.Text = "All" Then
                                        x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "' and Quarter  in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "Delete from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "' and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        ' Without a transaction, this delete commits at once, before any of the
                        ' inserts below run.
                        SQLTempCommand = New SqlClient.SqlCommand(x, cnTPTDS)
                        SQLTempCommand.ExecuteNonQuery()
                        ' Hyphenated and Computation names are read with AssesseeNo=-1 to get only
                        ' the columns. The other targets may load existing rows, which stay
                        ' Unchanged and are not written by Update.
                        If dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("-") Or dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("Computation") Then
                            x = "select * from [" & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & "] where AssesseeNo=-1"
                        ElseIf dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString().Contains("20") Then
                            x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=-1"
                        Else
                            Select Case dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString()
                                Case "TDS_Bank"
                                    x = "select * from TDS_Bank where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_Form24G"
                                    x = "select * from TDS_Form24G where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GDetails"
                                    x = "select * from TDS_Form24GDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_Form24GRevised"
                                    x = "select * from TDS_Form24GRevised where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case "TDS_ReturnDetails"
                                    x = "Select count(*) From TDS_ReturnDetails where AssesseeNo=" & GalreRenAssesseeNo & ""
                                    Dim Returncmd As New SqlClient.SqlCommand(x, cnTPTDS)
                                    Dim ReturnrdExist As Integer = Returncmd.ExecuteScalar()
                                    If ReturnrdExist > 0 Then
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & " and FY='" & cboFY.Text & "'"
                                    Else
                                        x = "Select * from TDS_ReturnDetails where AssesseeNo=" & TempBackupAssesseeNo & ""
                                    End If
                                Case "TDS_TDSAuthority"
                                    x = "select * from TDS_TDSAuthority where AssesseeNo=" & GalreRenAssesseeNo & ""
                                Case "TDS_TDSOtherSalDetails"
                                    x = "Select * from TDS_TDSOtherSalDetails where AssesseeNo=" & GalreRenAssesseeNo & " and FY='" & cboFY.Text & "'"
                                Case Else
                                    If cboQuarter.Text = "All" Then
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and FY='" & cboFY.Text & "' and Quarter in('Q1','Q2','Q3','Q4')"
                                    Else
                                        x = "select * from " & dtTempGalreRenTable.Rows(ctr1).Item("FormName").ToString() & " where AssesseeNo=" & TempBackupAssesseeNo & " and FY='" & cboFY.Text & "' and Quarter='" & cboQuarter.Text & "'"
                                    End If
                            End Select
                        End If
                        GalreRenDa = New SqlClient.SqlDataAdapter(x, cnTPTDS)
                        dtGalreRenTable = New DataTable
                        GalreRenDa.Fill(dtGalreRenTable)
                        ' Same column-matching copy as above, with AssesseeNo replaced by the live
                        ' number.
                        For intRow = 0 To dtTempTable.Rows.Count - 1
                            rowTaxTemp = dtTempTable.Rows(intRow)
                            ' row
                            rowGalreRen = dtGalreRenTable.NewRow()
                            For i As Integer = 0 To dtTempTable.Columns.Count - 1
                                If dtGalreRenTable.Columns.Contains(dtTempTable.Columns(i).ColumnName) Then
                                    If dtTempTable.Columns(i).ColumnName = "AssesseeNo" Then
                                        rowGalreRen(dtTempTable.Columns(i).ColumnName) = GalreRenAssesseeNo.ToString()
                                    Else
                                        rowGalreRen(dtTempTable.Columns(i).ColumnName) = rowTaxTemp(dtTempTable.Columns(i).ColumnName)
                                    End If
                                End If
                            Next
                            dtGalreRenTable.Rows.Add(rowGalreRen)
                        Next
                        Dim newcmd1 As New SqlClient.SqlCommandBuilder
                        Dim TaxProda2 As New SqlClient.SqlDataAdapter(x, cnTPTDS)
                        newcmd1 = New SqlClient.SqlCommandBuilder(TaxProda2)
                        ' Only the rows added above are inserted.
                        TaxProda2.Update(dtGalreRenTable)
                    Else
                        sqlTempReader.Close()
                    End If
                Next
            Else
                Exit Sub
            End If
        End If

        ' Reached after either branch has processed every listed table.
        MsgBox("Data Imported Successfully .", MsgBoxStyle.OkOnly)
        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' Hover and leave swap the button face between the Image and BackgroundImage of
    ''' frmAssesseeIndex.btnImage, so both buttons follow that form's look.
    ''' </summary>
    Private Sub btnBrowse_MouseHover(sender As Object, e As EventArgs) Handles btnBrowse.MouseHover
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub
    Private Sub btnBrowse_MouseLeave(sender As Object, e As EventArgs) Handles btnBrowse.MouseLeave
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Copies colours and button images from frmAssesseeIndex and fills the year list with All
    ''' followed by each year in that form's cboFY; any error is reported in a message box.
    ''' </summary>
    Private Sub frmCopySQLAssessee_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        On Error GoTo L0
        lblImport.Text = ""
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        btnBrowse.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' All comes first in the list; FYFilter and the table-list builder treat it as every year.
        cboFY.Items.Add("All")
        For intCtr As Integer = 0 To frmAssesseeIndex.cboFY.Items.Count - 1
            cboFY.Items.Add(frmAssesseeIndex.cboFY.Items(intCtr).ToString)
        Next
        Exit Sub
L0:
        MsgBox("Error at frmCopySQLAssessee : frmCopySQLAssessee_Load" & vbCrLf & Err.Description, 64)
    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Same hover behaviour as the browse button.
    ''' </summary>
    Private Sub btnClose_MouseHover(sender As Object, e As EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(sender As Object, e As EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub
    ''' <summary>
    ''' Filters the import grid as the user types. A row stays visible when its name, TAN or PAN
    ''' contains the text, compared in upper case so letter case is ignored; typing abc keeps a row
    ''' whose PAN contains ABC. Clearing the box shows every row again, and only rows up to
    ''' NonEmptyRowCount are visited.
    ''' </summary>
    Private Sub txtSearch_TextChanged(sender As Object, e As EventArgs) Handles txtSearch.TextChanged
        On Error GoTo L0
        Dim intRow As Int16
        If txtSearch.Text <> "" Then
            For intRow = 0 To sprAssesseeImport_Sheet1.NonEmptyRowCount - 1
                If UCase(sprAssesseeImport_Sheet1.Cells(intRow, 1).Text).Contains(UCase(txtSearch.Text)) Or UCase(sprAssesseeImport_Sheet1.Cells(intRow, 2).Text).Contains(UCase(txtSearch.Text)) Or UCase(sprAssesseeImport_Sheet1.Cells(intRow, 3).Text).Contains(UCase(txtSearch.Text)) Then
                    sprAssesseeImport_Sheet1.Rows(intRow).Visible = True
                Else
                    sprAssesseeImport_Sheet1.Rows(intRow).Visible = False
                End If
            Next
        Else
            For intRow = 0 To sprAssesseeImport_Sheet1.NonEmptyRowCount - 1
                sprAssesseeImport_Sheet1.Rows(intRow).Visible = True
            Next
        End If
        Exit Sub
L0:
        MsgBox("Error at frmCopySQLAssessee : txtSearch_TextChanged" & vbCrLf & Err.Description, 64)
    End Sub

    ''' <summary>
    ''' Builds dtTempGalreRenTable, the ordered list of table names the double-click import walks,
    ''' from the chosen form, year, quarter and the blnETDSCorporate flag. A blank year clears the
    ''' form choice and returns, so the year must be chosen first. The list reflects the quarter at
    ''' the moment the form is chosen.
    ''' </summary>
    Private Sub cboForm_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboForm.SelectedIndexChanged
        On Error GoTo L6
        If cboFY.Text = "" Then
            MsgBox("Please Select Financial Year.")
            cboForm.Text = ""
            Exit Sub
        End If
        Dim dt As DataTable
        Dim x As String
        dtTempGalreRenTable = New DataTable
        dtTempGalreRenTable.Columns.Add("FormName", GetType(System.String))
        ' Each form contributes its base table, then per-year and per-quarter tables whose names
        ' are built from the year text; All combines the tables of every form.
        Select Case cboForm.Text
            Case "All"
                dtTempGalreRenTable.Rows.Add("TDS_Form24Q")
                dtTempGalreRenTable.Rows.Add("TDS_Form26Q")
                dtTempGalreRenTable.Rows.Add("TDS_Form27Q")
                dtTempGalreRenTable.Rows.Add("TDS_Form27EQ")
                dtTempGalreRenTable.Rows.Add("TDS_Form24G")
                dtTempGalreRenTable.Rows.Add("TDS_Form24GDetails")
                dtTempGalreRenTable.Rows.Add("TDS_Form24GRevised")
                If blnETDSCorporate = True Then
                    dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction")
                    dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction")
                    dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction")
                    dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction")
                End If
                ' Annual salary tables are added only when the quarter is Q4 or All.
                If cboQuarter.Text = "Q4" Or cboQuarter.Text = "All" Then
                    If cboFY.Text = "All" Then
                        ' With year All, one set of names is added for each year in
                        ' frmAssesseeIndex.cboFY.
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            ' Hyphens in the year become underscores in these names, so year A-B
                            ' gives TDS_Form24QSalary_A_B. The corporate tables below keep the raw
                            ' year text, and the import queries bracket names containing a hyphen.
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QSalary_" & Replace(strFY, "-", "_"))
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QSalaryNew_" & Replace(strFY, "-", "_"))
                            dtTempGalreRenTable.Rows.Add("TDS_DeductionDetails_" & Replace(strFY, "-", "_"))
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransactionNew_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_ComputationChapVIDetails_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_ComputationUnderSection10Details_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QSalary_" & Replace(cboFY.Text, "-", "_"))
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QSalaryNew_" & Replace(cboFY.Text, "-", "_"))
                        dtTempGalreRenTable.Rows.Add("TDS_DeductionDetails_" & Replace(cboFY.Text, "-", "_"))
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransactionNew_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_ComputationChapVIDetails_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_ComputationUnderSection10Details_" & cboFY.Text)
                        End If
                    End If
                    dtTempGalreRenTable.Rows.Add("TDS_TDSOtherSalDetails")
                End If
                If cboQuarter.Text = "All" Then
                    ' With quarter All, names for Q1 to Q4 are generated; for example, year A-B
                    ' and ctr 3 give TDS_Form26QChallan_A_B_Q3. Otherwise the quarter text itself
                    ' is appended.
                    For ctr As Int16 = 1 To 4
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                                dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                                dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                                dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)

                            dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)

                            dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)

                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                        End If
                    Next
                Else
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)

                            dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)

                            dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)

                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)

                        dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)

                        dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)

                        dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                    End If
                End If
                ' Corporate transaction tables use the raw year text; the same set is added
                ' whether or not the quarter is All.
                If blnETDSCorporate = True Then
                    If cboQuarter.Text = "All" Then
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & cboFY.Text)
                        End If
                    Else
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & cboFY.Text)
                        End If
                    End If
                End If
            ' 24Q adds only its own tables. Its salary and deduction tables come only with Q4 or
            ' All, and unlike the All form it adds no TDS_Form24QSalaryNew table.
            Case "24Q"
                dtTempGalreRenTable.Rows.Add("TDS_Form24Q")
                If cboQuarter.Text = "Q4" Or cboQuarter.Text = "All" Then
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QSalary_" & Replace(strFY, "-", "_"))
                            dtTempGalreRenTable.Rows.Add("TDS_DeductionDetails_" & Replace(strFY, "-", "_"))
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransaction_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransactionNew_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_ComputationChapVIDetails_" & strFY.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_ComputationUnderSection10Details_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QSalary_" & Replace(cboFY.Text, "-", "_"))
                        dtTempGalreRenTable.Rows.Add("TDS_DeductionDetails_" & Replace(cboFY.Text, "-", "_"))
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransaction_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_AnnualSalaryTDSTransactionNew_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_ComputationChapVIDetails_" & cboFY.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_ComputationUnderSection10Details_" & cboFY.Text)
                        End If
                    End If
                    dtTempGalreRenTable.Rows.Add("TDS_TDSOtherSalDetails")
                End If
                If cboQuarter.Text = "All" Then
                    For ctr As Int16 = 1 To 4
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                        End If

                    Next
                    If blnETDSCorporate = True Then
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                Else
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form24QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_SalaryTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                End If
            ' 26Q, 27Q and 27EQ follow one pattern: the base table, challan and TDS tables per
            ' quarter, and one corporate transaction table per year.
            Case "26Q"
                dtTempGalreRenTable.Rows.Add("TDS_Form26Q")
                If cboQuarter.Text = "All" Then
                    For ctr As Int16 = 1 To 4
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                        End If
                    Next

                    If blnETDSCorporate = True Then
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                Else
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form26QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form26QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                End If
            Case "27Q"
                dtTempGalreRenTable.Rows.Add("TDS_Form27Q")
                If cboQuarter.Text = "All" Then
                    For ctr As Int16 = 1 To 4
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                        End If
                    Next
                    If blnETDSCorporate = True Then
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                Else
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form27QChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form27QTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_NonResidentTDSTransaction_" & cboFY.Text)
                        End If
                    End If
                End If
            Case "27EQ"
                dtTempGalreRenTable.Rows.Add("TDS_Form27EQ")
                If cboQuarter.Text = "All" Then
                    For ctr As Int16 = 1 To 4
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)
                                dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(strFY, "-", "_") & "_Q" & ctr.ToString)

                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(cboFY.Text, "-", "_") & "_Q" & ctr.ToString)
                        End If
                    Next
                    If blnETDSCorporate = True Then
                        If cboFY.Text = "All" Then
                            For Each strFY As String In frmAssesseeIndex.cboFY.Items
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & strFY.ToString)
                            Next
                        Else
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & cboFY.Text)
                        End If
                    End If
                Else
                    If cboFY.Text = "All" Then
                        For Each strFY As String In frmAssesseeIndex.cboFY.Items
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(strFY, "-", "_") & "_" & cboQuarter.Text)
                            If blnETDSCorporate = True Then
                                dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & strFY.ToString)
                            End If
                        Next
                    Else
                        dtTempGalreRenTable.Rows.Add("TDS_Form27EQChallan_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        dtTempGalreRenTable.Rows.Add("TDS_Form27EQTDS_" & Replace(cboFY.Text, "-", "_") & "_" & cboQuarter.Text)
                        If blnETDSCorporate = True Then
                            dtTempGalreRenTable.Rows.Add("TDS_NonSalaryTCSTransaction_" & cboFY.Text)
                        End If
                    End If
                End If
            ' 24G needs no quarter, which matches the import handler skipping its quarter check
            ' for this form.
            Case "24G"
                dtTempGalreRenTable.Rows.Add("TDS_Form24G")
                dtTempGalreRenTable.Rows.Add("TDS_Form24GDetails")
                dtTempGalreRenTable.Rows.Add("TDS_Form24GRevised")
        End Select
        ' These tables are added for every form. TDS_ComputationChallan, added only when
        ' blnETDSCorporate is set, contains Computation, so the import reads and deletes it in
        ' full for the assessee.
        If blnETDSCorporate = True Then dtTempGalreRenTable.Rows.Add("TDS_ComputationChallan")
        dtTempGalreRenTable.Rows.Add("TDS_ReturnDetails")
        dtTempGalreRenTable.Rows.Add("TDS_TDSAuthority")
        dtTempGalreRenTable.Rows.Add("TDS_Bank")
        dt = New DataTable
        x = "Select * from sys.tables"
        da = New SqlClient.SqlDataAdapter(x, cnTPTDS)
        da.Fill(dt)
        For i As Int16 = 0 To dtTempGalreRenTable.Rows.Count - 1
            Dim FindField As String = "Name='" & dtTempGalreRenTable.Rows(i).Item(0).ToString() & "'"
            Dim dr As DataRow() = dt.Select(FindField)
        Next
        Exit Sub
' Any error while building the list is reported with its description.
L6:
        MsgBox("Error at frmCopySQLAssessee : cboFY_SelectedIndexChanged" & vbCrLf & Err.Description, 64)
    End Sub

    ''' <summary>
    ''' A single click does nothing; importing happens on double-click.
    ''' </summary>
    Private Sub sprAssesseeImport_CellClick(sender As Object, e As FarPoint.Win.Spread.CellClickEventArgs) Handles sprAssesseeImport.CellClick

    End Sub

    ''' <summary>
    ''' Changing the quarter does nothing here, so the table list keeps the quarter that was current
    ''' when the form was last chosen.
    ''' </summary>
    Private Sub cboQuarter_SelectedIndexChanged(sender As Object, e As EventArgs) Handles cboQuarter.SelectedIndexChanged

    End Sub
End Class
