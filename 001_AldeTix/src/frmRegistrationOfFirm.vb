' Edits, stores and prints a firm-registration record for the assessee whose number is in
' lblAssesseeNo. The record has one main row of text fields, a partner grid and a minor grid, each
' kept in its own table. Load fills the fields with defaults from frmAssesseeIndex and today's
' date, then the three Load subs overwrite them with any saved rows, creating missing tables
' first. Save runs the three Save subs; each deletes the assessee's rows and inserts the current
' form contents, and they share blnSaveFailed so one message reports overall success. Print and
' Preview build a fresh ReportDocument in the shared ReportToView from the saved main row plus the
' form's current text and grid values, with margins stored under a fixed key.
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Public Class frmRegistrationOfFirm

    Public Sub New()
        InitializeComponent()
        ' Made an MDI child before its window exists: Load's own MdiParent line then changes
        ' nothing (under Mono, changing it while the window is being shown may never return).
        Me.MdiParent = MDIParent1
    End Sub

    ''' <summary>
    ''' Set by any edit of txtLeft or txtTop. Print and Preview store the margins only when it is
    ''' True, and Load clears it after its own writes to those boxes.
    ''' </summary>
    Dim blnMarginChange As Boolean
    ''' <summary>
    ''' Reset by btnSave_Click and set by any Save sub that fails, so the success message appears
    ''' only when all three saves went through.
    ''' </summary>
    Dim blnSaveFailed As Boolean

    ''' <summary>
    ''' Feeds the report from two sources. The data source is the assessee's row as last saved,
    ''' while named text objects get the form's current, possibly unsaved, field and grid values. On
    ''' Error Resume Next skips any failing step, such as a text object the report lacks, so the
    ''' remaining steps still run.
    ''' </summary>
    Private Sub PopulateRegOffirmPreview()
        On Error Resume Next
        Dim dsReportData As New DataSet
        Dim dtReportt As New DataTable
        ' The table is given an alias in the query, and the assessee number goes in as a number
        ' through Val.
        Dim SQLReport As String = "SELECT * From TDS_RegistrationOfFirm  Registration_Of_Firm WHERE AssesseeNo =" & Val(lblAssesseeNo.Text) & " "
        dtReportt = GetTable(SQLReport)
        ReportToView.SetDataSource(dtReportt)

        SetCrText(ReportToView, "txtRegistrationNo", txtRegistrationNo.Text)
        SetCrText(ReportToView, "txtRegistrationDate", txtRegistrationDate.Text)
        SetCrText(ReportToView, "txtFirmPlace1", txtFirmPlace1.Text)
        SetCrText(ReportToView, "txtFirmPlace2", txtFirmPlace2.Text)
        SetCrText(ReportToView, "txtFirmPlace3", txtFirmPlace3.Text)
        SetCrText(ReportToView, "txtFirmPlace4", txtFirmPlace4.Text)
        SetCrText(ReportToView, "txtParagraphNo", txtParagraphNo.Text)
        SetCrText(ReportToView, "txtCity", txtCity.Text)
        SetCrText(ReportToView, "txtDay", txtDay.Text)
        SetCrText(ReportToView, "txtMonth", txtMonth.Text)
        SetCrText(ReportToView, "txtName1", txtName1.Text)
        SetCrText(ReportToView, "txtName2", txtName2.Text)
        SetCrText(ReportToView, "txtName3", txtName3.Text)
        SetCrText(ReportToView, "txtName4", txtName4.Text)
        SetCrText(ReportToView, "txtName5", txtName5.Text)
        SetCrText(ReportToView, "txtWitnessName", txtWitnessName.Text)
        SetCrText(ReportToView, "txtWitnessDesignation", txtWitnessDesignation.Text)
        SetCrText(ReportToView, "txtWitnessAddress1", txtWitnessAddress1.Text)
        SetCrText(ReportToView, "txtWitnessAddress2", txtWitnessAddress2.Text)

        ' Grid rows map to numbered report objects: row X fills the objects suffixed X + 1. So the
        ' third partner (X = 2) lands in txtSrNo3, txtPartnerName3 and txtJoiningDate3, with the
        ' serial text itself being 3. Grid column 0 is not read.
        For X = 0 To sprPartners_Sheet1.NonEmptyRowCount - 1
            SetCrText(ReportToView, "txtSrNo" & X + 1, X + 1)
            SetCrText(ReportToView, "txtPartnerName" & X + 1, sprPartners_Sheet1.Cells(X, 1).Text)
            SetCrText(ReportToView, "txtJoiningDate" & X + 1, sprPartners_Sheet1.Cells(X, 2).Text)
        Next
        ' Minor rows follow the same numbering, reading grid columns 1 to 4; for example, Y = 0
        ' fills txtMinorName1 through txtAttainDate1.
        For Y = 0 To sprMinor_Sheet1.NonEmptyRowCount - 1
            SetCrText(ReportToView, "txtMinorName" & Y + 1, sprMinor_Sheet1.Cells(Y, 1).Text)
            SetCrText(ReportToView, "txtGuardianName" & Y + 1, sprMinor_Sheet1.Cells(Y, 2).Text)
            SetCrText(ReportToView, "txtAdmissionDate" & Y + 1, sprMinor_Sheet1.Cells(Y, 3).Text)
            SetCrText(ReportToView, "txtAttainDate" & Y + 1, sprMinor_Sheet1.Cells(Y, 4).Text)
        Next


    End Sub
    ''' <summary>
    ''' Creates the main table if it is missing. On SQL Server it asks sys.Tables first and returns
    ''' early when a row comes back; on MySQL it relies on CREATE TABLE IF NOT EXISTS instead.
    ''' Errors show a message and leave through L0 without setting blnSaveFailed, so callers carry
    ''' on with their own steps.
    ''' </summary>
    Private Sub checkRegistrationOfFirmTable()

        On Error GoTo L1
        Dim sql As String
        Dim strTableName As String
        strTableName = "TDS_RegistrationOfFirm"

        Dim dtrTemp As SqlClient.SqlDataReader
        CheckDatabaseConnection()

        'Check if the table exists or not. If not then create it
        If blnIsMySql = False Then
            sql = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtrTemp = GetReader(sql)
            ' Any returned row means the table already exists; the reader is closed before leaving
            ' so it is not left open.
            If dtrTemp.HasRows Then
                dtrTemp.Close()
                Exit Sub
            End If

            ' Closed before RunSql so no reader from the existence check is still open when the
            ' CREATE runs.
            dtrTemp.Close()
            ' RegistrationDate, Day and Month are capped at 50 characters and the other text
            ' columns are nvarchar(max). The column names must match those used by
            ' SaveRegistrationOfFirm, LoadRegistrationOfFirm and the report.
            sql = "CREATE TABLE [dbo].[" & strTableName & "](" &
                  "[AssesseeNo] [bigint] NOT NULL," &
                  "[RegistrationNo] [nvarchar](max) NULL," &
                  "[RegistrationDate] [nvarchar](50) NULL," &
                  "[FirmName] [nvarchar](max) NULL," &
                  "[FirmNature] [nvarchar](max) NULL," &
                  "[FirmPlace1] [nvarchar](max) NULL," &
                  "[FirmPlace2] [nvarchar](max) NULL," &
                  "[FirmPlace3] [nvarchar](max) NULL," &
                  "[FirmPlace4] [nvarchar](max) NULL," &
                  "[OtherPlace] [nvarchar](max) NULL," &
                  "[Provision] [nvarchar](max) NULL," &
                  "[ParagraphNo] [nvarchar](max) NULL," &
                  "[City] [nvarchar](max) NULL," &
                  "[Day] [nvarchar](50) NULL," &
                  "[Month] [nvarchar](50) NULL," &
                  "[Name1] [nvarchar](max) NULL," &
                  "[Name2] [nvarchar](max) NULL," &
                  "[Name3] [nvarchar](max) NULL," &
                  "[Name4] [nvarchar](max) NULL," &
                  "[Name5] [nvarchar](max) NULL," &
                  "[WitnessName] [nvarchar](max) NULL," &
                  "[WitnessDesignation] [nvarchar](max) NULL," &
                  "[WitnessAddress1] [nvarchar](max) NULL," &
                  "[WitnessAddress2] [nvarchar](max) NULL" &
                  ") ON [PRIMARY]"
            RunSql(sql)
        Else
            ' The MySQL form caps most text columns at 500 characters rather than max, so the two
            ' back ends differ in how long an entry can be.
            sql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                  "AssesseeNo bigint NOT NULL," &
                  "RegistrationNo nvarchar(500) NULL," &
                  "RegistrationDate nvarchar(50) NULL," &
                  "FirmName nvarchar(500) NULL," &
                  "FirmNature nvarchar(500) NULL," &
                  "FirmPlace1 nvarchar(500) NULL," &
                  "FirmPlace2 nvarchar(500) NULL," &
                  "FirmPlace3 nvarchar(500) NULL," &
                  "FirmPlace4 nvarchar(500) NULL," &
                  "OtherPlace nvarchar(500) NULL," &
                  "Provision nvarchar(500) NULL," &
                  "ParagraphNo nvarchar(500) NULL," &
                  "City nvarchar(500) NULL," &
                  "Day nvarchar(50) NULL," &
                  "Month nvarchar(50) NULL," &
                  "Name1 nvarchar(500) NULL," &
                  "Name2 nvarchar(500) NULL," &
                  "Name3 nvarchar(500) NULL," &
                  "Name4 nvarchar(500) NULL," &
                  "Name5 nvarchar(500) NULL," &
                  "WitnessName nvarchar(500) NULL," &
                  "WitnessDesignation nvarchar(500) NULL," &
                  "WitnessAddress1 nvarchar(500) NULL," &
                  "WitnessAddress2 nvarchar(500) NULL" &
                  ")"
            RunSql(sql)
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: checkRegistrationOfFirmTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Same check-then-create pattern for the partner table. SrNo holds each partner's grid
    ''' position so LoadRegOfFirmPartners can restore the order.
    ''' </summary>
    Private Sub checkRegOfFirmPartnersTable()

        On Error GoTo L1
        Dim sql As String
        Dim strTableName As String
        strTableName = "TDS_RegOfFirmPartners"

        Dim dtrTemp As SqlClient.SqlDataReader
        CheckDatabaseConnection()

        'Check if the table exists or not. If not then create it
        If blnIsMySql = False Then
            sql = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtrTemp = GetReader(sql)
            If dtrTemp.HasRows Then
                dtrTemp.Close()
                Exit Sub
            End If

            dtrTemp.Close()
            sql = "CREATE TABLE [dbo].[" & strTableName & "](" &
                  "[AssesseeNo] [bigint] NOT NULL," &
                  "[SrNo] [bigint] NULL," &
                  "[PartnerName] [nvarchar](max) NULL," &
                  "[JoiningDate] [nvarchar](20) NULL" &
                  ") ON [PRIMARY]"
            RunSql(sql)
        Else
            sql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                "AssesseeNo bigint NOT NULL," &
                "SrNo bigint NULL," &
                "PartnerName nvarchar(500) NULL," &
                "JoiningDate nvarchar(20) NULL" &
                ")"
            RunSql(sql)
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: checkRegOfFirmPartnersTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Same check-then-create pattern for the minor table, which has no serial column, so its rows
    ''' carry no stored order.
    ''' </summary>
    Private Sub checkRegOfFirmMinorTable()

        On Error GoTo L1
        Dim sql As String
        Dim strTableName As String
        strTableName = "TDS_RegOfFirmMinor"

        Dim dtrTemp As SqlClient.SqlDataReader
        CheckDatabaseConnection()

        'Check if the table exists or not. If not then create it
        If blnIsMySql = False Then
            sql = "Select * from sys.Tables where name ='" & strTableName & "'"
            dtrTemp = GetReader(sql)
            If dtrTemp.HasRows Then
                dtrTemp.Close()
                Exit Sub
            End If

            dtrTemp.Close()
            sql = "CREATE TABLE [dbo].[" & strTableName & "](" &
                  "[AssesseeNo] [bigint] NOT NULL," &
                  "[MinorName] [nvarchar](max) NULL," &
                  "[GuardianName] [nvarchar](max) NULL," &
                  "[AdmissionDate] [nvarchar](20) NULL," &
                  "[AttainDate] [nvarchar](20) NULL" &
                  ") ON [PRIMARY]"
            RunSql(sql)
        Else
            sql = "CREATE TABLE IF NOT EXISTS " & strTableName & "(" &
                  "AssesseeNo bigint NOT NULL," &
                  "MinorName nvarchar(500) NULL," &
                  "GuardianName nvarchar(500) NULL," &
                  "AdmissionDate nvarchar(20) NULL," &
                  "AttainDate nvarchar(20) NULL" &
                  ")"
            RunSql(sql)
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: checkRegOfFirmMinorTable " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Replaces the assessee's main row. It deletes the row, then selects the now empty set only to
    ''' obtain the table's columns, adds one row built from the text boxes, and hands table and
    ''' query to UpdateDataSet to write it. A False result or any runtime error sets blnSaveFailed;
    ''' an error also shows a message and skips the remaining steps.
    ''' </summary>
    Private Sub SaveRegistrationOfFirm()

        On Error GoTo L1

        Dim strSQL As String
        Dim dtTemp As New DataTable
        Dim drNew As DataRow
        Dim blnRecordExists As Boolean = False

        ' Ensures the table exists before the delete and select, which would otherwise fail on
        ' first use.
        checkRegistrationOfFirmTable()

        ' Deleting first makes the save a full replace, so values cleared on the form do not
        ' survive from an earlier save.
        strSQL = "delete From TDS_RegistrationOfFirm Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        RunSql(strSQL)

        ' After the delete this select returns no rows. It matters for its columns, which NewRow
        ' copies, and as the command passed to UpdateDataSet.
        strSQL = "Select * From TDS_RegistrationOfFirm Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        dtTemp = GetTable(strSQL)

        drNew = dtTemp.NewRow()
        drNew.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
        drNew.Item("RegistrationNo") = txtRegistrationNo.Text
        drNew.Item("RegistrationDate") = txtRegistrationDate.Text
        drNew.Item("FirmName") = txtFirmName.Text
        drNew.Item("FirmNature") = txtFirmNature.Text
        drNew.Item("FirmPlace1") = txtFirmPlace1.Text
        drNew.Item("FirmPlace2") = txtFirmPlace2.Text
        drNew.Item("FirmPlace3") = txtFirmPlace3.Text
        drNew.Item("FirmPlace4") = txtFirmPlace4.Text
        drNew.Item("OtherPlace") = txtOtherPlace.Text
        drNew.Item("Provision") = txtProvision.Text
        drNew.Item("ParagraphNo") = txtParagraphNo.Text
        drNew.Item("City") = txtCity.Text
        drNew.Item("Day") = txtDay.Text
        drNew.Item("Month") = txtMonth.Text
        drNew.Item("Name1") = txtName1.Text
        drNew.Item("Name2") = txtName2.Text
        drNew.Item("Name3") = txtName3.Text
        drNew.Item("Name4") = txtName4.Text
        drNew.Item("Name5") = txtName5.Text
        drNew.Item("WitnessName") = txtWitnessName.Text
        drNew.Item("WitnessDesignation") = txtWitnessDesignation.Text
        drNew.Item("WitnessAddress1") = txtWitnessAddress1.Text
        drNew.Item("WitnessAddress2") = txtWitnessAddress2.Text

        dtTemp.Rows.Add(drNew)
        If Not UpdateDataSet(strSQL, dtTemp) Then blnSaveFailed = True


L0:
        Exit Sub
L1:
        blnSaveFailed = True
        MsgBox("Error at frmRegistrationOfFirm : SaveRegistrationOfFirm " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Replaces every partner row of the assessee with one row per grid row counted by
    ''' NonEmptyRowCount, in grid order.
    ''' </summary>
    Private Sub SaveRegOfFirmPartners()

        On Error GoTo L1

        Dim strSQL As String
        Dim dtTemp As New DataTable
        Dim drNew As DataRow
        Dim blnRecordExists As Boolean = False

        checkRegOfFirmPartnersTable()

        ' Removing all of the assessee's partners first means rows removed from the grid also
        ' disappear from the table.
        strSQL = "delete From TDS_RegOfFirmPartners Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        RunSql(strSQL)

        strSQL = "Select * From TDS_RegOfFirmPartners Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        dtTemp = GetTable(strSQL)


        For X As Integer = 0 To sprPartners_Sheet1.NonEmptyRowCount - 1
            drNew = dtTemp.NewRow()
            drNew.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            ' SrNo is the 1-based grid position; for example, the row at index 0 gets 1.
            ' LoadRegOfFirmPartners sorts on it to rebuild the grid order.
            drNew.Item("SrNo") = (X + 1).ToString
            drNew.Item("PartnerName") = sprPartners_Sheet1.Cells(X, 1).Text
            drNew.Item("JoiningDate") = sprPartners_Sheet1.Cells(X, 2).Text

            dtTemp.Rows.Add(drNew)
        Next

        If Not UpdateDataSet(strSQL, dtTemp) Then blnSaveFailed = True


L0:
        Exit Sub
L1:
        blnSaveFailed = True
        MsgBox("Error at frmRegistrationOfFirm : SaveRegOfFirmPartners " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same delete-and-reinsert pattern for the minor grid, writing columns 1 to 4 of each row; no
    ''' serial number is stored.
    ''' </summary>
    Private Sub SaveRegOfFirmMinor()

        On Error GoTo L1

        Dim strSQL As String
        Dim dtTemp As New DataTable
        Dim drNew As DataRow
        Dim blnRecordExists As Boolean = False

        CheckDatabaseConnection()
        checkRegOfFirmMinorTable()

        strSQL = "delete From TDS_RegOfFirmMinor Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        RunSql(strSQL)

        strSQL = "Select * From TDS_RegOfFirmMinor Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        dtTemp = GetTable(strSQL)


        For X As Integer = 0 To sprMinor_Sheet1.NonEmptyRowCount - 1
            drNew = dtTemp.NewRow()
            drNew.Item("AssesseeNo") = Val(lblAssesseeNo.Text)
            drNew.Item("MinorName") = sprMinor_Sheet1.Cells(X, 1).Text
            drNew.Item("GuardianName") = sprMinor_Sheet1.Cells(X, 2).Text
            drNew.Item("AdmissionDate") = sprMinor_Sheet1.Cells(X, 3).Text
            drNew.Item("AttainDate") = sprMinor_Sheet1.Cells(X, 4).Text
            dtTemp.Rows.Add(drNew)
        Next

        If Not UpdateDataSet(strSQL, dtTemp) Then blnSaveFailed = True


L0:
        Exit Sub
L1:
        blnSaveFailed = True
        MsgBox("Error at frmRegistrationOfFirm : SaveRegOfFirmMinor " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Fills the text boxes from the assessee's saved row, if there is one. With no row, the
    ''' defaults set by the Load event stay. Each column is tested with IsDBNull before use so a
    ''' null does not reach a Text property.
    ''' </summary>
    Private Sub LoadRegistrationOfFirm()

        On Error GoTo L1
        Dim strSQL As String
        Dim dtTemp As New DataTable

        CheckDatabaseConnection()
        checkRegistrationOfFirmTable()
        strSQL = "Select * From TDS_RegistrationOfFirm Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        dtTemp = GetTable(strSQL)

        ' Only the first row is read. SaveRegistrationOfFirm deletes before inserting, so it
        ' leaves one row per assessee.
        If dtTemp.Rows.Count > 0 Then
            txtRegistrationNo.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("RegistrationNo")), "", dtTemp.Rows(0).Item("RegistrationNo"))
            txtRegistrationDate.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("RegistrationDate")), "", dtTemp.Rows(0).Item("RegistrationDate"))
            txtFirmName.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmName")), "", dtTemp.Rows(0).Item("FirmName"))
            txtFirmNature.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmNature")), "", dtTemp.Rows(0).Item("FirmNature"))
            txtFirmPlace1.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmPlace1")), "", dtTemp.Rows(0).Item("FirmPlace1"))
            txtFirmPlace2.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmPlace2")), "", dtTemp.Rows(0).Item("FirmPlace2"))
            txtFirmPlace3.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmPlace3")), "", dtTemp.Rows(0).Item("FirmPlace3"))
            txtFirmPlace4.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("FirmPlace4")), "", dtTemp.Rows(0).Item("FirmPlace4"))
            txtOtherPlace.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("OtherPlace")), "", dtTemp.Rows(0).Item("OtherPlace"))
            txtProvision.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Provision")), "", dtTemp.Rows(0).Item("Provision"))
            txtParagraphNo.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("ParagraphNo")), "", dtTemp.Rows(0).Item("ParagraphNo"))
            txtCity.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("City")), "", dtTemp.Rows(0).Item("City"))
            txtDay.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Day")), "", dtTemp.Rows(0).Item("Day"))
            txtMonth.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Month")), "", dtTemp.Rows(0).Item("Month"))

            txtName1.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Name1")), "", dtTemp.Rows(0).Item("Name1"))
            txtName2.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Name2")), "", dtTemp.Rows(0).Item("Name2"))
            txtName3.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Name3")), "", dtTemp.Rows(0).Item("Name3"))
            txtName4.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Name4")), 0, dtTemp.Rows(0).Item("Name4"))
            txtName5.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("Name5")), "", dtTemp.Rows(0).Item("Name5"))
            txtWitnessName.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("WitnessName")), "", dtTemp.Rows(0).Item("WitnessName"))
            txtWitnessDesignation.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("WitnessDesignation")), "", dtTemp.Rows(0).Item("WitnessDesignation"))
            txtWitnessAddress1.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("WitnessAddress1")), "", dtTemp.Rows(0).Item("WitnessAddress1"))
            txtWitnessAddress2.Text = IIf(IsDBNull(dtTemp.Rows(0).Item("WitnessAddress2")), 0, dtTemp.Rows(0).Item("WitnessAddress2"))
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: LoadRegistrationOfFirm" & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Clears the whole partner grid, then writes the saved partners back sorted by SrNo. The sheet
    ''' grows one row at a time when there are more partners than rows.
    ''' </summary>
    Private Sub LoadRegOfFirmPartners()

        On Error GoTo L1
        CheckDatabaseConnection()

        checkRegOfFirmPartnersTable()

        Dim strSQL As String
        Dim dtTemp As New DataTable
        ' Clearing first means an assessee with no saved partners shows an empty grid rather than
        ' rows left over from before.
        sprPartners_Sheet1.ClearRange(0, 0, sprPartners_Sheet1.RowCount, sprPartners_Sheet1.ColumnCount, True)
        strSQL = "Select * From TDS_RegOfFirmPartners Where AssesseeNo = " & Val(lblAssesseeNo.Text) & " Order by SrNo"
        dtTemp = GetTable(strSQL)

        If dtTemp.Rows.Count > 0 Then
            Dim dr As DataRow
            For X As Integer = 0 To dtTemp.Rows.Count - 1
                dr = dtTemp.Rows(X)

                ' Rows are added only as needed. For example, a 5-row sheet receiving 7 partners
                ' grows to 6 rows at X = 5 and to 7 rows at X = 6.
                If X >= sprPartners_Sheet1.RowCount Then
                    sprPartners_Sheet1.RowCount += 1
                End If
                sprPartners_Sheet1.Cells(X, 1).Text = IIf(IsDBNull(dr.Item("PartnerName")), "", dr.Item("PartnerName"))
                sprPartners_Sheet1.Cells(X, 2).Text = IIf(IsDBNull(dr.Item("JoiningDate")), "", dr.Item("JoiningDate"))

            Next
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: LoadRegOfFirmPartners " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub
    ''' <summary>
    ''' Same as the partner load, but for the minor grid. The query has no ORDER BY, so row order is
    ''' whatever the database returns.
    ''' </summary>
    Private Sub LoadRegOfFirmMinor()

        On Error GoTo L1
        CheckDatabaseConnection()

        checkRegOfFirmMinorTable()

        Dim strSQL As String
        Dim dtTemp As New DataTable
        sprMinor_Sheet1.ClearRange(1, 1, sprMinor_Sheet1.RowCount, sprMinor_Sheet1.ColumnCount, True)
        strSQL = "Select * From TDS_RegOfFirmMinor Where AssesseeNo = " & Val(lblAssesseeNo.Text) & ""
        dtTemp = GetTable(strSQL)

        If dtTemp.Rows.Count > 0 Then
            Dim dr As DataRow
            For X As Integer = 0 To dtTemp.Rows.Count - 1
                dr = dtTemp.Rows(X)

                ' Grows the sheet as in the partner load, one row for each extra saved minor.
                If X >= sprMinor_Sheet1.RowCount Then
                    sprMinor_Sheet1.RowCount += 1
                End If
                sprMinor_Sheet1.Cells(X, 1).Text = IIf(IsDBNull(dr.Item("MinorName")), "", dr.Item("MinorName"))
                sprMinor_Sheet1.Cells(X, 2).Text = IIf(IsDBNull(dr.Item("GuardianName")), "", dr.Item("GuardianName"))
                sprMinor_Sheet1.Cells(X, 3).Text = IIf(IsDBNull(dr.Item("AdmissionDate")), "", dr.Item("AdmissionDate"))
                sprMinor_Sheet1.Cells(X, 4).Text = IIf(IsDBNull(dr.Item("AttainDate")), "", dr.Item("AttainDate"))

            Next
        End If


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm: LoadRegOfFirmMinor " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Prepares the form in a fixed order. It copies colours and button images from
    ''' frmAssesseeIndex, ensures all three tables exist and binds F2 to start editing in both
    ''' grids. It then prefills firm details and today's date, loads any saved record over those
    ''' defaults and shows the stored margins. Any error shows a message and stops the remaining
    ''' steps.
    ''' </summary>
    Private Sub frmRegistrationOfFirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        On Error GoTo L1

        Dim FormLeft As Short
        Dim FromTop As Short

        Me.MdiParent = MDIParent1
        Me.BackColor = frmAssesseeIndex.BackColor
        Me.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Me.BackgroundImageLayout = ImageLayout.Stretch
        Panel1.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel1.BackgroundImageLayout = ImageLayout.Stretch
        Panel2.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        Panel2.BackgroundImageLayout = ImageLayout.Stretch
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
        ' Creating the tables here lets the later Load subs and the report query run against a
        ' database that lacks them.
        checkRegistrationOfFirmTable()
        checkRegOfFirmMinorTable()
        checkRegOfFirmPartnersTable()

        ' F2 in a focused grid starts editing the current cell. The InputMap created with New is
        ' replaced at once by the grid's own map.
        Dim map As New FarPoint.Win.Spread.InputMap
        map = sprPartners.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        map.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)

        map = sprMinor.GetInputMap(FarPoint.Win.Spread.InputMapMode.WhenFocused)
        map.Put(New FarPoint.Win.Spread.Keystroke(Keys.F2, Keys.None), FarPoint.Win.Spread.SpreadActions.StartEditing)


        ' Defaults come from frmAssesseeIndex before the saved record is read, so a saved record
        ' replaces them.
        txtFirmName.Text = strAssesseeName
        ' Address lines are joined with commas. Flat "12" and premises "Rose Court" give "12, Rose
        ' Court"; premises alone gives "Rose Court"; flat alone leaves a trailing ", ".
        If frmAssesseeIndex.txtFlat.Text <> "" Then
            txtFirmPlace1.Text = frmAssesseeIndex.txtFlat.Text & ", "
        End If

        If frmAssesseeIndex.txtPremises.Text <> "" Then
            txtFirmPlace1.Text = txtFirmPlace1.Text & frmAssesseeIndex.txtPremises.Text
        End If

        If frmAssesseeIndex.txtRoad.Text <> "" Then
            txtFirmPlace2.Text = frmAssesseeIndex.txtRoad.Text & ", "
        End If

        If frmAssesseeIndex.txtArea.Text <> "" Then
            txtFirmPlace2.Text = txtFirmPlace2.Text & frmAssesseeIndex.txtArea.Text
        End If
        ' This line is set unconditionally, so a blank city and district still give ",".
        txtFirmPlace3.Text = frmAssesseeIndex.txtCity.Text & "," & frmAssesseeIndex.txtDistrict.Text
        ' The PIN follows the state after a comma only when it is not empty.
        If frmAssesseeIndex.mskPIN.Text <> "" Then
            txtFirmPlace4.Text = frmAssesseeIndex.cboState.Text & ", " & frmAssesseeIndex.mskPIN.Text
        Else
            txtFirmPlace4.Text = frmAssesseeIndex.cboState.Text
        End If

        txtCity.Text = frmAssesseeIndex.txtCity.Text
        ' The day carries its English suffix; for example, 22 gives "22nd". The month line is the
        ' full month name, a comma and the four-digit year.
        txtDay.Text = Date.Today.Day.ToString & SuffixOfDay(Date.Today.Day)
        txtMonth.Text = (Date.Today.ToString("MMMM")) & ", " & (Date.Today.ToString("yyyy"))

        ' The main row loads first, then partners, then minors; each either replaces the defaults
        ' or clears its grid.
        LoadRegistrationOfFirm()
        LoadRegOfFirmPartners()
        LoadRegOfFirmMinor()

        ' GetMargin receives the two locals for the "FirmRegistration" key, and their values are
        ' then shown in txtLeft and txtTop.
        Call GetMargin("FirmRegistration", FormLeft, FromTop)
        txtLeft.Text = FormLeft
        txtTop.Text = FromTop
        ' Writing txtLeft and txtTop fires their TextChanged handlers, so the flag is cleared
        ' afterwards. Without this, a print straight after opening would store margins nobody
        ' changed.
        blnMarginChange = False


L0:
        Exit Sub
L1:
        MsgBox("Error at frmRegistrationOfFirm : frmRegistrationOfFirm_Load " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0

    End Sub
    ''' <summary>
    ''' Returns the English ordinal suffix for a day number. Only the listed days get st, nd or rd,
    ''' so 11, 12 and 13 fall to "th", as do 4 to 20 and 24 to 30; for example, 31 gives "st". The
    ''' Integer is compared with string cases through VB conversion, and the result is returned as
    ''' Object.
    ''' </summary>
    Public Function SuffixOfDay(ByVal Day As Integer)
        Select Case Day
            Case "1", "21", "31"

                Return "st"
            Case "2", "22"
                Return "nd"
            Case "3", "23"
                Return "rd"
            Case Else
                Return "th"
        End Select
    End Function
    ''' <summary>
    ''' Each GotFocus handler below selects the box's whole text, so typing replaces the old value
    ''' instead of adding to it.
    ''' </summary>
    Private Sub txtRegistrationNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistrationNo.GotFocus
        txtRegistrationNo.SelectAll()
    End Sub

    Private Sub txtRegistrationDate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtRegistrationDate.GotFocus
        txtRegistrationDate.SelectAll()
    End Sub

    Private Sub txtFirmName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmName.GotFocus
        txtFirmName.SelectAll()
    End Sub

    Private Sub txtFirmNature_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmNature.GotFocus
        txtFirmNature.SelectAll()
    End Sub

    Private Sub txtFirmPlace1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmPlace1.GotFocus
        txtFirmPlace1.SelectAll()
    End Sub

    Private Sub txtFirmPlace2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmPlace2.GotFocus
        txtFirmPlace2.SelectAll()
    End Sub

    Private Sub txtFirmPlace3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmPlace3.GotFocus
        txtFirmPlace3.SelectAll()
    End Sub

    Private Sub txtFirmPlace4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFirmPlace4.GotFocus
        txtFirmPlace4.SelectAll()
    End Sub

    Private Sub txtOtherPlace_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtOtherPlace.GotFocus
        txtOtherPlace.SelectAll()
    End Sub

    Private Sub txtProvision_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtProvision.GotFocus
        txtProvision.SelectAll()
    End Sub

    Private Sub txtParagraphNo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtParagraphNo.GotFocus
        txtParagraphNo.SelectAll()
    End Sub

    Private Sub txtCity_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCity.GotFocus
        txtCity.SelectAll()
    End Sub

    Private Sub txtDay_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtDay.GotFocus
        txtDay.SelectAll()
    End Sub

    Private Sub txtMonth_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtMonth.GotFocus
        txtMonth.SelectAll()
    End Sub

    Private Sub txtName1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName1.GotFocus
        txtName1.SelectAll()
    End Sub

    Private Sub txtName2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName2.GotFocus
        txtName2.SelectAll()
    End Sub

    Private Sub txtName3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName3.GotFocus
        txtName3.SelectAll()
    End Sub

    Private Sub txtName4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName4.GotFocus
        txtName4.SelectAll()
    End Sub

    Private Sub txtName5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtName5.GotFocus
        txtName5.SelectAll()
    End Sub

    Private Sub txtWitnessName_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWitnessName.GotFocus
        txtWitnessName.SelectAll()
    End Sub

    Private Sub txtWitnessDesignation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWitnessDesignation.GotFocus
        txtWitnessDesignation.SelectAll()
    End Sub

    Private Sub txtWitnessAddress1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWitnessAddress1.GotFocus
        txtWitnessAddress1.SelectAll()
    End Sub

    Private Sub txtWitnessAddress2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWitnessAddress2.GotFocus
        txtWitnessAddress2.SelectAll()
    End Sub

    ''' <summary>
    ''' The button stays disabled while the three saves run, so a second click cannot start another
    ''' save on top of the first.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        btnSave.Enabled = False
        ' Cleared first so a failure from an earlier click does not suppress this run's success
        ' message.
        blnSaveFailed = False
        SaveRegistrationOfFirm()
        SaveRegOfFirmPartners()
        SaveRegOfFirmMinor()
        btnSave.Enabled = True

        ' Each Save sub catches its own errors and shows its own message. This line is shown
        ' only when none of them failed, and a failure in one table does not stop the
        ' others being saved.
        If Not blnSaveFailed Then
            MsgBox("Data Saved Successfully")
        End If

    End Sub

    ''' <summary>
    ''' Prints the report after a license gate, storing the margins first if they were edited. It
    ''' rebuilds ReportToView from scratch each time so no earlier data or options carry over, then
    ''' shows frmPrint.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim objMargins As PageMargins

        On Error GoTo L1

        ' The block refuses only when blnETDSStandard is False, the license type is LIC_VERSION
        ' and the product is ETDS_STANDARD. Any other combination goes on to print.
        If (blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION) Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD
                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        ' Margins are stored under the same "FirmRegistration" key that Load reads, so the next
        ' opening shows them.
        If blnMarginChange = True Then
            Call AddUpdateMargin("FirmRegistration", Val(txtLeft.Text), Val(txtTop.Text))
        End If


        ReportToView = Nothing
        ReportToView = New ReportDocument()
        ' The layout file is read from the Reports folder under the program's startup path. If
        ' loading fails, the error handler shows the message and the rest is skipped.
        ReportToView.Load(Application.StartupPath & "\Reports\RegistrationOfFirm.rpt", OpenReportMethod.OpenReportByDefault)
        Call PopulateRegOffirmPreview()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        ' Margins typed in millimetres become twips, the unit PageMargins uses, at about 56.7 per
        ' millimetre (1440 per inch divided by 25.4); for example, 10 gives 567. Right and bottom
        ' margins are not set here and stay at the structure's zero default.
        objMargins.leftMargin = Val(txtLeft.Text) * 56.7
        objMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(objMargins)
        frmPrint.Show()


L0:
        Exit Sub
L1:

        MsgBox("Error at frmRegistrationOfFirm : btnPrint_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    ''' <summary>
    ''' Same steps as btnPrint_Click, including the license gate and margin storing, but the rebuilt
    ''' report is handed to the preview form's viewer before that form is shown.
    ''' </summary>
    Private Sub btnPreview_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.Click
        Dim objMargins As PageMargins

        On Error GoTo L1

        If (blnETDSStandard = False And LicenseType = License_Type.LIC_VERSION) Then
            Select Case LicenseProduct
                Case License_Product.ETDS_STANDARD

                    MsgBox("Your License Product is GalreRen e-TDS. Preview / Print available in GalreRen e-TDS Professional and GalreRen e-TDS Corporate Version", MsgBoxStyle.Information)
                    Exit Sub
            End Select
        End If

        If blnMarginChange = True Then
            Call AddUpdateMargin("FirmRegistration", Val(txtLeft.Text), Val(txtTop.Text))
        End If

        ReportToView = Nothing
        ReportToView = New ReportDocument()
        ReportToView.Load(Application.StartupPath & "\Reports\RegistrationOfFirm.rpt", OpenReportMethod.OpenReportByDefault)
        Call PopulateRegOffirmPreview()
        ReportToView.PrintOptions.PaperSize = PaperSize.PaperA4
        objMargins.leftMargin = Val(txtLeft.Text) * 56.7
        objMargins.topMargin = Val(txtTop.Text) * 56.7
        ReportToView.PrintOptions.ApplyPageMargins(objMargins)
        frmPreview.CrystalReportViewer1.ReportSource = ReportToView
        frmPreview.Show()


L0:
        Exit Sub
L1:

        MsgBox("Error at frmRegistrationOfFirm : btnPreview_Click " & vbCrLf & Err.Description, MsgBoxStyle.Information)
        Resume L0
    End Sub

    Private Sub btnClose_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.Click
        Me.Close()
    End Sub

    ''' <summary>
    ''' Any edit of either margin box marks the margins for storing at the next print or preview.
    ''' </summary>
    Private Sub txtLeft_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLeft.TextChanged
        blnMarginChange = True
    End Sub

    Private Sub txtTop_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTop.TextChanged
        blnMarginChange = True
    End Sub

    ''' <summary>
    ''' When the grid signals a forward advance, a blank row is appended so the user can keep
    ''' entering minors. The save loops later limit their work with NonEmptyRowCount.
    ''' </summary>
    Private Sub sprMinor_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprMinor.Advance
        If e.AdvanceNext Then
            sprMinor_Sheet1.RowCount = sprMinor_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Same row growth as for the minor grid, applied to the partner grid.
    ''' </summary>
    Private Sub sprPartners_Advance(ByVal sender As Object, ByVal e As FarPoint.Win.Spread.AdvanceEventArgs) Handles sprPartners.Advance
        If e.AdvanceNext Then
            sprPartners_Sheet1.RowCount = sprPartners_Sheet1.RowCount + 1
        End If
    End Sub

    ''' <summary>
    ''' Delete or Escape empties the active cell, but only when that cell is selected and not
    ''' locked, so locked cells keep their value.
    ''' </summary>
    Private Sub sprMinor_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprMinor.KeyDown
        Dim i, j As Integer
        i = sprMinor_Sheet1.ActiveRowIndex
        j = sprMinor_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprMinor_Sheet1.IsSelected(i, j) And Not sprMinor_Sheet1.Cells(i, j).Locked Then
                sprMinor_Sheet1.Cells(i, j).ResetText()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Same clearing rule as for the minor grid, applied to the partner grid.
    ''' </summary>
    Private Sub sprPartners_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles sprPartners.KeyDown
        Dim i, j As Integer
        i = sprPartners_Sheet1.ActiveRowIndex
        j = sprPartners_Sheet1.ActiveColumnIndex

        If e.KeyCode = Keys.Delete Or e.KeyCode = Keys.Escape Then
            If sprPartners_Sheet1.IsSelected(i, j) And Not sprPartners_Sheet1.Cells(i, j).Locked Then
                sprPartners_Sheet1.Cells(i, j).ResetText()
            End If
        End If
    End Sub

#Region "Button Color Change"

    ''' <summary>
    ''' Hover shows the alternate image from frmAssesseeIndex.btnImage.Image, and MouseLeave puts
    ''' back the BackgroundImage that Load set. The other three buttons use the same pair of
    ''' handlers.
    ''' </summary>
    Private Sub btnClose_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseHover
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnClose_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnClose.MouseLeave
        btnClose.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPreview_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseHover
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPreview_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPreview.MouseLeave
        btnPreview.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnPrint_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseHover
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnPrint_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnPrint.MouseLeave
        btnPrint.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub

    Private Sub btnSave_MouseHover(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseHover
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.Image
    End Sub

    Private Sub btnSave_MouseLeave(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.MouseLeave
        btnSave.BackgroundImage = frmAssesseeIndex.btnImage.BackgroundImage
    End Sub


#End Region

End Class
