' Keeps, for one assessee, financial year and return form, a list of deductee PANs with their
' 206AB status and PAN details, shown in a Spread sheet and stored in TDS_DeducteeDetails206AB.
' Load creates the login and deductee tables if they are missing, restores the saved portal login
' and attaches the combo handlers, so the grid is reloaded through LoadData whenever the year or
' form number changes. Rows reach the table by grid edits saved with SaveData, which finds edited
' rows by the tag "1" on column 0 and the blnFormchange flag, by FillDataFromReturn, which gathers
' distinct PANs from the year's transaction tables, or by importing a result workbook.
' PopulateData_CSV writes unverified PANs out in batches, and two buttons drive a browser through
' the tax portals with DriverForAutomation.
Imports System.Data.SqlClient
Imports FarPoint.Win.Spread
Imports Microsoft.Office.Interop

Public Class frmDeducteeStatus194Q_206AB_206AAc

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Set to True by a grid edit or a paste. SaveData does nothing while it is False, and Load,
    ''' SaveData and FillDataFromReturn set it back to False. LoadData leaves it as it is.
    ''' </summary>
    Dim blnFormchange As Boolean = False
    ''' <summary>
    ''' Copy of the global lnAssesseeNo taken in Load. Every query in this form filters on this
    ''' copy, so a later change of the global does not affect a form that is already open.
    ''' </summary>
    Dim ln206AssesseeNo As Long
    Private Sub frmDeducteeStatus194Q_206AB_206AAc_Load(sender As Object, e As EventArgs) Handles Me.Load
        ' Captured before anything else so that the login lookup and the table checks below use
        ' the assessee that was current when the form opened.
        ln206AssesseeNo = lnAssesseeNo
        cboFY.Items.AddRange(strFYList)
        ' The year is preset before the SelectedIndexChanged handlers are attached further down,
        ' so this assignment does not load the grid; the grid stays empty until the user changes
        ' the year or the form number.
        cboFY.Text = frmAssesseeIndex.cboFY.Text
        Me.Cursor = Cursors.WaitCursor
        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.Cursor = Cursors.Default

        ' Must run before the select below, because on a first run the login table does not exist
        ' yet and the query would fail.
        CheckFormLoginDetailsTable()

        ' At most one login row per assessee is read, identified by FormName '206AB'.
        ' btnLoginToTRACES_Click writes that row, so the fields show the last credentials used for
        ' the compliance portal.
        Dim strSQL As String = "Select * from TDS_FormLoginDetails where AssesseeNo=" & ln206AssesseeNo.ToString + " And FormName='206AB'"
        Dim DT As DataTable = Connect.GetTable(strSQL)
        If DT.Rows.Count > 0 Then
            txtPAN.Text = DT.Rows(0).Item("LoginID").ToString
            txtpwd.Text = DT.Rows(0).Item("LoginPassword").ToString
        End If
        DT.Dispose()

        ' Creates the deductee table that every later load, save, fill and import reads and
        ' writes.
        CheckTableTDS_DeducteeDetails206AB()

        ' Attached here with AddHandler rather than Handles so that filling and presetting cboFY
        ' above runs without firing a reload.
        AddHandler cboFY.SelectedIndexChanged, AddressOf cbofy_SelectedIndexChanged
        AddHandler cboFormNo.SelectedIndexChanged, AddressOf cboformNo_SelectedIndexChanged

        blnFormchange = False
    End Sub

    ''' <summary>
    ''' On SQL Server it looks the table up in sys.Tables and creates it only when it is absent. On
    ''' MySQL, CREATE TABLE IF NOT EXISTS does the check itself. A failure is reported in a message
    ''' box and the method returns, so Load carries on.
    ''' </summary>
    Private Sub CheckFormLoginDetailsTable()
        On Error GoTo ErrHandler

        Dim StrSQL As String
        If blnIsMySql = False Then
            StrSQL = "Select * from sys.Tables where name ='TDS_FormLoginDetails'"

            Dim sdrTmp As SqlDataReader
            sdrTmp = Connect.GetReader(StrSQL)
            ' The reader is closed before leaving because the connection cannot run another
            ' command while a reader is still open on it.
            If sdrTmp.HasRows Then  'Table alreay Created
                sdrTmp.Close()
                Exit Sub
            End If
            sdrTmp.Close()

            ' ID is an identity primary key starting at 1; every other column is nullable text or
            ' bigint, so rows can be saved with empty fields.
            StrSQL = "CREATE TABLE [dbo].[TDS_FormLoginDetails](" & _
                "[ID] [bigint] IDENTITY(1,1) NOT NULL," & _
                "[AssesseeNo] [bigint] NULL," & _
                "[FormName] [nvarchar](50) NULL," & _
                "[LoginID] [nvarchar](50) NULL," & _
                "[AuthorizePAN] [nvarchar](20) NULL," & _
                "[LoginPassword] [nvarchar](50) NULL," & _
                "[LoginDOB] [nvarchar](20) NULL," & _
                "CONSTRAINT [PK_TDS_FormLoginDetails] PRIMARY KEY CLUSTERED " & _
                " ([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " & _
                "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " & _
                "ON [PRIMARY]) ON [PRIMARY]"
            Connect.RunSql(StrSQL)

        Else
            ' Same columns as the SQL Server table, with AUTO_INCREMENT taking the place of
            ' IDENTITY.
            StrSQL = "CREATE TABLE IF NOT EXISTS TDS_FormLoginDetails(ID bigint NOT NULL AUTO_INCREMENT," & _
                                "AssesseeNo bigint NULL," & _
                                "FormName nvarchar(50) NULL," & _
                                "LoginID nvarchar(50) NULL," & _
                                "AuthorizePAN nvarchar(20) NULL," & _
                                "LoginPassword nvarchar(50) NULL," & _
                                "LoginDOB nvarchar(20) NULL ," & _
                        "PRIMARY KEY (`ID`));"
            Connect.RunSql(StrSQL)
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm61 : CheckFormLoginDetailsTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Saves the PAN and password from the text boxes as this assessee's '206AB' login row, then
    ''' opens a browser, signs in to the compliance reporting portal, selects the compliance check
    ''' form type and the assessee's TAN, and answers the next page. Each page change is awaited by
    ''' polling the browser URL.
    ''' </summary>
    Private Sub btnLoginToTRACES_Click(sender As Object, e As EventArgs) Handles btnLoginToTRACES.Click
        Dim strSQL As String = "Select * from TDS_FormLoginDetails where AssesseeNo=" & ln206AssesseeNo.ToString + " And FormName='206AB'"
        Dim DT1 As DataTable = Connect.GetTable(strSQL)
        Dim DR01 As DataRow
        ' Upsert: with no stored row a new one is built, otherwise the first stored row is
        ' overwritten. The same Count test at the Add below decides whether the row has to be
        ' added to the table.
        If DT1.Rows.Count = 0 Then DR01 = DT1.NewRow Else DR01 = DT1.Rows(0)
        DR01.Item("AssesseeNo") = ln206AssesseeNo.ToString
        DR01.Item("FormName") = "206AB"
        DR01.Item("LoginID") = txtPAN.Text
        DR01.Item("AuthorizePAN") = ""
        DR01.Item("LoginPassword") = txtpwd.Text
        DR01.Item("LoginDOB") = ""
        If DT1.Rows.Count = 0 Then DT1.Rows.Add(DR01)
        ' Writes the new or changed row back, using the same select that loaded DT1 so the table
        ' and the command match.
        Connect.UpdateDataSet(strSQL, DT1)
        DT1.Dispose()

        ' In Visual Basic a String compared with Nothing is also equal when it is empty, so both
        ' an unset and a blank browser setting fall back to Chrome.
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim objForm64 As New DriverForAutomation(strWebbrowser)

        objForm64.Navigate("https://report.insight.gov.in/reporting-webapp/login")
        ' DoEvents lets the form repaint, and the short sleep gives the login page time to render
        ' before its fields are filled.
        Application.DoEvents()
        System.Threading.Thread.Sleep(200)

        objForm64.PerformsendKeysById("username", txtPAN.Text)
        objForm64.PerformsendKeysById("password", txtpwd.Text)
        System.Threading.Thread.Sleep(100)
        objForm64.ClickByXpath("/html/body/div/section/div/div[2]/form[1]/div/div/div/div[4]/button")
        objForm64.PerformDropdownselectByTextById("formType", "Compliance Check (Tax Deductor & Collector)")
        ' Picks the dropdown option whose text is the TAN from the assessee index followed by a
        ' fixed suffix; the text has to match the option exactly.
        objForm64.PerformDropdownselectByTextById("itdrein", frmAssesseeIndex.txtTAN.Text + ".TU228")
        System.Threading.Thread.Sleep(200)
        objForm64.PerformButtonClickById("proceedBtn")
        ' Spins with DoEvents until the URL contains rememberLoginSession. There is no time limit;
        ' an empty URL ends the method with the remaining steps skipped.
        Do
            If objForm64.Url.Contains("rememberLoginSession") Then
                Exit Do
            End If

            If objForm64.Url = "" Then Exit Sub

            System.Windows.Forms.Application.DoEvents()
        Loop

        ' Runs only after the remember-session page has appeared, because the authorised person
        ' type dropdown is on that page.
        objForm64.PerformDropdownselectByTextById("authPersonType", "Principal Officer")
        objForm64.PerformButtonClickById("proceedBtn")

        ' Second wait, this time for the home page, before the header menu link is clicked.
        Do
            If objForm64.Url.Contains("home") Then
                Exit Do
            End If

            If objForm64.Url = "" Then Exit Sub

            System.Windows.Forms.Application.DoEvents()
        Loop

        ' The browser session is left open here for the user to carry on, unlike
        ' btnPANVerification_Click, which disposes its driver at the end.
        objForm64.ClickByXpath("/html/body/div[3]/header/div[3]/div/div/div[2]/ul[1]/li[3]/a")



    End Sub

    Private Sub btnClose_Click(sender As Object, e As EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    Private Sub btnSave_Click(sender As Object, e As EventArgs) Handles btnSave.Click
        SaveData()
    End Sub

    ''' <summary>
    ''' Writes the grid back to TDS_DeducteeDetails206AB for the selected year and form. Rows tagged
    ''' "1" are matched by the ID in column 0, so known IDs are updated and blank or unknown IDs
    ''' become new rows. Grid columns 1 to 8 map to opt206AB, DeducteeName, PAN, PANDate,
    ''' AadharLinkStatus, EmailID, ContactNo and VerifiedDate, which is the order the loading
    ''' queries select them in.
    ''' </summary>
    Private Sub SaveData()
        If cboFY.Text = "" Or cboFormNo.Text = "" Then
            cboFormNo.Focus()
            ShowMessage("Please select F.Y. and Form No after that click here.")
            Exit Sub
        End If


        ' Loads every stored row for this assessee, year and form, so edited rows can be found by
        ' ID and updated in place.
        Dim strQuery01 = "Select * From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                            " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' Order by DeducteeName"
        Dim DTF40 As DataTable = Connect.GetTable(strQuery01)

        ' Nothing has been edited or pasted since the last load, save or fill, so there is nothing
        ' to write.
        If blnFormchange = False Then Exit Sub

        Dim intRow As Integer
        Dim lngID As Long
        Dim DRF40 As DataRow

        ' NonEmptyRowCount stops the scan after the last row that holds data, so the blank rows
        ' LoadData adds are not visited.
        For intRow = 0 To sprDeducteeMaster_Sheet1.NonEmptyRowCount - 1
            If sprDeducteeMaster_Sheet1.Cells(intRow, 0).Tag = "1" Then '"1" means row is changed or Inserted
                ' Val turns a blank ID cell into 0, which means a row typed by the user. For
                ' example, a cell holding 17 updates the stored row with ID 17 when DTF40 contains
                ' it; if 17 is not among this assessee's rows for the selected year and form (such
                ' as a row shown by the PAN search), a new row is created instead.
                lngID = Val(sprDeducteeMaster_Sheet1.Cells(intRow, 0).Value)
                If lngID = 0 Then
                    DRF40 = DTF40.NewRow
                Else
                    If DTF40.Select("ID=" & lngID.ToString).Length = 0 Then
                        DRF40 = DTF40.NewRow
                    Else
                        DRF40 = DTF40.Select("ID=" & lngID.ToString)(0)
                    End If
                End If
                ' The assessee, year and form number come from the form and not from the grid, so
                ' a row is saved under the current selection whatever it was loaded from.
                DRF40.Item("AssesseeNo") = ln206AssesseeNo
                DRF40.Item("FY") = cboFY.Text
                DRF40.Item("opt206AB") = sprDeducteeMaster_Sheet1.Cells(intRow, 1).Text
                DRF40.Item("DeducteeName") = sprDeducteeMaster_Sheet1.Cells(intRow, 2).Text 'Name
                DRF40.Item("PAN") = sprDeducteeMaster_Sheet1.Cells(intRow, 3).Text 'PAN
                DRF40.Item("PANDate") = sprDeducteeMaster_Sheet1.Cells(intRow, 4).Text 'PANDate
                DRF40.Item("AadharLinkStatus") = sprDeducteeMaster_Sheet1.Cells(intRow, 5).Text 'AadharLinkStatus
                ' Email, contact and verified date are trimmed, while name, PAN, PAN date and
                ' Aadhaar status are stored as typed.
                DRF40.Item("EmailID") = sprDeducteeMaster_Sheet1.Cells(intRow, 6).Text.Trim 'EmailID
                DRF40.Item("ContactNo") = sprDeducteeMaster_Sheet1.Cells(intRow, 7).Text.Trim 'ContactNo
                DRF40.Item("VerifiedDate") = sprDeducteeMaster_Sheet1.Cells(intRow, 8).Text.Trim 'VerifiedDate

                DRF40.Item("FormNo") = cboFormNo.Text
                ' A row from NewRow is still Detached and must be added to DTF40 to be inserted; a
                ' row found by Select already belongs to the table.
                If DRF40.RowState = DataRowState.Detached Then
                    DTF40.Rows.Add(DRF40)
                End If
            End If
        Next
        Connect.UpdateDataSet(strQuery01, DTF40)

        ' Cleared after a successful write, so pressing Save again without new edits returns at
        ' the check above.
        blnFormchange = False
        ShowMessage("Data Saved Successfully..")
    End Sub

    ''' <summary>
    ''' Shows the result of strQuery in the grid. The sheet is emptied, given 50 rows, and then
    ''' either bound to the result or, when the result is empty, grown by another 50, so an empty
    ''' query leaves 0 + 50 + 50 = 100 blank rows to type in.
    ''' </summary>
    Private Sub LoadData(ByVal strQuery As String)
        ' Dropping the rows also drops their cell tags, so no row stays marked "1" from an earlier
        ' load.
        sprDeducteeMaster_Sheet1.RowCount = 0 'Remove All Rows From Spread

        sprDeducteeMaster_Sheet1.RowCount = 50
        Dim DT2 As DataTable = Connect.GetTable(strQuery)
        If DT2.Rows.Count > 0 Then
            'Add Rows and Data From Database
            sprDeducteeMaster_Sheet1.DataSource = DT2
        Else
            sprDeducteeMaster_Sheet1.RowCount += 50
        End If
    End Sub

    ''' <summary>
    ''' Creates the deductee table when it is absent. On SQL Server it checks sys.Tables through its
    ''' own commands on cnTPTDS; on MySQL it runs CREATE TABLE IF NOT EXISTS through
    ''' RunSqlResumeNext. Text columns are nvarchar(max) on SQL Server and fixed lengths on MySQL,
    ''' for example PAN as nvarchar(20).
    ''' </summary>
    Private Sub CheckTableTDS_DeducteeDetails206AB()
        On Error GoTo ErrHandler

        Dim strTableName = "TDS_DeducteeDetails206AB"
        Dim StrSQL As String
        If blnIsMySql = False Then
            ' Called first because the commands below use cnTPTDS directly instead of going
            ' through Connect.
            CheckDatabaseConnection()
            StrSQL = "Select * from sys.Tables where name ='" & strTableName & "'"

            Dim sdrTmp As SqlDataReader
            Dim cmdTmp As New SqlCommand(StrSQL, cnTPTDS)
            sdrTmp = cmdTmp.ExecuteReader()
            ' Table already present: the reader is closed and the method returns without running
            ' the CREATE.
            If sdrTmp.HasRows Then  'Table alreay Created
                sdrTmp.Close()
                cmdTmp = Nothing
                Exit Sub
            End If
            sdrTmp.Close()
            cmdTmp = Nothing

            StrSQL = "CREATE TABLE [dbo].[" & strTableName & "](" &
                    "[ID] [bigint] IDENTITY(1,1) NOT NULL," &
                    "[AssesseeNo] [bigint] NULL," &
                   "[FY] [nvarchar](20) NULL," &
                   "[opt206AB] [nvarchar](20) NULL," &
                   "[FormNo] [nvarchar](20) NULL," &
                   "[DeducteeName] [nvarchar](max) NULL," &
                    "[PAN] [nvarchar](max) NULL," &
                    "[AadharLinkStatus] [nvarchar](max) NULL," &
                    "[PANDate] [nvarchar](50) NULL," &
                    "[EmailID] [nvarchar](max) NULL," &
                    "[ContactNo] [nvarchar](max) NULL," &
                   "[VerifiedDate] [nvarchar](50) NULL," &
                    "CONSTRAINT [PK_" & strTableName & "] PRIMARY KEY CLUSTERED " &
                    "([ID] ASC)WITH (PAD_INDEX  = OFF, STATISTICS_NORECOMPUTE  = OFF, " &
                    "IGNORE_DUP_KEY = OFF, ALLOW_ROW_LOCKS  = ON, ALLOW_PAGE_LOCKS  = ON) " &
                    "ON [PRIMARY]) ON [PRIMARY]"
            Dim cmdTmp1 As New SqlCommand(StrSQL, cnTPTDS)
            cmdTmp1.ExecuteNonQuery()
        Else
            StrSQL = "CREATE TABLE If Not EXISTS " & strTableName & "(ID bigint Not NULL AUTO_INCREMENT," &
                                    "AssesseeNo bigint NULL," &
                                   "FY nvarchar(20) NULL," &
                                   "opt206AB nvarchar(20) NULL," &
                                   "FormNo nvarchar(20) NULL," &
                                   "DeducteeName nvarchar(500) NULL," &
                                    "PAN nvarchar(20) NULL," &
                                    "AadharLinkStatus nvarchar(100) NULL," &
                                    "PANDate nvarchar(50) NULL," &
                                    "EmailID nvarchar(200) NULL," &
                                    "ContactNo nvarchar(200) NULL," &
                                   "VerifiedDate nvarchar(50) NULL," &
                            "PRIMARY KEY (`ID`));"
            Connect.RunSqlResumeNext(StrSQL)
        End If
ExitHandler:
        Exit Sub
ErrHandler:
        MsgBox("Error at frmForm10A: CheckForm10A " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume ExitHandler
    End Sub

    ''' <summary>
    ''' Reloads the grid for the year and form currently selected. If the form combo is still empty,
    ''' the filter is FormNo = '' and only rows stored with an empty form number are shown.
    ''' </summary>
    Private Sub cbofy_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strQuery01 = "Select ID,opt206AB,DeducteeName,PAN,PANDate,AadharLinkStatus,EmailID,ContactNo,VerifiedDate From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                            " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' Order by ID"

        LoadData(strQuery01)
    End Sub
    ''' <summary>
    ''' Same query as the year handler, so changing either combo shows the rows for the pair as it
    ''' now stands.
    ''' </summary>
    Private Sub cboformNo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim strQuery01 = "Select ID,opt206AB,DeducteeName,PAN,PANDate,AadharLinkStatus,EmailID,ContactNo,VerifiedDate From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                           " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' Order by ID"
        LoadData(strQuery01)
    End Sub

    ''' <summary>
    ''' Marks the row being edited as changed so SaveData writes it; column 0 holds the ID, so its
    ''' tag is free to carry the flag.
    ''' </summary>
    Private Sub sprDeducteeMaster_EditChange(sender As Object, e As EditorNotifyEventArgs) Handles sprDeducteeMaster.EditChange
        blnFormchange = True
        sprDeducteeMaster_Sheet1.Cells(e.Row, 0).Tag = "1"
    End Sub

    ''' <summary>
    ''' Tags the rows the paste will fill. For example, with the active row 10 and clipboard text
    ''' "A\r\nB\r\nC\r\n", TrimEnd removes the final line break and Split on LF gives 3 pieces, so
    ''' rows 10 to 12 are tagged; with RowCount 12 the Math.Min cap stops at row 11.
    ''' </summary>
    Private Sub sprDeducteeMaster_ClipboardPasting(ByVal sender As Object, ByVal e As ClipboardPastingEventArgs) Handles sprDeducteeMaster.ClipboardPasting
        blnFormchange = True
        'Mark Tag as "1" every changed row. changed row may be into Bulk Changes or Inserted.
        'The paste fills one row per clipboard line, from the active row down.
        For r As Integer = sprDeducteeMaster_Sheet1.ActiveRowIndex To Math.Min(sprDeducteeMaster_Sheet1.ActiveRowIndex + Split(Clipboard.GetText().TrimEnd(ControlChars.Cr, ControlChars.Lf), vbLf).Length, sprDeducteeMaster_Sheet1.RowCount) - 1
            sprDeducteeMaster_Sheet1.Cells(r, 0).Tag = "1"
        Next
    End Sub

    ''' <summary>
    ''' Deletes the stored row whose ID is in column 0 of the active row, then removes that grid
    ''' row. A blank ID becomes Id=0, which matches no row since IDs start at 1, so only the grid
    ''' row goes.
    ''' </summary>
    Private Sub DeleteRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteRowToolStripMenuItem.Click
        If cboFormNo.Text = "" Then Exit Sub
        Dim strQuery01 = "Delete from TDS_DeducteeDetails206AB where Id=" & Val(sprDeducteeMaster_Sheet1.Cells(sprDeducteeMaster_Sheet1.ActiveRowIndex, 0).Value).ToString & ""
        Connect.RunSql(strQuery01)

        sprDeducteeMaster_Sheet1.RemoveRows(sprDeducteeMaster_Sheet1.ActiveRowIndex, 1)

        ShowMessage("Data deleted Successfully..")
    End Sub

    ''' <summary>
    ''' Deletes a 1-based range typed as "from - to". For example, "1 - 5" splits into "1 " and "
    ''' 5", CInt trims the spaces, TotalRows is 5 and grid rows 0 to 4 are scanned. Stored IDs found
    ''' there are deleted with a single IN statement and the five grid rows are removed.
    ''' </summary>
    Private Sub DeleteBulkRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles DeleteBulkRowToolStripMenuItem.Click
        Dim strID As String = ""
        Dim I1 As Integer
        Dim FromToRows(2) As String
        FromToRows = Split(InputBox("Please Provide the Proper range of Rows seperated by dash is to be Deleted, Ex.1 - 5 "), "-")
        Dim FromRow = CInt(FromToRows(0))
        Dim ToRow = CInt(FromToRows(1))
        Dim TotalRows As Integer = ToRow - FromRow + 1
        Dim lngId As Long
        ' Only a negative count stops here; a range such as "5 - 4" gives 0, reaches the
        ' confirmation and removes no rows.
        If TotalRows < 0 Then Exit Sub
        If MsgBox("Do you want to delete total " & TotalRows.ToString & " Rows ? It will also delete from the database, do you want to continue?", vbYesNo) = vbNo Then Exit Sub
        ' The upper bound Val(FromToRows(1)) - 1 is the same row as ToRow - 1, that is the 0-based
        ' index of the last row in the range.
        For I1 = FromRow - 1 To Val(FromToRows(1)) - 1
            lngId = Val(sprDeducteeMaster_Sheet1.Cells(I1, 0).Value)
            ' Rows with a blank or zero ID were never saved, so they are left out of the IN list
            ' and only removed from the grid.
            If lngId > 0 Then
                If strID = "" Then
                    strID = lngId.ToString
                Else
                    strID = strID + ", " + lngId.ToString
                End If
            End If
        Next
        If strID <> "" Then
            Dim strQuery18 = "Delete from TDS_DeducteeDetails206AB Where ID IN(" & strID & ")"
            Connect.RunSql(strQuery18)
        End If
        sprDeducteeMaster_Sheet1.RemoveRows(FromRow - 1, TotalRows)
    End Sub

    ''' <summary>
    ''' The InputBox text is converted to Integer on assignment; a positive count adds that many
    ''' blank rows after the last row.
    ''' </summary>
    Private Sub InsertBulkRowToolStripMenuItem_Click(sender As Object, e As EventArgs) Handles InsertBulkRowToolStripMenuItem.Click
        Dim intInsertRecords As Integer = InputBox("How many Rows you want to Insert? (Numer of Rows Inserted will be inserted at last", "Deductee Master")
        If intInsertRecords > 0 Then
            sprDeducteeMaster_Sheet1.RowCount = sprDeducteeMaster_Sheet1.RowCount + intInsertRecords
        End If
    End Sub

    Private Sub btnFill_Click(sender As Object, e As EventArgs) Handles btnFill.Click
        FillDataFromReturn()
    End Sub

    ''' <summary>
    ''' Adds a row with an empty 206AB option for each PAN found in the return data of the selected
    ''' year and form that is not yet in the deductee table, then reloads the grid. Placeholder PAN
    ''' values are skipped. Nothing else is filled in, so name, PAN date and status stay empty until
    ''' imported or typed.
    ''' </summary>
    Private Sub FillDataFromReturn()
        If cboFY.Text = "" Or cboFormNo.Text = "" Then
            cboFormNo.Focus()
            ShowMessage("Please select FY and Form No after that click here.")
            Exit Sub
        End If

        Dim strQuery As String
        Dim DT2 As New DataTable
        Dim DT3 As New DataTable
        Dim strTableName As String
        Dim DT As New DataTable
        Dim DTResult As DataTable
        Dim DRResult As DataRow

        ' "Computation" reads four year tables named with the year text unchanged. 24Q, 26Q, 27Q
        ' and 27EQ each read one table, once per quarter Q1 to Q4, through QuarterRows.
        Select Case cboFormNo.Text
            Case "Computation"
                strTableName = "TDS_SalaryTDSTransaction_" & cboFY.Text
                If CheckTableExist(strTableName) Then
                    ' Here the exclusion subquery also filters on FY, so a PAN saved under another
                    ' year can be added again for this year; the form-specific branches below
                    ' exclude a PAN saved for this assessee in any year or form.
                    strQuery = "Select Distinct PAN From " & strTableName & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & " and FY='" & cboFY.Text & "')"
                    DT = Connect.GetTable(strQuery)

                    ' Merge appends rows to DT2. Each query is distinct only within its own table,
                    ' so the same PAN can arrive from several tables; the duplicates are removed
                    ' after the Select block.
                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = "TDS_NonSalaryTDSTransaction_" & cboFY.Text
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & strTableName & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & " and FY='" & cboFY.Text & "')"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = "TDS_NonSalaryTCSTransaction_" & cboFY.Text
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & strTableName & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & " and FY='" & cboFY.Text & "')"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = "TDS_NonResidentTDSTransaction_" & cboFY.Text
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & strTableName & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & " and FY='" & cboFY.Text & "')"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

            Case "24Q"
                ' The table name depends on the form's namespace: in one namespace the year is
                ' appended unchanged, otherwise the name carries a form prefix and a hyphen in the
                ' year becomes an underscore. The same expression is rebuilt for each quarter.
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_SalaryTDSTransaction_" & cboFY.Text, "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    ' QuarterRows returns a derived table T holding AssesseeNo and the PAN column
                    ' for one quarter, so the outer WHERE can filter on AssesseeNo.
                    strQuery = "Select Distinct PAN From " & QuarterRows(strTableName, "PAN", "Q1") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_SalaryTDSTransaction_" & cboFY.Text, "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & QuarterRows(strTableName, "PAN", "Q2") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_SalaryTDSTransaction_" & cboFY.Text, "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & QuarterRows(strTableName, "PAN", "Q3") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_SalaryTDSTransaction_" & cboFY.Text, "TDSForm138_SalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PAN From " & QuarterRows(strTableName, "PAN", "Q4") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If
            Case "26Q"
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    ' The PAN column is renamed DudecteePAN inside the derived table and named PAN
                    ' again in the outer select, so every result merged into DT2 has the same
                    ' single PAN column; a differently named column would be added to DT2 as a
                    ' second column by Merge.
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q1") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q2") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q3") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTDSTransaction_" & cboFY.Text, "TDSForm140_NonSalaryTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q4") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If
            Case "27Q"
                ' 27Q reads the non-resident table with the same renaming as 26Q.
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q1") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q2") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q3") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonResidentTDSTransaction_" & cboFY.Text, "TDSForm144_NonResidentTDSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct DudecteePAN as PAN From " & QuarterRows(strTableName, "PAN As DudecteePAN", "Q4") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And DudecteePAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And DudecteePAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If
            Case "27EQ"
                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTCSTransaction_" & cboFY.Text, "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    ' 27EQ reads the TCS table and uses PartyPAN in place of DudecteePAN, again
                    ' returned as PAN.
                    strQuery = "Select Distinct PartyPAN as PAN From " & QuarterRows(strTableName, "PAN As PartyPAN", "Q1") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PartyPAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PartyPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTCSTransaction_" & cboFY.Text, "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PartyPAN as PAN From " & QuarterRows(strTableName, "PAN As PartyPAN", "Q2") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PartyPAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PartyPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTCSTransaction_" & cboFY.Text, "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PartyPAN as PAN From " & QuarterRows(strTableName, "PAN As PartyPAN", "Q3") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PartyPAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PartyPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If

                strTableName = If(Me.GetType.Namespace = "ObtaNex", "TDS_NonSalaryTCSTransaction_" & cboFY.Text, "TDSForm143_NonSalaryTCSTransaction_" & cboFY.Text.Replace("-", "_"))
                If CheckTableExist(strTableName) Then
                    strQuery = "Select Distinct PartyPAN as PAN From " & QuarterRows(strTableName, "PAN As PartyPAN", "Q4") & " Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " And PartyPAN NOT IN ('PANAPPLIED','PANINVALID','','PANNOTAVBL') " &
                        " And PartyPAN Not IN( Select Distinct PAN From TDS_DeducteeDetails206AB Where AssesseeNo = " & ln206AssesseeNo & ")"
                    DT = Connect.GetTable(strQuery)

                    DT2.Merge(DT)
                    DT2.AcceptChanges()
                End If
        End Select

        ' When no PAN was found, DT3 stays the empty table created above with no columns, so the
        ' loop below adds nothing and nothing is inserted.
        If DT2.Rows.Count > 0 Then
            'Remove Duplicate Rows
            DT3 = DT2.DefaultView.ToTable(True, "PAN")
            DT2.Dispose()
        End If

        ' AssesseeNo = -1 matches no row and yields an empty table with the table's schema, so
        ' every row added to it is an insert.
        strQuery = "select * from TDS_DeducteeDetails206AB Where AssesseeNo =-1 and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "'"
        DTResult = Connect.GetTable(strQuery)
        For K = 0 To DT3.Rows.Count - 1
            DRResult = DTResult.NewRow
            DRResult.Item("AssesseeNo") = ln206AssesseeNo
            DRResult.Item("FY") = cboFY.Text
            DRResult.Item("opt206AB") = ""
            DRResult.Item("PAN") = DT3.Rows(K).Item("PAN").ToString
            DRResult.Item("FormNo") = cboFormNo.Text
            DTResult.Rows.Add(DRResult)
        Next
        Connect.UpdateDataSet(strQuery, DTResult)

        DT3.Dispose()
        DTResult.Dispose()

        ' The grid is about to be reloaded from the database, which also discards any edits not
        ' yet saved.
        blnFormchange = False

        strQuery = "Select ID,opt206AB,DeducteeName,PAN,PANDate,AadharLinkStatus,EmailID,ContactNo,VerifiedDate From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString + " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' Order by ID"
        LoadData(strQuery)

        ShowMessage("Data Filled Successfully from Form " & cboFormNo.Text & " and FY " & cboFY.Text)
    End Sub

    ''' <summary>
    ''' One quarter's rows of the year table a return form saves (001's Forms 138/140/143/144, 006's
    ''' 24Q/26Q/27EQ/27Q with the year as shown), its PAN under the column name the statement reads.
    ''' </summary>
    Private Function QuarterRows(ByVal strTableName As String, ByVal strPAN As String, ByVal strQuarter As String) As String
        ' For example, ("T1", "PAN As DudecteePAN", "Q2") on SQL Server gives "(Select AssesseeNo,
        ' PAN As DudecteePAN From [T1] Where Quarter = 'Q2') T"; on MySQL the name is quoted with
        ' backticks instead of brackets.
        Return "(Select AssesseeNo, " & strPAN & " From " & If(blnIsMySql, "`" & strTableName & "`", "[" & strTableName & "]") & " Where Quarter = '" & strQuarter & "') T"
    End Function
    ''' <summary>
    ''' Imports a result file for the selected year and form. An .xlsx file is first saved as
    ''' tab-separated text next to itself; another file is read as it is. Stored rows without a
    ''' verified date are deleted, then each data line whose PAN is not among the rows kept is
    ''' inserted with today's date as VerifiedDate, and the grid is reloaded.
    ''' </summary>
    Private Sub btnImportTabDelimitedFile_Click(sender As Object, e As EventArgs) Handles btnImportTabDelimitedFile.Click
        If cboFY.Text = "" Or cboFormNo.Text = "" Then
            cboFormNo.Focus()
            ShowMessage("Please select FY and Form No after that click here.")
            Exit Sub
        End If

        If LicenseType <> License_Type.LIC_VERSION Then
            ShowMessage("This Feature is not available in Demo version, Please contact to GalreRen Support 0000-000000.")
            Exit Sub
        End If

        'Browse source file
        Dim MySourceFile As New OpenFileDialog()
        MySourceFile.DefaultExt = ".xlsx"
        MySourceFile.Filter = "Text File (*.xlsx)|*.xlsx|All files (*.*)|*.*"

        If MySourceFile.ShowDialog() = DialogResult.Cancel Then Exit Sub
        Dim strSourceFile As String = MySourceFile.FileName

        ' The text copy goes in the source folder under the source name with a .txt extension.
        Dim strDestinationFile As String = IO.Directory.GetParent(strSourceFile).FullName + "\" + IO.Path.GetFileNameWithoutExtension(strSourceFile).ToString + ".txt"
        ' Removing an old copy first means SaveAs below finds no existing file at that path.
        If IO.File.Exists(strDestinationFile) Then IO.File.Delete(strDestinationFile)

        Dim ActionID As Short = 0
        If strSourceFile.EndsWith(".xlsx") Then
            'Save workbook as tab delimited text
            Dim xlWorkBook As Excel.Workbook
            Dim xlApp As New Excel.Application
            xlWorkBook = xlApp.Workbooks.Open(strSourceFile)
            ' Excel's text format writes the active worksheet as tab-separated lines, which the
            ' reader below splits on vbTab.
            xlWorkBook.SaveAs(strDestinationFile, Excel.XlFileFormat.xlCurrentPlatformText, , , False)
            xlWorkBook.Close(False)
        Else
            strDestinationFile = strSourceFile
        End If

        Dim strQuery As String
        Dim DT As DataTable
        Dim DTResult As DataTable
        Dim DRResult As DataRow
        ' Unverified rows for this selection are removed so that re-importing replaces them; rows
        ' that already carry a verified date are kept.
        strQuery = "Delete From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' and (VerifiedDate='' or VerifiedDate IS NULL) "
        Connect.RunSql(strQuery)

        ' DT is used only as a lookup of PANs that survived the delete, so the import does not add
        ' a second row for them.
        strQuery = "Select * From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString + " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "'"
        DT = Connect.GetTable(strQuery)

        ' Empty result with the table's schema; rows added to it are written as inserts by
        ' UpdateDataSet.
        strQuery = "Select * From TDS_DeducteeDetails206AB Where AssesseeNo =-1 and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "'"
        DTResult = Connect.GetTable(strQuery)


        Dim strLine1() As String
        ReDim strLine1(20)
        Dim strLine As String
        Dim RecordCount As Long
        'Open SourceFile
        Dim objStream As System.IO.StreamReader = System.IO.File.OpenText(strDestinationFile)

        'Insert Records from Text file
        Do While objStream.EndOfStream = False

            'Read Line into Stream 
            strLine = objStream.ReadLine()
            ' A new row is built for every line, but only rows passed to Rows.Add are saved; the
            ' others stay detached and are dropped.
            DRResult = DTResult.NewRow
            ' RecordCount counts every line read, blank ones included, so the first five lines of
            ' the file (indexes 0 to 4) are skipped and line index 5 is the first one treated as
            ' data.
            If (strLine <> "") And (RecordCount >= 5) Then
                strLine1 = Split(strLine, vbTab)
                Dim lngColCount As Long = strLine1.Length
                ' The first data line with an empty PAN column ends the import; later lines are
                ' not read.
                If strLine1(1).Trim = "" Then Exit Do

                If lngColCount > 0 Then
                    ' Single quotes in the PAN are doubled so the value can sit inside the quoted
                    ' DataTable.Select filter.
                    If DT.Select("PAN ='" & Trim(strLine1(1)).ToString.Replace("'", "''") & "'").Length = 0 Then
                        DRResult.Item("AssesseeNo") = ln206AssesseeNo.ToString
                        DRResult.Item("FY") = cboFY.Text
                        ' File columns used: 1 PAN, 2 name, 3 PAN date, 4 Aadhaar link status, 5
                        ' the 206AB option.
                        DRResult.Item("opt206AB") = strLine1(5).Trim
                        DRResult.Item("DeducteeName") = strLine1(2).Trim
                        DRResult.Item("PAN") = strLine1(1).Trim
                        ' The PAN date is stored as dd/MM/yyyy only when the text parses as a date
                        ' under the current culture; otherwise the field is left empty.
                        If IsDate(strLine1(3).Trim) Then DRResult.Item("PANDate") = Format(CDate(strLine1(3).Trim), "dd/MM/yyyy")    'PANDate
                        DRResult.Item("AadharLinkStatus") = strLine1(4).Trim
                        DRResult.Item("VerifiedDate") = Format(Date.Now, "dd/MM/yyyy") 'VerifiedDate

                        DRResult.Item("FormNo") = cboFormNo.Text
                        DTResult.Rows.Add(DRResult)
                    End If
                End If
            End If
            RecordCount += 1
        Loop
        objStream.Close()
        ' strQuery still holds the AssesseeNo = -1 select that produced DTResult, so the added
        ' rows are written through the command they were loaded with.
        Connect.UpdateDataSet(strQuery, DTResult)

        DT.Dispose()
        DTResult.Dispose()

        MsgBox("File Imported Successfully.")
        strQuery = "Select ID,opt206AB,DeducteeName,PAN,PANDate,AadharLinkStatus,EmailID,ContactNo,VerifiedDate From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString + " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' Order by ID"
        LoadData(strQuery)

        Me.Cursor = Cursors.Default
    End Sub

    ''' <summary>
    ''' After confirmation, deletes every stored row for this assessee, year and form, verified ones
    ''' included, and resets the grid to 50 blank rows.
    ''' </summary>
    Private Sub btnDelete_Click(sender As Object, e As EventArgs) Handles btnDelete.Click
        If ShowDialogMSG("Are you aure want to delete data.") <> DialogResult.Yes Then Exit Sub
        Dim strQuery As String
        strQuery = "Delete From TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " and FY='" & cboFY.Text + "' And FormNo ='" & cboFormNo.Text & "'"
        Connect.RunSql(strQuery)

        sprDeducteeMaster_Sheet1.RowCount = 0 'Remove All Rows From Spread
        sprDeducteeMaster_Sheet1.RowCount = 50
    End Sub

    Private Sub picSearch_Click(sender As Object, e As EventArgs) Handles picSearch.Click
        Dim strQuery As String
        ' Searches by PAN within the year across all assessees and forms. AssesseeNo and FormNo
        ' are appended after VerifiedDate, so grid columns 0 to 8 stay in the positions SaveData
        ' reads.
        strQuery = "Select ID,opt206AB,DeducteeName,PAN,PANDate,AadharLinkStatus,EmailID,ContactNo,VerifiedDate,AssesseeNo,FormNo From TDS_DeducteeDetails206AB Where FY='" & cboFY.Text & "'  and PAN='" & txtSearch.Text.Replace("'", "''") & "'"
        LoadData(strQuery)
    End Sub

    ''' <summary>
    ''' AdvanceNext is raised when the cursor moves past the last row, so the grid grows by one row
    ''' at a time as the user moves down.
    ''' </summary>
    Private Sub sprDeducteeMaster_Advance(sender As Object, e As AdvanceEventArgs) Handles sprDeducteeMaster.Advance
        If e.AdvanceNext Then
            'Add One blank row up on pressing Down arrow key at last row.
            sprDeducteeMaster_Sheet1.RowCount += 1
        End If
    End Sub

    ''' <summary>
    ''' After the licence check, asks Explorer to open the CSV template link; On Error Resume Next
    ''' means a failure to start it produces no message.
    ''' </summary>
    Private Sub Label4_Click(sender As Object, e As EventArgs) Handles Label4.Click
        If LicenseType <> License_Type.LIC_VERSION Then
            ShowMessage("This Feature is not available in Demo version, Please contact to GalreRen Support 0000-000000.")
            Exit Sub
        End If
        On Error Resume Next
        Shell("explorer http://products.example/temp/CSV%20Template%20for%20Bulk%20Compliance%20Check.csv", AppWinStyle.MaximizedFocus)
    End Sub

    ''' <summary>
    ''' Writes the PANs without a verified date into CSV files of at most 10000 lines each in a
    ''' chosen folder. The count of files is the row count divided by 10000, rounded up: 25000 PANs
    ''' give three files numbered 0, 1 and 2, holding 10000, 10000 and 5000 PANs. With no such PAN
    ''' no file is written, though the success message still shows.
    ''' </summary>
    Sub PopulateData_CSV()
        Try
            Dim stroutfilePath As String = ""
            Dim fdlg As New System.Windows.Forms.FolderBrowserDialog

            If fdlg.ShowDialog = Windows.Forms.DialogResult.Cancel Then
                Exit Sub
            Else
                stroutfilePath = fdlg.SelectedPath
            End If
            fdlg.Dispose()


            Dim lngSplitNo As Long = 10000
            Dim strQuery As String = "select PAN as PAN from TDS_DeducteeDetails206AB Where AssesseeNo =" & ln206AssesseeNo.ToString +
                        " and FY='" & cboFY.Text & "' And FormNo ='" & cboFormNo.Text & "' and (VerifiedDate='' or VerifiedDate IS NULL)"
            Dim dt As DataTable = Connect.GetTable(strQuery)
            ' Val turns the row count into a Double so the division keeps its fraction for
            ' Math.Ceiling.
            Dim icnt As Short = Math.Ceiling(Val(dt.Rows.Count) / lngSplitNo)
            Dim iStart As Long = 0
            Dim strfilename As String
            Dim sw As System.IO.StreamWriter

            For j As Short = 0 To icnt - 1
                strfilename = stroutfilePath + "\CSV Template for Bulk Compliance Check" + j.ToString + ".csv"
                If System.IO.File.Exists(strfilename) Then System.IO.File.Delete(strfilename)
                ' The template is copied from the application folder; if it is absent, File.Copy
                ' throws and the Catch shows the message.
                System.IO.File.Copy(Application.StartupPath + "\CSV Template for Bulk Compliance Check.csv", strfilename)

                ' A StreamWriter opened on a path replaces the file's content, so each file ends
                ' up holding the PAN header line and its PANs.
                sw = New System.IO.StreamWriter(strfilename)
                sw.WriteLine("PAN")
                Dim lngcnt As Long = 0
                ' Rows are read by iStart, which carries over from one file to the next, so each
                ' file begins where the previous one stopped; lngcnt caps a file at lngSplitNo
                ' lines.
                For i As Long = iStart To dt.Rows.Count - 1
                    If lngcnt < lngSplitNo Then
                        sw.WriteLine(dt.Rows(iStart).Item("PAN").ToString)
                        iStart = iStart + 1
                        lngcnt = lngcnt + 1
                    Else
                        Exit For
                    End If
                Next
                sw.Close()
            Next

            ShowMessage("Data Exported Successfully in " & stroutfilePath.ToString)
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnExportExcel_Click(sender As Object, e As EventArgs) Handles btnExportExcel.Click
        PopulateData_CSV()
    End Sub

    ''' <summary>
    ''' Signs in to the income tax e-filing portal with the TDS login ID and password from the
    ''' assessee index, moves from the dashboard to the reporting portal, which is then handled in
    ''' browser tab 1, chooses a form type and fills the address fields from the assessee index.
    ''' Each page change is awaited by polling the URL, and an empty URL ends the method.
    ''' </summary>
    Private Sub btnPANVerification_Click(sender As Object, e As EventArgs) Handles btnPANVerification.Click
        Dim strSite = "https://eportal.incometax.gov.in/iec/foservices/#/login"
        If strWebbrowser = Nothing Then strWebbrowser = "Chrome"
        Dim objForm As New DriverForAutomation(strWebbrowser)
        objForm.Navigate(strSite)
        Application.DoEvents()
        System.Threading.Thread.Sleep(400)

        ' The user ID field is waited for with a limit of 30 passed to WaitForElementById before
        ' it is clicked and filled.
        objForm.WaitForElementById("panAdhaarUserId", 30)
        System.Threading.Thread.Sleep(100)
        objForm.ClickById("panAdhaarUserId")
        objForm.PerformsendKeysById("panAdhaarUserId", frmAssesseeIndex.txtTDSLoginID.Text)
        objForm.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-login-page/div/div[2]/div[1]/button[1]")

        ' Waits for the password page; the password field is filled only after the URL contains
        ' "password".
        Do
            If objForm.Url.Contains("password") Then
                Exit Do
            End If

            If objForm.Url = "" Then Exit Sub

            System.Windows.Forms.Application.DoEvents()
        Loop

        objForm.ClickByXpath("//*[@id='mat-checkbox-1']/label/div")
        objForm.PerformsendKeysById("loginPasswordField", frmAssesseeIndex.txtTDSPassword.Text)
        objForm.ClickByXpath("//*[@id='maincontentid']/app-login/div/app-password-page/div[1]/div[2]/div[1]/button[1]")

        Do
            If objForm.Url.Contains("dashboard") Then
                Exit Do
            End If

            ' If the welcome screen appears after sign-in, its button is clicked on each pass
            ' until the URL reaches the dashboard.
            If objForm.Url.Contains("welcomeScreen") Then
                objForm.ClickByXpath("//*[@id='maincontentid']/app-dashboard-welcome-screen/div/div/button[1]")
            End If

            If objForm.Url = "" Then Exit Sub

            System.Windows.Forms.Application.DoEvents()
        Loop

        ' The pauses between these clicks give each menu or dialog time to open before the next
        ' element is clicked.
        objForm.ClickByXpath("//html/body/app-root/div[1]/div[1]/app-navbar/mat-toolbar/div/div/div[1]/a[5]")
        System.Threading.Thread.Sleep(500)
        objForm.ClickByXpath("/html/body/div[2]/div[2]/div/div/div/span[2]/span/div[1]/button")
        System.Threading.Thread.Sleep(300)
        objForm.ClickByXpath("//*[@id='reportingPortal']/div/div/div[3]/button[2]")
        System.Threading.Thread.Sleep(200)

        ' The following waits and clicks act on the browser tab with index 1.
        objForm.SwitchToTab(1)

        Do
            If objForm.Url.Contains("showSFTRegChoice") Then
                Exit Do
            End If

            If objForm.Url = "" Then Exit Sub

            System.Windows.Forms.Application.DoEvents()
        Loop


        System.Threading.Thread.Sleep(100)

        objForm.ClickByXpath("/html/body/div/section/div/div/form/div[4]/div/div/div[3]/button")
        ' Selects the form type by option value rather than by visible text.
        objForm.PerformDropdownselectByValueById("selectFormId", "T")
        objForm.ClickByXpath("//*[@id='formTypeNextBtn']")
        System.Windows.Forms.Application.DoEvents()

        objForm.PerformsendKeysByName("buildingName", frmAssesseeIndex.txtFlat.Text)
        objForm.PerformsendKeysByName("streetName", frmAssesseeIndex.txtRoad.Text)

        objForm.PerformsendKeysByName("locality", frmAssesseeIndex.txtArea.Text)
        objForm.PerformsendKeysByName("city", frmAssesseeIndex.txtCity.Text)

        objForm.PerformsendKeysByName("pincode", frmAssesseeIndex.mskPIN.Text)
        objForm.PerformsendKeysByName("pincode", frmAssesseeIndex.mskPIN.Text)
        objForm.PerformDropdownselectByTextById("state2", frmAssesseeIndex.cboState.Text)


        objForm.ClickByXpath("/html/body/section/section/div/div/div[2]/div[3]/div[1]/div[3]/form[3]/div/div[10]/div[2]/select/option[2]")

        ' Ends the browser session after the last selection, unlike the compliance login, which
        ' leaves it open.
        objForm.DisposeForDriver(strWebbrowser)
    End Sub
    ''' <summary>
    ''' Opens a published document in the default browser; Label6 and Label7 open other public pages
    ''' the same way.
    ''' </summary>
    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles Label5.Click
        Process.Start("https://incometaxindia.gov.in/communications/circular/circular_11_2021.pdf")
    End Sub

    Private Sub Label6_Click(sender As Object, e As EventArgs) Handles Label6.Click
        Process.Start("https://report.insight.gov.in/reporting-webapp/portal/show-pre-download-page?userManual")
    End Sub

    Private Sub Label7_Click(sender As Object, e As EventArgs) Handles Label7.Click
        Process.Start("https://incometaxindia.gov.in/tutorials/60.section-206aa-r.w.s-206ab.pdf")
    End Sub
End Class
